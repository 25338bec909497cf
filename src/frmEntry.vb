''' <summary>
''' Shows how many people are registered and starts either registering new people through frmName or
''' copying cards through frmCardCopy, each shown modally. After either action, its button is
''' swapped for a "Re" variant, while the other action's first-time button is restored. Each "Re"
''' variant first shows a message asking the user to change the SD card, then runs the first-time
''' handler again. The registered count comes from the row count of modProc.GetEntryParson. It is
''' refreshed on load and after each registration, but not after a copy. The close box is disabled,
''' so the End button is the way out.
''' </summary>
Public Class frmEntry

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle Or &H200 '-- CS_NOCLOSE
            Return param
        End Get
    End Property

    Private Sub frmEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '-- 登録数 
        SetEntryNum()

        '-- ボタン
        btnNew.Visible = True
        btnReNew.Visible = False
        btnCopy.Visible = True
        btnReCopy.Visible = False

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click

        frmName.ShowDialog()
        SetEntryNum()

        btnNew.Visible = False
        btnReNew.Visible = True
        btnReNew.Select()

        btnCopy.Visible = True
        btnReCopy.Visible = False

    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        frmCardCopy.ShowDialog()

        btnNew.Visible = True
        btnReNew.Visible = False

        btnCopy.Visible = False
        btnReCopy.Visible = True
        btnReCopy.Select()

    End Sub

    Private Sub btnReNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReNew.Click

        MessageBox.Show(My.Resources.frmEntry_msgMes_ChangeSD, My.Resources.frmEntry_msgTitle_ChangeSD, MessageBoxButtons.OK, MessageBoxIcon.Information)

        btnNew_Click(sender, e)
    End Sub

    Private Sub btnReCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReCopy.Click
        MessageBox.Show(My.Resources.frmEntry_msgMes_ChangeSD, My.Resources.frmEntry_msgTitle_ChangeSD, MessageBoxButtons.OK, MessageBoxIcon.Information)

        btnCopy_Click(sender, e)
    End Sub

    Private Sub SetEntryNum()
        Dim dtParson As System.Data.DataTable

        dtParson = modProc.GetEntryParson()

        lblEntryNum.Text = dtParson.Rows.Count
    End Sub
End Class
