Imports R = AlcoholTester.My.Resources.Resources

Public Class AdminTests
    ''' <summary>
    ''' Every test starts from Reset plus two people with NUMCODE 1, 00001 Taro and 00002 Hanako;
    ''' the tests rely on list index 0 being Taro.
    ''' </summary>
    Public Sub New()
        Reset()
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00002", "Hanako", "1"})
    End Sub

    <Fact>
    Public Sub DeletingClearsThePersonTheResultsAndTheCard()
        ' The card gets Taro's .info file, IDCODE.txt and a day file, and the result folder gets a
        ' copy of that day file; deleting Taro is expected to empty the card and remove the 00001
        ' folder.
        Dim sCard = NewCard()
        File.WriteAllText(sCard & "00001Taro.info", "")
        WriteFile(sCard & "IDCODE.txt", "00001")
        WriteFile(sCard & "161216.txt", "1612160830" & vbTab & "S1" & vbTab & "012" & vbTab & "1")
        WriteFile(Path.Combine(ResultDir, "00001", "161216.txt"), "1612160830" & vbTab & "S1" & vbTab & "012" & vbTab & "1")
        ' One result each, so after Taro is deleted exactly one ALCOHOL row, Hanako's, should
        ' remain.
        ResultSave({"1612160830", "S1", "012", "1"}, "00001")
        ResultSave({"1612170830", "S2", "020", "1"}, "00002")

        Dim f As New frmDelete
        f.Show()
        f.lstInsUnder.SelectedIndex = 0
        f.btnDel.PerformClick()

        Assert.Equal({R.frmDelete_msgMes_Sure}, Shown)
        ' The PARSON row is kept with NAME set to null, not removed, which is why the query still
        ' finds a row 0.
        Assert.Equal(DBNull.Value, Query("SELECT NAME FROM PARSON WHERE IDCODE = '00001'").Rows(0)(0))
        Assert.Equal(1, Query("SELECT * FROM ALCOHOL").Rows.Count)
        Assert.False(Directory.Exists(Path.Combine(ResultDir, "00001")))
        Assert.Empty(Directory.GetFiles(sCard))
        Assert.Equal({"00002 Hanako"}, f.lstInsUnder.Items.Cast(Of String))
        Assert.True(f.btnReDel.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletingNeedsAChoiceAnOkAndThePersonsCard()
        Dim sCard = NewCard()
        File.WriteAllText(sCard & "00002Hanako.info", "")
        Dim f As New frmDelete
        f.Show()
        ' The first click has no selection; the second is answered Cancel from the queue; the
        ' third confirmation is accepted, but the card holds only Hanako's file, so Taro's
        ' deletion is refused with the not-found message.
        f.btnDel.PerformClick()
        f.lstInsUnder.SelectedIndex = 0
        Answers.Enqueue(DialogResult.Cancel)
        f.btnDel.PerformClick()
        f.btnDel.PerformClick()
        f.Close()

        Assert.Equal({R.frmDelete_msgMes_NotSelect, R.frmDelete_msgMes_Sure, R.frmDelete_msgMes_Sure, R.frmDelete_msgMes_NotFind1 & "Taro" & R.frmDelete_msgMes_NotFind2}, Shown)
        Assert.Equal(2, GetEntryParson().Rows.Count)
        Assert.True(File.Exists(sCard & "00002Hanako.info"))
    End Sub

    <Fact>
    Public Sub DeletingStopsWhenTheDatabaseRefuses()
        Dim sCard = NewCard()
        File.WriteAllText(sCard & "00001Taro.info", "")
        ResultSave({"1612160830", "S1", "012", "1"}, "00001")
        ' The trigger makes every UPDATE of PARSON fail; the test expects that failure to stop
        ' deletion before Taro's result and card file are touched.
        Query("CREATE TRIGGER REFUSE BEFORE UPDATE ON PARSON BEGIN SELECT RAISE(ABORT, 'refused'); END")

        Dim f As New frmDelete
        f.Show()
        f.lstInsUnder.SelectedIndex = 0
        f.btnDel.PerformClick()
        f.Close()

        Assert.Equal({R.frmDelete_msgMes_Sure, R.frmDelete_msgMes_Fail}, Shown)
        Assert.Equal(1, Query("SELECT * FROM ALCOHOL").Rows.Count)
        Assert.True(File.Exists(sCard & "00001Taro.info"))
    End Sub

    ''' <summary>
    ''' Fills all five frmPassSet fields and clicks OK; Close is called only when OK has not already
    ''' disposed the form.
    ''' </summary>
    Private Sub ChangePass(sId As String, sPass As String, sNewId As String, sNewPass As String, sRePass As String)
        Dim f As New frmPassSet
        f.Show()
        f.txtUserId.Text = sId
        f.txtPass.Text = sPass
        f.txtNewUserId.Text = sNewId
        f.txtNewPass.Text = sNewPass
        f.txtRePass.Text = sRePass
        f.btnOK.PerformClick()
        If Not f.IsDisposed Then f.Close()
    End Sub

    <Fact>
    Public Sub ChangingThePairLeavesOnlyTheNewOne()
        ' After the ID and password are both changed, only the new pair signs in; the second call
        ' leaves the new ID empty, so only the password changes.
        ChangePass("admin", "admin", "manager", "secret1", "secret1")
        Assert.Equal({R.frmPassSet_msgMes_ChangeBoth, R.frmPassSet_msgMes_Done}, Shown)
        Assert.NotEqual(0, PassJudge("admin", "admin"))
        Assert.Equal(0, PassJudge("manager", "secret1"))

        ChangePass("manager", "secret1", "", "secret2", "secret2")
        Assert.Equal(0, PassJudge("manager", "secret2"))
    End Sub

    <Fact>
    Public Sub ChangingRefusesAWrongPairBadLengthsAMismatchAndNothingNew()
        ' Each call breaks one rule in turn: a wrong current password, a four-character ID, a
        ' 21-character password, two different new passwords, and nothing new; each gives its own
        ' message and admin/admin stays valid.
        ChangePass("admin", "wrong", "manager", "", "")
        ChangePass("admin", "admin", "abcd", "", "")
        ChangePass("admin", "admin", "", "abcdefghijklmnopqrstu", "abcdefghijklmnopqrstu")
        ChangePass("admin", "admin", "", "secret1", "secret2")
        ChangePass("admin", "admin", "", "", "")

        Assert.Equal({R.frmPassSet_msgMes_PassError_Cur, R.frmPassSet_msgMes_UCharCnt, R.frmPassSet_msgMes_PCharCnt, R.frmPassSet_msgMes_PassError_New, R.frmPassSet_msgMes_NotChangeBoth}, Shown)
        Assert.Equal(0, PassJudge("admin", "admin"))
    End Sub
End Class
