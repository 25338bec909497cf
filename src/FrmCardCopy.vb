' Copies a registered person onto a removable card. On load, the list is filled from
' GetEntryParson as "IDCODE NAME" lines, and Enter or OK runs CardCp. CardCp first checks that the
' stored card drive is a removable drive that is present now; if not, it opens frmDrive modally
' and then rereads the drive that dialog stored. It stops if the card already holds any .info
' file. Otherwise it reads the person's PARSON row, raises NUMCODE by one in the table, creates a
' file on the card named from the ID, name and new count, and appends the ID to IDCODE.txt there.
Option Explicit On
Option Infer Off

Public Class frmCardCopy

    ''' <summary>
    ''' Rows from GetEntryParson, in the same order as the list box entries built from them.
    ''' </summary>
    Private dtTbl As DataTable

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "フォーム関連のイベント処理"

    ''' <summary>
    ''' Adds class style bit &amp;H200 to what the base form supplies; the same override appears in
    ''' each form here.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    Private Sub frmCardCopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled only here, so a copy always works on the rows present when the form
        ' opened.
        Call SetParson()
    End Sub

    Private Sub frmCardCopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter runs the same copy as the OK button.
        If Keys.Enter = e.KeyCode Then
            Call CardCp()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'カード複写
        Call CardCp()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub SetParson()
        'List box
        Me.lstParson.Items.Clear()
        'get member
        dtTbl = GetEntryParson()
        ' Element add
        For i As Integer = 0 To dtTbl.Rows.Count - 1
            ' CardCp relies on the first space in this text to cut the name back out.
            Me.lstParson.Items.Add(dtTbl.Rows(i).Item("IDCODE") & " " & dtTbl.Rows(i).Item("NAME"))
        Next i

    End Sub

#End Region

