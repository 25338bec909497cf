' Starts the program and holds the file and database helpers it shares. main refuses a second
' instance, opens the database, and only after the password form returns 0 runs RestoreDB and
' shows the menu, with EndProc closing the database at the end. SdFileSrch imports a source folder
' (the SD card): the .info name gives the ID code and name, files already copied to Result\<ID>
' are compared line by line through FileDfEnt and AlcoholEntJudge, and new files are saved to
' ALCOHOL through ResultSave in one transaction and then copied to the PC folder. Settings are
' read from and written to the MASTER table, and LogWrite keeps a log that FileBk moves aside when
' it grows.
Option Explicit On

Module modProc
    Sub main()
        '二重起動チェック
        If My.Application.Info.Version.Major > 2 Then
            My.Application.ChangeCulture("en-US")
            My.Application.ChangeUICulture("en-US")
        End If
        ' A second running copy stops here, before any form opens or the database is touched.
        If PrevInstance() Then Exit Sub

        frmTop.Show()   'とりあえず表示

        ' Any nonzero result from mdbConn is treated as a connection failure.
        Dim ret As Integer = mdbConn()
        If 0 <> ret Then
            MessageBox.Show(My.Resources.main_msgMes_DBError, My.Resources.main_msgTitle_DBError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Only a return of 0 from the password form leads on; any other value goes straight to
        ' EndProc.
        ret = frmPasswd.frmShow
        If 0 = ret Then
            frmMsg.frmShow("しばらくお待ちください")
            ' RestoreDB runs while the wait form is up and before the menu opens; its return value
            ' is not checked here.
            RestoreDB()
            frmMsg.frmClose()
            frmTop.Close()
            frmMenu.ShowDialog()
        End If

        ' Reached after the menu dialog closes or when the password form did not return 0, so the
        ' connection opened above is closed in both cases.
        EndProc()
    End Sub

    Public Sub EndProc()
        mdbClose()
    End Sub
    'アプリケーションのパスを取得する
    Public Function AppPath() As String
        ' The directory has no trailing separator, so callers add one before appending a name, as
        ' in AppPath() & "\Result".
        Dim exepath As String = My.Application.Info.DirectoryPath
        Return exepath
    End Function

    '二重起動チェック
    Public Function PrevInstance() As Boolean
        Dim count As Integer
        PrevInstance = False
        Dim apName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        ' The current process is part of this count, so a value above 1 means another process with
        ' the same name is running, whatever folder it was started from.
        count = System.Diagnostics.Process.GetProcessesByName(apName).Length
        If 1 < count Then PrevInstance = True
    End Function

    '収集ドライブの取得
    Public Function SdDriveGet() As String
        Dim dt As DataTable

        Dim sTbl(0) As String
        Dim mwCol(2) As String
        Dim swVal(0) As String

        Dim strRet As String = ""

        'パラメータ設定
        sTbl(0) = "MASTER"
        mwCol(0) = "ITEM"
        mwCol(1) = "SETTING"
        mwCol(2) = "VAL"
        swVal(0) = "SDDRIVE"

        Try
            ' An error from SqlSelect and a missing row both leave the empty string, so callers
            ' cannot tell an unset drive from a failed read.
            dt = SqlSelect(mwCol, sTbl, swVal)
            If 0 < dt.Rows.Count Then
                strRet = CType(dt.Rows(0)("VAL"), String)
            End If
        Catch ex As Exception

        End Try

        Return strRet
    End Function

    '収集ドライブの設定
    Public Function SdDriveSet(ByVal sDrive As String) As Integer
        Dim ret As Integer

        Dim muCol(1) As String
        Dim muVal(1) As String

        'パラメータ設定
        Dim sTbl As String = "MASTER"
        muCol(0) = "ITEM"
        muCol(1) = "VAL"

        muVal(0) = "SDDRIVE"
        muVal(1) = sDrive

        ' The SqlUpdate result is passed back unchanged.
        ret = SqlUpdate(muCol, sTbl, muVal)

        Return ret
    End Function

    '一定ファイル数以上のドライブの排除
    Public Function DriveJudge(ByVal sDrive As String) As Integer
        Dim dt As DataTable
        Dim ret As Integer = 0
        Dim i As Long
        Dim j As Long

        Dim sTbl(0) As String
        Dim mwCol(2) As String
        Dim swVal(0) As String

        ' 400 stays the limit when the MASTER read fails or finds no row.
        Dim sValLen As String = "400"

        'パラメータ設定
        sTbl(0) = "MASTER"
        mwCol(0) = "ITEM"
        mwCol(1) = "SETTING"
        mwCol(2) = "VAL"
        swVal(0) = "SDFILELEN"

        Try
            dt = SqlSelect(mwCol, sTbl, swVal)
            If 0 < dt.Rows.Count Then
                sValLen = CType(dt.Rows(0)("VAL"), String)
            End If
        Catch ex As Exception

        Finally
            dt = Nothing
        End Try

        ' Val reads only a leading number, so a non-numeric setting becomes 0 and any folder with
        ' two or more files is then rejected.
        j = CType(Val(sValLen), Long)

        ' One is subtracted before comparing: with the default limit, 401 files give 400 and pass,
        ' while 402 give 401 and return 5. GetFiles raises for a missing folder, and that error
        ' reaches the caller.
        i = System.IO.Directory.GetFiles(sDrive).Length - 1

        If i > j Then ret = 5

        Return ret
    End Function

    '出力データ(機能未使用)
    Public Function NgVal() As String
        Dim dt As DataTable

        Dim sTbl(0) As String
        Dim mwCol(2) As String
        Dim swVal(0) As String

        Dim strRet As String = ""

        'パラメータ設定
        sTbl(0) = "MASTER"
        mwCol(0) = "ITEM"
        mwCol(1) = "SETTING"
        mwCol(2) = "VAL"
        swVal(0) = "NGVAL"

        Try
            dt = SqlSelect(mwCol, sTbl, swVal)
            If 0 < dt.Rows.Count Then
                strRet = CType(dt.Rows(0)("VAL"), String)
                ' The result is VAL and SETTING joined by a semicolon, or an empty string when no
                ' row is read.
                strRet = strRet & ";" & dt.Rows(0)("SETTING")
            End If
        Catch ex As Exception

        Finally
            dt = Nothing
        End Try

        Return strRet

    End Function

    Public Function GetEntryParson() As DataTable
        Dim dt As DataTable

        Dim mwCol(1) As String
        Dim sTbl(0) As String
        Dim swVal(0) As String

        'パラメータ設定
        sTbl(0) = "PARSON"
        mwCol(0) = "NAME"
        mwCol(1) = "IDCODE"
        swVal(0) = "NOT NULL"

        ' Unlike the setting readers, errors from SqlSelect are not caught here and reach the
        ' caller.
        dt = SqlSelect(mwCol, sTbl, swVal)

        Return dt
    End Function

    'SDカードのファイル検索
    Public Function SdFileSrch(ByVal sDir As String, Optional ByVal sPsn As String = "") As Integer
        ' sDir must end with a path separator, since names and patterns are appended to it
        ' directly. Returns 2 when no .info file is found, 3 when a result line or file cannot be
        ' saved, 0 otherwise.
        Dim psn0 As String
        Dim file As String
        Dim i, j, ret As Integer

        Dim mFile() As String
        Dim sFile() As String
        Dim alcData() As String

        Dim sNamNum, sName, sNum, sIDcode As String
        Dim sTbl(0) As String
        Dim mwCol() As String
        Dim mwVal() As String
        Dim dt As DataTable

        Dim iPos As Integer

        'SDカード上のファイル一覧取得
        If "" = sPsn Then
            '結果ファイルの転送
            sNamNum = sDir & "*.info"

            ' ディレクトリの存在チェック
            Try
                ' Dir returns only the first matching name, without its folder, so one .info file
                ' decides the person for the whole run; a bad path is treated like no match.
                psn0 = Dir(sNamNum, FileAttribute.Normal)
            Catch ex As Exception
                psn0 = ""
            End Try

            If "" = psn0 Then
                MessageBox.Show(My.Resources.sdFileSrch_msgMes_NoFile, My.Resources.sdFileSrch_msgTitle_NoFile, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return 2
            End If
        Else
            'SDカードのデータ再読取用
            psn0 = sPsn & ".info"
        End If

        '文字列の切り出し
        'ポジション0からポジション5迄(=0-4)を切り出す。
        sIDcode = Mid(psn0, 1, 5)
        ' The first five characters are the ID code and the last five (.info) are dropped: for
        ' 12345ABC 2.info the middle is ABC 2, which the steps below split into name ABC and
        ' number 2; with no space followed by a digit, the whole middle is the name and the number
        ' stays 1.
        sNamNum = psn0.Substring(5, psn0.Length - 10)
        sNum = "1"
        sName = sNamNum
        iPos = sName.LastIndexOf(" ")   '後方の空白を検索
        If -1 < iPos Then
            '空白が見つかれば数字抽出
            If "0" <= sName.Substring(iPos + 1, 1) And "9" >= sName.Substring(iPos + 1, 1) Then
                sNum = sName.Substring(iPos + 1)
                sName = sName.Substring(0, iPos)
            End If
        End If

        '検診結果ファイルのDB登録
        ReDim mwCol(1)
        mwCol(0) = "IDCODE"
        mwCol(1) = "NAME"
        sTbl(0) = "PARSON"
        ReDim mwVal(1)
        mwVal(0) = sIDcode
        mwVal(1) = sIDcode

        ' The PARSON row is looked up with the ID code as both values; only when a row comes back
        ' are its name and number replaced, and that update result is not checked.
        dt = SqlSelect(mwCol, sTbl, mwVal)

        If 0 < dt.Rows.Count Then
            ReDim mwCol(2)
            mwCol(0) = "IDCODE"
            mwCol(1) = "NAME"
            mwCol(2) = "NUMCODE"

            ReDim mwVal(2)
            mwVal(0) = sIDcode
            mwVal(1) = sName
            mwVal(2) = sNum

            ret = SqlUpdate(mwCol, sTbl(0), mwVal)
        End If

        Dim ssResDir, ssPcFile As String
        Dim mPcFile() As String

        '転送先の結果フォルダの取得とチェック
        '基本のフォルダの取得とチェック
        ssResDir = AppPath() + IO.Path.DirectorySeparatorChar + "Result" + IO.Path.DirectorySeparatorChar

        'ResultディレクトリにSDカードの内容を書き込む
        ssResDir = ssResDir & sIDcode & IO.Path.DirectorySeparatorChar
        ' ディレクトリの存在チェック(存在しない場合は新規作成する)
        Dim bExists As Boolean
        bExists = System.IO.Directory.Exists(ssResDir)
        If Not bExists Then
            System.IO.Directory.CreateDirectory(ssResDir)
        End If

        'SDとPCの比較と差分登録
        file = "??????.txt"
        ' Both lists hold full paths, the PC one starting with ssResDir and the source one with
        ' sDir, which the Replace and IndexOf pairs below depend on.
        mPcFile = IO.Directory.GetFiles(ssResDir, file)
        mFile = IO.Directory.GetFiles(sDir, file)
        j = mFile.Length

        ' The progress maximum is the number of source files; j then becomes the last index for
        ' the import loop.
        frmMsg.FileNumMaxSet(j)
        j = j - 1

        ' ２．ファイルのコピー
        If 0 < mPcFile.Length Then
            frmMsg.FileValSet(0, My.Resources.sdFileSrch_msgPara_DifReg)
            ' Only the last two entries of the PC list, in the order GetFiles returned them, are
            ' compared line by line: with five PC files i runs from 3 to 4, and with one it starts
            ' at 0.
            i = mPcFile.Length - 2
            If 0 > i Then i = 0
            For i = i To mPcFile.Length - 1
                System.Windows.Forms.Application.DoEvents()
                file = Replace(mPcFile(i), ssResDir, "")
                ssPcFile = sDir & file   'チェックファイル用
                ' A PC file whose name is missing from the source is skipped.
                ret = Array.IndexOf(mFile, ssPcFile)
                If -1 <> ret Then
                    ' 存在
                    ret = FileDfEnt(mPcFile(i), mFile(ret), sIDcode)
                    ' A failure here returns before the transaction is opened, so there is nothing
                    ' to roll back.
                    If 0 <> ret Then Return ret
                End If
            Next
        End If

        '差分登録
        SetTrn(GetConn())

        ' The bound is fixed when the loop starts, so reusing j for the line loop below does not
        ' change the number of passes.
        ' The PC copies made by this loop, removed again when it is rolled back.
        Dim lstCopy As New List(Of String)
        Try
            For i = 0 To j
                System.Windows.Forms.Application.DoEvents()
                sNamNum = My.Resources.sdFileSrch_msgPara_Loading & mFile(i)
                frmMsg.FileValSet(i + 1, sNamNum)

                '事前取得分の削除
                If 0 >= InStr(mFile(i), "IDCODE.txt") Then
                    file = Replace(mFile(i), sDir, "")
                    ssPcFile = ssResDir & file  'チェックファイル用
                    ret = Array.IndexOf(mPcFile, ssPcFile)
                    ' Only files with no PC copy are imported whole; those with a copy were
                    ' compared by FileDfEnt above or are taken as already loaded.
                    If -1 = ret Then
                        ' 存在しない
                        sName = FileRead(mFile(i))
                        ' An empty or unreadable file saves nothing but is still copied below, so
                        ' it is not read again on later runs.
                        If "" <> sName Then
                            '結果が1行以下？はありえない
                            alcData = Split(sName, vbNewLine)
                            For j = LBound(alcData) To UBound(alcData)
                                If "" = alcData(j) Then Continue For

                                sFile = Split(alcData(j), vbTab)
                                ret = ResultSave(sFile, sIDcode)

                                ' A failed insert rolls back every line saved in this loop, removes
                                ' the copies it made, so that the next read imports those files
                                ' again, and returns before the done message.
                                If 0 <> ret Then
                                    setTrnRollBack()
                                    lstCopy.ForEach(AddressOf IO.File.Delete)
                                    Return ret
                                End If

                                sFile = Nothing
                            Next

                            alcData = Nothing
                        End If
                        '転送結果ファイルのコピー
                        FileCopy(sDir & file, ssResDir & file)
                        lstCopy.Add(ssResDir & file)
                    End If
                End If
            Next
        Catch ex As Exception
            ' A copy that fails, or a line of more than four fields, rolls back in the same way.
            setTrnRollBack()
            lstCopy.ForEach(AddressOf IO.File.Delete)
            Return 3
        End Try
        ' The commit happens only after every file was saved and copied.
        setTrnCommit()
        mPcFile = Nothing
        mFile = Nothing

        MessageBox.Show(My.Resources.sdFileSrch_msgMes_Done, My.Resources.sdFileSrch_msgTitle_Done, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Return 0
    End Function

    'PC側に無いファイルの差分をDB側にチェックして追加
    Private Function FileDfEnt(ByVal sPcFile As String, ByVal sSdFile As String, ByVal sId As String) As Integer
        ' Lines are compared as whole strings; each SD line not found in the PC file is checked
        ' against ALCOHOL before saving, and saved lines are appended to the PC file so the next
        ' comparison finds them. The result is the first ResultSave failure, else the FileAppend
        ' result.
        Dim ret As Integer
        Dim sTmp As String
        Dim sAdd As String = ""
        Dim mPcData() As String
        Dim mSdData() As String
        Dim sData() As String

        Dim i, j As Integer

        'PC側の一覧を取り込む
        sTmp = FileRead(sPcFile)
        mPcData = Split(sTmp, vbNewLine)

        'SD側の一覧を取り込む
        sTmp = FileRead(sSdFile)
        mSdData = Split(sTmp, vbNewLine)

        'PC側に無いレコードを探す
        For i = LBound(mSdData) To UBound(mSdData)
            j = Array.IndexOf(mPcData, mSdData(i))
            '存在しないレコードを探す
            If -1 = j Then
                'PC側に存在しないSDのレコードを探す
                sData = Split(mSdData(i), vbTab)
                'DBに登録済みのレコードを探す
                ret = AlcoholEntJudge(sData, sId)
                If 0 < ret Then
                    'DBに登録済み
                    sData = Nothing
                Else
                    'PC側にもDB側にもない対象のレコードが見つかった時
                    ret = ResultSave(sData, sId)
                    ' On failure nothing is appended, so lines saved earlier in this call stay out
                    ' of the PC file and are checked against ALCOHOL again on a later run.
                    If 0 <> ret Then
                        sData = Nothing
                        mPcData = Nothing
                        mSdData = Nothing
                        Return ret
                    End If
                    ' vbNewLine is added per line because FileAppend writes text without a line
                    ' end.
                    sAdd = sAdd & mSdData(i) & vbNewLine
                    sData = Nothing
                End If
            End If
        Next

        ret = FileAppend(sPcFile, sAdd)

        mPcData = Nothing
        mSdData = Nothing

        Return ret

    End Function

    '既にテーブルに登録されるいるレコードかを返す
    Private Function AlcoholEntJudge(ByVal sData() As String, ByVal sId As String) As Integer
        ' The result is the number of ALCOHOL rows matching the ID and the first four fields, or 0
        ' when SqlSelect fails, so a failed check leads FileDfEnt to save the line. sData needs at
        ' least four elements, since these reads come before the Try.
        Dim muCol(4) As String
        Dim sTbl(0) As String
        Dim mwVal(4) As String

        Dim GtDtTable As DataTable = Nothing
        Dim ret As Integer = 0

        'パラメータ設定
        sTbl(0) = "ALCOHOL"
        muCol(0) = "IDCODE"
        muCol(1) = "DAILY"
        muCol(2) = "SERIAL"
        muCol(3) = "RESULT"
        muCol(4) = "RESNUM"
        mwVal(0) = sId
        mwVal(1) = sData(0)
        mwVal(2) = sData(1)
        mwVal(3) = sData(2)
        mwVal(4) = sData(3)

        Try

            GtDtTable = SqlSelect(muCol, sTbl, mwVal)

            ret = GtDtTable.Rows.Count

            GtDtTable.Dispose()  'データテーブル削除
            GtDtTable = Nothing

        Catch ex As Exception

        End Try

        Return ret
    End Function

    '結果を登録する
    Public Function ResultSave(ByVal sData() As String, ByVal sId As String) As Integer
        ' Fields fill the slots after the ID in order; fewer than four leave the later slots
        ' Nothing, and more than four raise an index error. Any nonzero SqlInsert result becomes
        ' 3.
        Dim muCol(4) As String
        Dim sTbl As String
        Dim mwVal(4) As String
        Dim ret, i As Integer

        ret = 0
        'パラメータ設定
        sTbl = "ALCOHOL"
        muCol(0) = "IDCODE"
        muCol(1) = "DAILY"
        muCol(2) = "SERIAL"
        muCol(3) = "RESULT"
        muCol(4) = "RESNUM"
        mwVal(0) = sId
        For i = LBound(sData) To UBound(sData)
            mwVal(i + 1) = sData(i)
        Next

        i = SqlInsert(muCol, sTbl, mwVal)

        If 0 <> i Then ret = 3

        Return ret

    End Function

    'ファイルの読み込み
    Public Function FileRead(ByVal sFile As String) As String
        ' A missing file and an empty one both give "", which callers treat alike as nothing to
        ' import.
        Dim objReader As System.IO.StreamReader = Nothing
        Try
            'Shift_JISで読み込み
            '*SHIFT_JISはWindows以外で動作させる場合を考慮してSystem.Text.Encoding.Defaultを使用
            objReader = New System.IO.StreamReader(sFile, System.Text.Encoding.Default)

            FileRead = objReader.ReadToEnd()
            objReader.Close()
            objReader.Dispose()
        Catch ex As Exception
            If objReader IsNot Nothing Then objReader.Close()
            FileRead = ""
        End Try
    End Function

    'ファイルの作成
    Public Function FileCreate(ByVal sFile As String) As Long
        ' The result is the open file number, which the caller must close with FileClose, or 0
        ' when the open fails; FreeFile never hands out 0.
        Dim iFile As Long

        Try
            iFile = FreeFile()
            FileOpen(CInt(iFile), sFile, OpenMode.Output)
        Catch ex As Exception
            iFile = 0
        End Try

        Return iFile

    End Function

    'ファイルへの追記
    Public Function FileAppend(ByVal sFile As String, ByVal sData As String) As Integer
        Dim iFile As Integer
        Try
            iFile = FreeFile()
            FileOpen(iFile, sFile, OpenMode.Append)
            ' Print adds no line end, so callers put vbNewLine in sData themselves.
            Print(iFile, sData)
            FileClose(iFile)
            FileAppend = 0
        Catch ex As Exception
            ' The file number is given back when writing failed after the open.
            Try
                If 0 < iFile Then FileClose(iFile)
            Catch
            End Try
            FileAppend = 3
        End Try

    End Function

    '指定PATHからのファイル検索
    Public Function FileSrch(ByVal sDir As String, ByVal sFile As String) As Boolean
        Dim file As String

        ' sDir must end with a separator, since the name is appended directly.
        file = sDir & sFile
        FileSrch = System.IO.File.Exists(file)

    End Function

    '指定PATHのファイル全削除
    Public Function FileAllDel(ByVal sDrive As String) As Integer
        Dim file As String
        Dim ret As Integer = 0

        Try
            ' Kill raises when a pattern matches nothing or a file cannot be removed, and the
            ' first such error skips the remaining patterns and yields 3.
            file = sDrive & "*.info"
            Kill(file)
            file = sDrive & "IDCODE.txt"
            Kill(file)
            file = sDrive & "*.txt"
            Kill(file)
        Catch ex As Exception
            ret = 3
        End Try

        Return ret

    End Function

    'ファイルバックアップ
    Public Function FileBk(ByVal sFile As String) As Integer
        Dim ret As Integer = 0
        Dim ifLn As Long
        Dim bkFile As String

        Try
            'ファイルサイズの取得
            ifLn = FileLen(sFile)
            ' Files under 50000 bytes, or whose size cannot be read, are left in place with 0
            ' returned; at 60000 bytes the file becomes name.tmp and the next append starts a new
            ' file.
            If 50000 > ifLn Then Return ret
        Catch ex As Exception
            Return ret
        End Try

        bkFile = sFile & ".tmp"

        Try
            ' The previous backup is removed first, because Rename fails when the target exists;
            ' an error here, such as no backup yet, is ignored.
            Kill(bkFile)
        Catch ex As Exception

        End Try

        Try
            Rename(sFile, bkFile)
        Catch ex As Exception
            ' A failed rename returns 3, and LogWrite then writes nothing.
            ret = 3
        End Try

        Return ret

    End Function

    '登録者の削除(NAMEをNULLに更新する)
    Public Function DelParson(ByVal sId As String, ByVal sName As String) As Integer
        Dim muCol(1) As String
        Dim sTbl As String
        Dim mwVal(1) As String
        Dim ret As Integer

        'パラメータ設定
        sTbl = "PARSON"
        muCol(0) = "IDCODE"
        muCol(1) = "NAME"
        mwVal(0) = sId
        mwVal(1) = "NULL"

        ret = SqlUpdate(muCol, sTbl, mwVal)

        Return ret

    End Function

    '指定されたpARSONの検診値の削除
    Public Function DelAlcohol(ByVal sId As String, ByVal sName As String) As Integer
        Dim sTbl As String
        Dim mwCol(0) As String
        Dim mwVal(0) As String
        Dim exePath As String
        Dim ret As Integer
        Dim blRet As Boolean

        'パラメータ設定
        sTbl = "ALCOHOL"
        mwCol(0) = "IDCODE"
        mwVal(0) = sId

        ' The folder is removed even when SqlDelete returns nonzero, and the SqlDelete result is
        ' what is returned; removing it keeps a later RestoreDB from reloading this person's
        ' results.
        ret = SqlDelete(mwCol, sTbl, mwVal)

        'ファイル削除
        '実行ファイルのパス取得
        exePath = AppPath()
        exePath = exePath & "\Result\" & sId

        ' ディレクトリの存在チェック(存在する場合は削除を行う)
        blRet = System.IO.Directory.Exists(exePath)
        If blRet Then
            ' The delete is recursive, and an error from it reaches the caller.
            System.IO.Directory.Delete(exePath, True)
        End If

        Return ret

    End Function

    'LogFileの書き込み
    Public Function LogWrite(ByVal sData As String) As Integer
        Dim sFile As String
        Dim ret As Integer = 0

        '実行ファイルのパス取得
        sFile = AppPath()
        ' The log sits beside the program, named after the process, and FileBk may first move it
        ' aside to name.log.tmp.
        sFile = sFile & "\" & Process.GetCurrentProcess.ProcessName
        sFile = sFile & ".log"
        ret = FileBk(sFile)
        If 0 <> ret Then Return ret

        Dim sDt As String
        ' Format F is the full date and time of the current culture, which main sets to en-US when
        ' the major version is above 2.
        sDt = Date.Now.ToString("F")

        sDt = sDt & ":" & sData
        sDt = sDt & vbNewLine

        ret = FileAppend(sFile, sDt)

        Return ret

    End Function

End Module
