''' <summary>
''' Sign-in form: frmShow returns 0 once the administrator's ID and password are right, and
''' nonzero when the form is left with End.
''' </summary>
Public Class frmPasswd

    ''' <summary>
    ''' Holds what frmShow returns: frmShow sets it to 1 before the dialog opens, and only a
    ''' successful PassCheck sets it to 0.
    ''' </summary>
    Private iRet As Integer

    Public Function frmShow() As Integer
        ' Resetting on each call means that closing with End or the window's close box returns 1,
        ' even after an earlier successful sign-in.
        iRet = 1
        Me.ShowDialog()
        Return iRet
    End Function

    Private Sub frmPasswd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMsg.Text = ""
        txtUserId.Text = ""
        txtPass.Text = ""
        txtUserId.Select()
    End Sub

    Private Sub frmPasswd_KeyDown(ByVal sender As Object, ByVal e As _
        System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                Call PassCheck()
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        PassCheck()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub PassCheck()
        ' The ID is checked before the password, so the message and the focus go to the first
        ' empty field, and PassJudge is reached only when both are filled.
        If 0 = txtUserId.Text.Length Then
            lblMsg.Text = My.Resources.frmPasswd_lblMsg_User
            txtUserId.Select()
            Exit Sub
        End If

        If 0 = txtPass.Text.Length Then
            lblMsg.Text = My.Resources.frmPasswd_lblMsg_Passwd
            txtPass.Select()
            Exit Sub
        End If

        ' A wrong pair keeps the form open for another try.
        If 0 <> modPass.PassJudge(txtUserId.Text, txtPass.Text) Then
            MessageBox.Show(My.Resources.frmPasswd_msgMes, My.Resources.frmPasswd_msgTitle, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPass.Select()
            Exit Sub
        End If

        ' This is set before Close, so it is already 0 when ShowDialog returns in frmShow.
        iRet = 0
        Me.Close()
    End Sub
End Class