#Region "共通処理"

    ''' <summary>SDカードにプロフィールファイル作成</summary>
    Private Sub CardCp()
        'working valuable
        Dim bDriveFg As Boolean
        ' Stays True unless frmDrive was shown and cancelled; when the stored drive is present the
        ' dialog is skipped and the copy goes ahead.
        Dim bSelectFg As Boolean
        Dim dtData As DataTable
        Dim iRc As Integer
        Dim lFileHnd As Long
        Dim iIdx As Integer
        Dim sData As String
        ' strSelect, strTable and strColumn are passed together to SqlSelect; strColumn is later
        ' reordered to line up index by index with strUpdData for SqlUpdate.
        Dim strSelect(0) As String
        Dim sWriteData As String
        Dim strTable(0) As String
        Dim sIdFile As String
        Dim strColumn(2) As String
        Dim strUpdData(2) As String
        Dim sDrive As String
        Dim sIdCode As String
        Dim sNumCode As String
        Dim sFullPath As String

        'drive select
        sDrive = SdDriveGet()
        bDriveFg = True
        bSelectFg = True

        ' The stored drive counts as usable only if it equals the Name of a current removable
        ' drive, such as "E:\"; an empty value or an unplugged card leaves bDriveFg True and opens
        ' the drive dialog.
        If 0 < sDrive.Length Then
            Dim dlChk As IO.DriveInfo
            For Each dlChk In IO.DriveInfo.GetDrives()
                If IO.DriveType.Removable = dlChk.DriveType Then
                    If dlChk.Name.Equals(sDrive) Then
                        'found drive
                        bDriveFg = False
                        Exit For
                    End If
                End If
            Next
        End If
        'drive select
        If True = bDriveFg Then
            'drive select call form
            Call frmDrive.frmShow()
            ' frmDrive closes itself; a closed modal form is not disposed, so Result can still be read
            ' here. False means the dialog was cancelled.
            bSelectFg = frmDrive.Result
            Call frmDrive.Close()
        End If

        'SDカードが選択された場合
        If True = bSelectFg Then
            '更新されているドライブを再設定
            sDrive = SdDriveGet()

            ' The drive is reread above because frmDrive stores the choice through SdDriveSet and
            ' reports only success or cancel in Result. No selection ends the copy without a
            ' message.
            If Me.lstParson.SelectedItem Is Nothing Then
                Exit Sub
            End If

            'カード複写対象者の名前取得
            iIdx = Me.lstParson.SelectedItem.ToString().IndexOf(" ")
            ' Everything after the first space is the name, e.g. "12 ABC" gives IndexOf 2 and
            ' Substring(3) = "ABC"; a name that itself holds spaces is kept whole.
            strSelect(0) = Me.lstParson.SelectedItem.ToString().Substring(iIdx + 1)

            strTable(0) = "PARSON"
            'プロファイルに書く内容項目名
            strColumn(0) = "NAME"
            strColumn(1) = "IDCODE"
            strColumn(2) = "NUMCODE"

            'カード複写対象者のカードに該当データがあるか検査する
            sData = sDrive & "*.info"
            Try
                ' Dir returns the first match or an empty string; an exception from it is reported
                ' as a drive error and ends the copy.
                sData = Dir(sData)
            Catch ex As Exception
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_Drive1 & Environment.NewLine _
                                & My.Resources.frmCardCopy_msgMes_Drive2, My.Resources.frmCardCopy_msgTitle_Drive, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' Any .info file on the card, whoever it belongs to, blocks the copy, so one card
            ' carries one person.
            If "" <> sData Then
                'ファイルが存在している場合
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_AlreadyReg, My.Resources.frmCardCopy_msgTitle_AlreadyReg, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Try
                '複写対象の情報データの取得 PARSON
                dtData = SqlSelect(strColumn, strTable, strSelect)
                ' Zero rows means the selected name has no PARSON record.
                If 0 = dtData.Rows.Count Then
                    'データがない場合
                    MessageBox.Show(strSelect(0) + My.Resources.frmCardCopy_msgMes_NotReg, My.Resources.frmCardCopy_msgTitle_NotReg, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dtData = Nothing
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_FailRead1 + strSelect(0) + My.Resources.frmCardCopy_msgMes_FailRead2, My.Resources.frmCardCopy_msgTitle_FailRead, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtData = Nothing
                Exit Sub
            End Try

            ' Only the first returned row is used; IDCODE and NUMCODE are read with the column
            ' names set above, before strColumn is reordered.
            sIdCode = dtData.Rows(0)(strColumn(1)).ToString()
            sNumCode = dtData.Rows(0)(strColumn(2)).ToString()
            ' Val reads the leading number, so "3" becomes "4", and text with no leading digits
            ' counts as 0, giving "1".
            sNumCode = CStr(Val(sNumCode) + 1)

            'PARSONの更新
            strColumn(0) = "IDCODE"
            strColumn(1) = "NAME"
            strColumn(2) = "NUMCODE"
            strUpdData(0) = sIdCode
            strUpdData(1) = strSelect(0)
            strUpdData(2) = sNumCode
            ' Zero means success; this update stores the new NUMCODE before any card file exists,
            ' so a failure further down still leaves the raised count in the table.
            iRc = SqlUpdate(strColumn, strTable(0), strUpdData)
            If 0 <> iRc Then
                'SQL File errorを表示する
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_FailUpdate, My.Resources.frmCardCopy_msgTitle_FailEntry, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'カード複写対象者のカード
            sFullPath = sDrive & sIdCode + strSelect(0) & " " & sNumCode & ".info"
            lFileHnd = FileCreate(sFullPath)
            ' A handle of 0 is taken as failure to create the file and reported as a missing card.
            If 0 = lFileHnd Then
                'SDカード not found error
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_SD, My.Resources.frmCardCopy_msgTitle_FailEntry, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'Close
            FileClose(CInt(lFileHnd))

            'カード複写対象者のIDCODE
            sIdFile = sDrive & "IDCODE.txt"
            ' Each copy adds one CRLF-terminated ID line to IDCODE.txt on the card.
            sWriteData = sIdCode & vbCrLf
            iRc = FileAppend(sIdFile, sWriteData)
            If 0 <> iRc Then
                'write error
                MessageBox.Show(My.Resources.frmCardCopy_msgMes_File1 + "IDCODE.txt" + My.Resources.frmCardCopy_msgMes_File2, "IDCODE.txt" + My.Resources.frmCardCopy_msgTitle_File, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'End
            MessageBox.Show(My.Resources.frmCardCopy_msg_Done, My.Resources.frmCardCopy_msgTitle_Done, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            'End frmCardCopy
            dtData = Nothing
            ' The form closes only after every step succeeded; each failure above exits with the
            ' form still open.
            Me.Close()

        End If
    End Sub

#End Region

End Class
