''' <summary>
''' Reads data from the SD card chosen by the user after the user confirms a warning. While the read
''' runs, a frmMsg notice is shown and the form's controls are disabled. DataGet first checks that
''' the stored drive is a removable drive that is present now. If it is not, DataGet asks the user
''' to choose a drive through frmDrive. It then checks the card with modProc.SdFileSrch and
''' modProc.DriveJudge and returns 0 on success. Only a result of 0 swaps the Get button for ReGet.
''' ReGet shows a message asking the user to change the card, then repeats the same steps. A
''' separate button opens frmRef.
''' </summary>
Public Class frmInfoGet

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle Or &H200 '-- CS_NOCLOSE
            Return param
        End Get
    End Property

    Private Sub frmInfoGet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        btnGet.Visible = True
        btnReGet.Visible = False

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click

        Dim iRet As Integer

        iRet = MessageBox.Show(My.Resources.frmInfoGet_msgMes_Start1 + Environment.NewLine + My.Resources.frmInfoGet_msgMes_Start2, My.Resources.frmInfoGet_msgTitle_Start, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        ' MessageBox.Show returns a DialogResult, stored here as an Integer. Any answer other than
        ' OK leaves the form unchanged.
        If iRet <> DialogResult.OK Then Exit Sub

        '-- 描画しないモードに
        '-- データ受け取り
        frmMsg.frmShow(My.Resources.frmInfoGet_msgPara_DontRemove)
        ' The form is disabled before DataGet and re-enabled afterwards whatever DataGet returns,
        ' so the user cannot start a second read while one is running.
        WorkMode(False)

        iRet = DataGet()
        ' Nonzero results are 2 when drive selection is cancelled, or an error code passed through
        ' from SdFileSrch.
        If 0 = iRet Then
            btnGet.Visible = False
            btnReGet.Visible = True
            btnReGet.Select()
        End If

        WorkMode(True)
        frmMsg.frmClose()

    End Sub

    Private Sub btnReGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReGet.Click
        MessageBox.Show(My.Resources.frmEntry_msgMes_ChangeSD, My.Resources.frmEntry_msgTitle_ChangeSD, MessageBoxButtons.OK, MessageBoxIcon.Information)

        btnGet_Click(sender, e)
    End Sub

    Private Sub WorkMode(ByVal bMode As Boolean)
        ' Disabling the form alone would block input, but each button is also set. DoEvents lets
        ' the new enabled state paint before the long-running work starts.
        Me.Enabled = bMode
        btnGet.Enabled = bMode
        btnReGet.Enabled = bMode
        btnEnd.Enabled = bMode
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns 0 when the card can be used, 2 when the user declines to choose a drive, or
    ''' SdFileSrch's nonzero code.
    ''' </summary>
    Private Function DataGet() As Integer
        Dim sDriveName As String
        Dim bRetry As Boolean
        Dim bSelectFg As Boolean
        Dim iRet As Integer

        sDriveName = modProc.SdDriveGet()
        bRetry = True
        bSelectFg = True
        ' An empty stored name, or a name that matches no removable drive present now, such as a
        ' card that was removed, leaves bRetry True and forces the user to choose a drive.
        If 0 < sDriveName.Length Then
            For Each d As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
                If d.DriveType = IO.DriveType.Removable AndAlso d.Name.Equals(sDriveName) Then
                    bRetry = False
                    Exit For
                End If
            Next
        End If

        If bRetry Then
            '-- 警告メッセージ消す
            frmMsg.frmClose()

            '-- ドライブ選択
            frmDrive.frmShow()
            bSelectFg = frmDrive.Result
            frmDrive.Close()

            If bSelectFg Then
                frmMsg.frmShow(My.Resources.frmInfoGet_msgPara_DontRemove)

                '-- 描画する
                System.Windows.Forms.Application.DoEvents()
            End If
        End If

        If bSelectFg Then
            ' The name is read again, so it is current whether the stored drive was found or a new
            ' one was just chosen.
            sDriveName = modProc.SdDriveGet()
        Else
            Return 2
        End If

        '-- SDカードの書式チェック
        iRet = modProc.SdFileSrch(sDriveName, "")
        If 0 <> iRet Then Return iRet

        iRet = modProc.DriveJudge(sDriveName)
        ' A nonzero result from DriveJudge only triggers an information message and is then
        ' treated as success, so the caller still swaps to ReGet.
        If 0 <> iRet Then
            MessageBox.Show(My.Resources.frmInfoGet_msgMes_TooMuch, My.Resources.frmInfoGet_msgTitle_TooMuch, MessageBoxButtons.OK, MessageBoxIcon.Information)

            '-- 可能 0
            iRet = 0
        End If

        Return iRet
    End Function

    Private Sub btnDir_Click(sender As System.Object, e As System.EventArgs) Handles btnDir.Click
        frmRef.ShowDialog()
    End Sub
End Class
