Imports R = AlcoholTester.My.Resources.Resources

Public Class EntryTests
    Private ReadOnly sCard As String

    ''' <summary>
    ''' Each test gets a reset database and a fresh card folder in sCard, which the assertions read
    ''' directly.
    ''' </summary>
    Public Sub New()
        Reset()
        sCard = NewCard()
    End Sub

    ''' <summary>
    ''' Types a name and clicks Entry; Close is called only if Entry has not already disposed the
    ''' form.
    ''' </summary>
    Private Sub Register(sName As String)
        Dim f As New frmName
        f.Show()
        f.txtName.Text = sName
        f.btnEntry.PerformClick()
        If Not f.IsDisposed Then f.Close()
    End Sub

    <Fact>
    Public Sub RegisteringTakesTheFirstFreeCodeAndWritesTheCard()
        ' The first free code is 00001, with NUMCODE 1. The card gets 00001Taro.info and an
        ' IDCODE.txt holding the code and a CRLF.
        Register("Taro")

        Assert.Equal({R.frmName_msgMes_Done}, Shown)
        Dim p = Query("SELECT NAME, NUMCODE FROM PARSON WHERE IDCODE = '00001'")
        Assert.Equal("Taro", p.Rows(0)("NAME"))
        Assert.Equal(1L, p.Rows(0)("NUMCODE"))
        Assert.True(File.Exists(sCard & "00001Taro.info"))
        Assert.Equal("00001" & vbCrLf, File.ReadAllText(sCard & "IDCODE.txt"))

        ' frmEntry is expected to count the one registration.
        Dim fEntry As New frmEntry
        fEntry.Show()
        Assert.Equal("1", fEntry.lblEntryNum.Text)
        fEntry.Close()
    End Sub

    <Fact>
    Public Sub RegisteringRefusesNoNameAUsedCardAndAKnownName()
        ' Three refusals in turn: no name; any .info already on the card, even another person's;
        ' and a name already in PARSON. Jiro's file is removed before the third attempt so that
        ' only the name rule applies.
        Register("")
        File.WriteAllText(sCard & "00009Jiro.info", "")
        Register("Hanako")
        File.Delete(sCard & "00009Jiro.info")
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        Register("Taro")

        Assert.Equal({R.frmName_msgMes_NotInput, R.frmName_msgMes_AlreadyReg, R.frmName_msgMes_Match}, Shown)
        Assert.Equal(1, GetEntryParson().Rows.Count)
        Assert.Empty(Directory.GetFiles(sCard))
    End Sub

    <Fact>
    Public Sub RegisteringWithNoFreeCodeLeftSaysSo()
        ' Giving every PARSON row a name leaves no free code, so registration is expected to fail
        ' and leave the card empty.
        Query("UPDATE PARSON SET NAME = 'P' || IDCODE, NUMCODE = 1")
        Register("Taro")

        Assert.Equal({R.frmName_msgMes_FailUpdate}, Shown)
        Assert.Empty(Directory.GetFiles(sCard))
    End Sub

    <Fact>
    Public Sub CopyingWritesTheNextNumberedCard()
        ' Copying raises NUMCODE from 1 to 2 and writes the card as "00001Taro 2.info", with a
        ' space before the number.
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        Dim f As New frmCardCopy
        f.Show()
        Assert.Equal("00001 Taro", f.lstParson.Items(0))
        f.lstParson.SelectedIndex = 0
        f.btnOK.PerformClick()

        Assert.Equal({R.frmCardCopy_msg_Done}, Shown)
        Assert.Equal(2L, Query("SELECT NUMCODE FROM PARSON WHERE IDCODE = '00001'").Rows(0)(0))
        Assert.True(File.Exists(sCard & "00001Taro 2.info"))
        Assert.Equal("00001" & vbCrLf, File.ReadAllText(sCard & "IDCODE.txt"))
    End Sub

    <Fact>
    Public Sub CopyingRefusesAUsedCard()
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        ' Another person's .info on the card blocks the copy, and NUMCODE stays 1.
        File.WriteAllText(sCard & "00002Hanako.info", "")
        Dim f As New frmCardCopy
        f.Show()
        f.lstParson.SelectedIndex = 0
        f.btnOK.PerformClick()
        f.Close()

        Assert.Equal({R.frmCardCopy_msgMes_AlreadyReg}, Shown)
        Assert.Equal(1L, Query("SELECT NUMCODE FROM PARSON WHERE IDCODE = '00001'").Rows(0)(0))
    End Sub
End Class
