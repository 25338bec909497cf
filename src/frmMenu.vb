''' <summary>
''' Serves as the main menu, where every button except the NG save button opens another form as a
''' modal dialog. On load it shows the application version and fills the NG drop-down from the
''' string NgVal returns, which the code reads as "selectedIndex;item1,item2,...". The NG save
''' button passes the chosen index back through SqlUpdate, so the stored value is a position in that
''' list rather than its text.
''' </summary>
Public Class frmMenu

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sVer As String = My.Resources.frmMenu_Ver + " {0}.{1}.{2}"
        Dim sWk As String
        Dim sNg() As String
        Dim sNg2() As String


        '■バージョン設定
        sVer = String.Format(sVer, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        lblVar.Text = sVer
        sWk = NgVal()
        ' An empty result leaves the drop-down empty and lblNg unchanged.
        If sWk = "" Then Exit Sub
        sNg2 = Split(sWk, ";")
        sNg = Split(sNg2(1), ",")
        cmdNg.Items.AddRange(sNg)
        ' For "2;A,B,C" the list holds A, B and C, and C is selected.
        cmdNg.SelectedIndex = CInt(sNg2(0))
        lblNg.Text = cmdNg.Text

        Erase sNg2
        Erase sNg
    End Sub

    Private Sub btnPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPass.Click
        frmPassSet.ShowDialog()
    End Sub

    Private Sub btnEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntry.Click
        frmEntry.ShowDialog()
    End Sub

    Private Sub btnDataGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataGet.Click
        frmInfoGet.ShowDialog()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        frmBrowse.ShowDialog()
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        frmDelete.ShowDialog()
    End Sub

    Private Sub btnNgSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNgSet.Click
        Dim sAry(1) As String
        Dim sVal(1) As String
        Dim sTbl As String
        Dim iRet As Integer

        sTbl = "MASTER"
        sAry(0) = "ITEM"
        sAry(1) = "VAL"
        sVal(0) = "NGVAL"
        sVal(1) = CStr(cmdNg.SelectedIndex)

        ' Any nonzero return counts as failure, and lblNg then keeps showing the previous setting.
        iRet = SqlUpdate(sAry, sTbl, sVal)
        If iRet <> 0 Then
            MessageBox.Show(My.Resources.frmMenu_msgMes_NGFail, My.Resources.frmMenu_msgTitle_NGFail, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        MessageBox.Show(My.Resources.frmMenu_msgMes_NGDone, My.Resources.frmMenu_msgTitle_NGDone, MessageBoxButtons.OK, MessageBoxIcon.Information)
        lblNg.Text = cmdNg.Text
    End Sub

    Private Sub btnDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrive.Click
        frmDriveTop.ShowDialog()
    End Sub
End Class
