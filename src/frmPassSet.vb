''' <summary>
''' Form that changes the administrator's user ID and/or password after checking the current pair.
''' </summary>
Public Class frmPassSet

    ''' <summary>
    ''' Every field starts empty and focus goes to the current ID box, which is the first field
    ''' PassSet checks.
    ''' </summary>
    Private Sub frmPassSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserId.Text = ""
        txtNewUserId.Text = ""
        txtPass.Text = ""
        txtNewPass.Text = ""
        txtRePass.Text = ""
        txtUserId.Select()

    End Sub

    'Windows7対策
    Protected Overrides ReadOnly Property CreateParams() As CreateParams 'ｵｰﾊﾞｰﾗｲﾄﾞ
        Get 
            Dim cp As CreateParams = MyBase.CreateParams 
            ' The bit is ORed onto the base class style rather than assigned, so any styles the
            ' base form already sets are kept.
            cp.ClassStyle = cp.ClassStyle Or &H200 
            Return cp 
        End Get 
    End Property 

    ''' <summary>
    ''' KeyPreview is on, so Enter in any field submits.
    ''' </summary>
    Private Sub frmPasswd_KeyDown(ByVal sender As Object, ByVal e As _
        System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Return is handled here; every other key passes through unchanged to the focused
        ' control.
        Select Case e.KeyCode 
            Case Keys.Return 
                Call PassSet() 
        End Select 
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The button and the Return key both call PassSet, so both paths get the same checks and
        ' confirmation.
        PassSet()

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        ' Closing here saves nothing, because modPass.PassSetChg is called only from PassSet,
        ' after the user confirms.
        Me.Close()
    End Sub

    Private Sub PassSet()
        Dim intRet As Integer
        Dim strUserId As String
        Dim strNewUserId As String
        Dim strPass As String
        Dim strNewPass As String
        Dim strRePass As String
        Dim blnUserId As Boolean
        Dim blnPass As Boolean
        Dim strMessage As String


        ' The texts are copied once at the start. strNewUserId or strNewPass may later be replaced
        ' with the current value before saving.
        strUserId = txtUserId.Text
        strNewUserId = txtNewUserId.Text
        strPass = txtPass.Text
        strNewPass = txtNewPass.Text
        strRePass = txtRePass.Text

        ' The current ID and password are always required, even when only one of them changes.
        If 0 = strUserId.Length Then
            MessageBox.Show(My.Resources.frmPassSet_msgMes_NotInput, My.Resources.frmPassSet_msgTitle_NotInput, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' Focus passes through the new-ID box and ends on the current-ID box, the field that
            ' was left empty.
            txtNewUserId.Select()
            txtUserId.Select()
            Exit Sub
        End If

        If 0 = strPass.Length Then
            MessageBox.Show(My.Resources.frmPassSet_msgMes_NotInputP, My.Resources.frmPassSet_msgTitle_NotInput, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPass.Select()
            Exit Sub
        End If

        'パスワードの有無チェック
        intRet = modPass.PassJudge(strUserId, strPass)
        If 0 <> intRet Then
            '[ダイアログ] IDとパスワードが一致しない
            MessageBox.Show(My.Resources.frmPassSet_msgMes_PassError_Cur, My.Resources.frmPassSet_msgTitle_PassError_Cur, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPass.Select()
            Exit Sub
        End If

        'ＩＤ・パスワードの有効性チェック
        blnUserId = False
        blnPass = False
        '   ＩＤ
        If 0 = strNewUserId.Length Then
            blnUserId = False
        Else
            '   桁数チェック
            If 5 > strNewUserId.Length Or 20 < strNewUserId.Length Then
                MessageBox.Show(My.Resources.frmPassSet_msgMes_UCharCnt, My.Resources.frmPassSet_msgTitle_UCharCnt, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtNewUserId.Select()
                Exit Sub
            End If
            blnUserId = True
        End If
        '   パスワード
        If 0 = strNewPass.Length Then
            blnPass = False
        Else
            ' The same 5 to 20 rule applies. The confirmation is compared only after the length
            ' passes, using String.Equals, which is case-sensitive, so "Abcde" and "abcde" do not
            ' match.
            If 5 > strNewPass.Length Or 20 < strNewPass.Length Then
                MessageBox.Show(My.Resources.frmPassSet_msgMes_PCharCnt, My.Resources.frmPassSet_msgTitle_PCharCnt, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtNewPass.Select()
                Exit Sub
            Else
                '一致チェック
                If strNewPass.Equals(strRePass) Then
                    blnPass = True
                Else
                    MessageBox.Show(My.Resources.frmPassSet_msgMes_PassError_New, My.Resources.frmPassSet_msgTitle_PassError_New, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    txtRePass.Select()
                    Exit Sub
                End If
            End If
        End If

        ' Both new fields empty means nothing to change.
        If False = blnUserId And False = blnPass Then
            MessageBox.Show(My.Resources.frmPassSet_msgMes_NotChangeBoth, My.Resources.frmPassSet_msgTitle_Confirm, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The unchanged value is filled with the current one, so PassSetChg always receives both
        ' an ID and a password.
        If True = blnUserId And False = blnPass Then
            ' For example, with current ID "user01", current password "pass01" and only a new ID
            ' "user02" entered, the save below becomes PassSetChg("user01", "user02", "pass01").
            strMessage = My.Resources.frmPassSet_msgMes_OnlyU
            strNewPass = strPass
        ElseIf False = blnUserId And True = blnPass Then
            strMessage = My.Resources.frmPassSet_msgMes_OnlyPass
            strNewUserId = strUserId
        Else
            strMessage = My.Resources.frmPassSet_msgMes_ChangeBoth
        End If


        ' The button result is kept as an Integer and compared with DialogResult.Cancel.
        intRet = MessageBox.Show(strMessage, My.Resources.frmPassSet_msgTitle_Confirm, MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        ' Closing the confirmation box with Esc or its close button also returns Cancel, so
        ' nothing is saved in that case either.
        If DialogResult.Cancel = intRet Then
            Exit Sub
        End If

        ' The current ID goes first, followed by the new pair. Both new values are filled at this
        ' point, one of them possibly with the unchanged current value.
        intRet = modPass.PassSetChg(strUserId, strNewUserId, strNewPass)

        ' Any nonzero result is a failure. The form stays open so the user can retry.
        If 0 <> intRet Then
            MessageBox.Show(My.Resources.frmPassSet_msgMes_Failed, My.Resources.frmPassSet_msgTitle_Failed, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            btnOK.Select()
            Exit Sub
        End If

        ' The form closes only after a successful save. Every earlier exit leaves the entered
        ' values in place for correction.
        MessageBox.Show(My.Resources.frmPassSet_msgMes_Done, My.Resources.frmPassSet_msgTitle_Done, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()

    End Sub
End Class
