' Registers a new person from the name typed into txtName. It first confirms the SD drive. It then
' rejects the name if any .info file is already on the drive or the name already exists in the
' PARSON table. Otherwise it claims the first unassigned ID code and records it in the database,
' in an empty .info file and in IDCODE.txt. Both the Return key and the entry button run
' ParsonEnt, and when a later step fails, the earlier steps are undone so the table row and the
' files stay in step.
Imports System.IO

Public Class frmName
    'Windows7対策
    Protected Overrides ReadOnly Property CreateParams() As CreateParams 'ｵｰﾊﾞｰﾗｲﾄﾞ
        Get 
            Dim cp As CreateParams = MyBase.CreateParams 
            ' Adds a class style bit with Or, so any styles the base class already set are kept.
            cp.ClassStyle = cp.ClassStyle Or &H200 
            Return cp 
        End Get 
    End Property 

    Private Sub frmName_KeyDown(ByVal sender As Object, ByVal e As _
        System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode 
            ' Return runs the registration directly, without the disable step that the entry
            ' button performs.
            Case Keys.Return 
                ParsonEnt() 
        End Select 
    End Sub
    Private Sub frmName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtName.Text = ""

    End Sub
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub
    Private Sub btnEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntry.Click
        ' The Enabled check returns early if the handler is entered again while a run is in
        ' progress. Disabling before DoEvents lets the greyed button paint before the work starts.
        If btnEntry.Enabled = False Then
            Return
        Else
            btnEntry.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            Call ParsonEnt()
            btnEntry.Enabled = True
        End If

    End Sub

    Private Sub ParsonEnt()
        Dim lngRet As Long
        Dim intRet As Integer
        Dim blnNoDrive As Boolean
        Dim blnWorkFlg As Boolean
        Dim dtb As DataTable

        Dim strSelColum(2) As String
        Dim strWhereVal(0) As String
        Dim strDrive As String
        Dim strIdCode As String
        Dim strFilename As String
        Dim strIdFile As String
        Dim strWriteData As String
        Dim strFilePath As String
        Dim strUpdVal(2) As String
        Dim strTable(0) As String
        Dim strNameVal(0) As String

        strDrive = modProc.SdDriveGet()
        ' The drive counts as missing until a removable drive with the configured name is found,
        ' and work goes ahead unless the drive dialog says otherwise.
        blnNoDrive = True
        blnWorkFlg = True

        ' strDrive is compared with DriveInfo.Name, so it must be in the same form (e.g. "E:\").
        ' It is also used directly as the path prefix below.
        If (strDrive.Length > 0) Then
            For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives
                If (d.DriveType = IO.DriveType.Removable) Then
                    If (d.Name.Equals(strDrive)) Then
                        blnNoDrive = False
                        Exit For
                    End If
                End If
            Next
        End If

        ' With no matching drive, the drive form decides whether to continue, and its Result is
        ' read before that form is closed.
        If blnNoDrive = True Then
            frmDrive.frmShow()
            blnWorkFlg = frmDrive.Result
            frmDrive.Close()
        End If

        If blnWorkFlg = True Then

            ' Read again so that the paths below use the setting as it stands after the drive
            ' check.
            strDrive = modProc.SdDriveGet()
            System.Windows.Forms.Application.DoEvents()

            strNameVal(0) = txtName.Text

            strTable(0) = "PARSON"

            strSelColum(0) = "NAME"
            strSelColum(1) = "IDCODE"
            strSelColum(2) = "NUMCODE"

            ' An empty name stops here, before any drive or database access.
            If "" = strNameVal(0) Then
                MessageBox.Show(My.Resources.frmName_msgMes_NotInput, My.Resources.frmName_msgTitle_NotInput, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtName.Select()    'フォーカス設定
                Exit Sub
            End If

            '個人情報の重複有無の検索（ファイルの検索）
            strFilename = strDrive + "*.info"
            Try
                ' Dir returns the first file matching the pattern, or an empty string when none
                ' match. A drive that cannot be read throws and is reported as not found.
                strFilename = Dir(strFilename, vbNormal)
            Catch objEx As Exception
                '対象なしまたはSD不良 ※一旦合わせ
                MessageBox.Show(My.Resources.frmName_msgMes_NotFound1 + Environment.NewLine + My.Resources.frmName_msgMes_NotFound2, My.Resources.frmName_msgTitle_NotFound, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End Try

            ' Any .info file on the drive blocks registration whatever its name, so this path
            ' never adds a person to a card that already holds one.
            If "" <> strFilename Then
                MessageBox.Show(My.Resources.frmName_msgMes_AlreadyReg, My.Resources.frmName_msgTitle_AlreadyReg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            '名前の重複有無の検索（DBの検索）
            Try
                ' Queries the table on the typed name, and any returned row means the name is
                ' already taken.
                dtb = modDb.SqlSelect(strSelColum, strTable, strNameVal)
                If 0 < dtb.Rows.Count Then
                    MessageBox.Show(My.Resources.frmName_msgMes_Match, My.Resources.frmName_msgTitle_Match, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    dtb = Nothing
                    Exit Sub
                End If
            Catch objEx As Exception
                'DB不良
                MessageBox.Show(My.Resources.frmName_msgMes_FailRead, My.Resources.frmName_msgTitle_FailRead, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                dtb = Nothing
                Exit Sub
            End Try

            '個人コードの採番
            strWhereVal(0) = ""
            ' Rows with an empty NAME are the unassigned codes. The first one is taken; with none
            ' left, or a failed query, nothing is registered.
            Try
                dtb = modDb.SqlSelect(strSelColum, strTable, strWhereVal)
                '1件目の個人コードの取得
                strIdCode = dtb.Rows(0).Item(strSelColum(1)).ToString
            Catch objEx As Exception
                MessageBox.Show(My.Resources.frmName_msgMes_FailUpdate, My.Resources.frmName_msgTitle_FailUpdate, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtb = Nothing
                Exit Sub
            End Try
            '練習名を初期化
            strSelColum(0) = "IDCODE" : strSelColum(1) = "NAME" : strSelColum(2) = "NUMCODE"
            strUpdVal(0) = strIdCode : strUpdVal(1) = strNameVal(0) : strUpdVal(2) = "1"
            intRet = modDb.SqlUpdate(strSelColum, strTable(0), strUpdVal)
            If 0 <> intRet Then
                MessageBox.Show(My.Resources.frmName_msgMes_FailUpdate, My.Resources.frmName_msgTitle_FailUpdate, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '個人情報ファイルの作成（空）
            strFilePath = strDrive + strIdCode + strNameVal(0) + ".info"
            lngRet = modProc.FileCreate(strFilePath)
            ' FileCreate returns 0 on failure and otherwise a file number, which FileClose uses
            ' below. On failure NAME is set to the text "NULL" to give the code back.
            If 0 = lngRet Then
                '失敗（SD不良）
                MessageBox.Show(My.Resources.frmName_msgMes_SDError, My.Resources.frmName_msgTitle_SDError, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                strUpdVal(0) = strIdCode : strUpdVal(1) = "NULL" : strUpdVal(2) = "1"
                intRet = modDb.SqlUpdate(strSelColum, strTable(0), strUpdVal)
                Exit Sub
            End If

            '個人情報用ファイルのクローズ
            FileClose(CInt(lngRet))

            '個人コードファイルへの書込み
            '既存のファイルに対し追記
            strIdFile = strDrive + "IDCODE.txt"
            strWriteData = strIdCode + vbNewLine
            intRet = modProc.FileAppend(strIdFile, strWriteData)

            ' A failed append deletes the new .info file and resets NAME, undoing both earlier
            ' steps. The result of that rollback update is not checked.
            If 0 <> intRet Then
                MessageBox.Show(My.Resources.frmName_msgMes_FileError1 + "IDCODE.txt" + My.Resources.frmName_msgMes_FileError2, "IDCODE.txt" + My.Resources.frmName_msgTitle_FileError, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Kill(strFilePath)
                strUpdVal(0) = strIdCode : strUpdVal(1) = "NULL" : strUpdVal(2) = "1"
                intRet = modDb.SqlUpdate(strSelColum, strTable(0), strUpdVal)
                Exit Sub
            End If

            MessageBox.Show(My.Resources.frmName_msgMes_Done, My.Resources.frmName_msgTitle_Done, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Only a fully successful run closes the form, and every failure path leaves it open
            ' so the user can retry.
            dtb = Nothing
            Me.Close()
        End If

    End Sub
End Class
