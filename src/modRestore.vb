' Rebuilds the ALCOHOL table from the per-person copies under Result, and only when the ALCOHOL
' query returns no rows. The result is that row count when rows exist, -1 when the query fails or
' any folder fails to load, and 0 otherwise. Each matching folder is loaded in its own transaction
' through ResultSave, and when it committed at least one line its PARSON row gets the ID as name
' and number 1.
Option Explicit On
Option Strict On
Imports System.Text.RegularExpressions
Module modRestore

    Public Function RestoreDB() As Integer
        Dim dt As DataTable
        Dim i, ret As Integer

        Dim sTbl(0) As String
        Dim msCol(0) As String
        Dim swVal(0) As String

        'パラメータ設定
        sTbl(0) = "ALCOHOL"
        msCol(0) = "IDCODE"
        swVal(0) = "NOT NULL"
        Try
            dt = SqlSelect(msCol, sTbl, swVal)
            RestoreDB = dt.Rows.Count

            dt.Dispose()  'データテーブル削除
        Catch ex As Exception
            RestoreDB = -1
            Exit Function
        End Try

        If RestoreDB <> 0 Then Exit Function

        Dim dirPath, dirTarget As String
        ' The pattern is not anchored, so any folder name containing five digits in a row, such as
        ' ab12345c, is loaded.
        Dim idCodePat As New Regex("[0-9]{5}")

        dirPath = AppPath() & "\Result"
        ' With no Result folder, as on a new install, there is nothing to restore.
        If Not System.IO.Directory.Exists(dirPath) Then Exit Function

        '結果フォルダ上のすべてのフォルダ毎に実施
        For Each dirTarget In System.IO.Directory.GetDirectories(dirPath)
            Dim sParsonId As String
            Dim mFile As String
            Dim mLine As String
            Dim sAlcoholData() As String

            sParsonId = System.IO.Path.GetFileName(dirTarget)

            If idCodePat.Match(sParsonId).Success() = False Then Continue For

            ret = 0
            Dim bFail As Boolean = False

            SetTrn(GetConn())

            For Each mFile In System.IO.Directory.GetFiles(dirTarget, "??????.txt")
                mLine = FileRead(mFile)

                If 0 < mLine.Length Then
                    sAlcoholData = Split(mLine, vbNewLine)

                    For i = 0 To sAlcoholData.Length - 1
                        Dim sData() As String

                        sData = Split(sAlcoholData(i), vbTab)

                        ' Only lines of exactly four tab fields are saved; the empty piece after a
                        ' final line end splits into one field and is skipped.
                        If sData.Length = 4 Then

                            If 0 = ResultSave(sData, sParsonId) Then
                                ret = ret + 1
                            Else
                                ret = 0
                                RestoreDB = -1
                                bFail = True
                                ' Exit For leaves only the line loop; later files of the folder
                                ' are still read, but bFail rolls the whole folder back.
                                Exit For
                            End If
                        End If
                    Next
                End If
            Next

            ' Once -1, RestoreDB stays so, but only the folder that failed is rolled back, and no
            ' person is written for it.
            If bFail Then
                setTrnRollBack()
                ret = 0
            Else
                setTrnCommit()
            End If

            If 0 < ret Then
                Dim msTbl As String
                Dim muCol(2) As String
                Dim muVal(2) As String

                msTbl = "PARSON"
                muCol(0) = "IDCODE"
                muCol(1) = "NAME"
                muCol(2) = "NUMCODE"

                muVal(0) = sParsonId
                muVal(1) = sParsonId
                muVal(2) = "1"
                ' A nonzero SqlUpdate sets the result to -1 without undoing the results already
                ' committed.
                ret = SqlUpdate(muCol, msTbl, muVal)
                If 0 <> ret Then
                    RestoreDB = -1
                End If
            End If
            Application.DoEvents()
        Next

    End Function

End Module
