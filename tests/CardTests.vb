Imports R = AlcoholTester.My.Resources.Resources

Public Class CardTests
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub StoredDriveIsReadBack()
        Assert.Equal("", SdDriveGet())
        Assert.Equal(0, SdDriveSet("/media/card/"))
        Assert.Equal("/media/card/", SdDriveGet())
    End Sub

    ' Each form looks for the stored drive among the removable drives; with the card's folder no
    ' longer attached, each opens the drive dialog and stops when it is cancelled.
    <Fact>
    Public Sub FormsAskForTheDriveWhenTheStoredOneIsGone()
        Dim sCard = NewCard()
        Environment.SetEnvironmentVariable("ALCOHOLTESTER_CARD", Nothing)

        Dim fName As New frmName
        fName.Show()
        fName.txtName.Text = "Taro"
        fName.btnEntry.PerformClick()
        fName.Close()

        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        Dim fCopy As New frmCardCopy
        fCopy.Show()
        fCopy.lstParson.SelectedIndex = 0
        fCopy.btnOK.PerformClick()
        fCopy.Close()

        Dim fGet As New frmInfoGet
        fGet.Show()
        fGet.btnGet.PerformClick()
        Assert.True(fGet.btnGet.Visible)
        fGet.Close()

        Assert.Equal({"frmDrive", "frmDrive", R.frmInfoGet_msgMes_Start1 & Environment.NewLine & R.frmInfoGet_msgMes_Start2, "frmDrive"}, Shown)
        Assert.Empty(Directory.GetFiles(sCard))
        Assert.Equal(1, GetEntryParson().Rows.Count)
    End Sub
End Class
