Imports R = AlcoholTester.My.Resources.Resources

Public Class StartTests
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub SignInTakesOnlyTheRightPair()
        Dim f As New frmPasswd
        f.Show()
        f.txtUserId.Text = "admin"
        f.txtPass.Text = "wrong"
        f.btnOK.PerformClick()
        Assert.Equal({R.frmPasswd_msgMes}, Shown)
        Assert.True(f.Visible)

        f.txtPass.Text = "admin"
        f.btnOK.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub SignInAsksForAMissingField()
        ' The label names the first empty field: the user ID while it is empty, then the password.
        Dim f As New frmPasswd
        f.Show()
        f.btnOK.PerformClick()
        Assert.Equal(R.frmPasswd_lblMsg_User, f.lblMsg.Text)
        f.txtUserId.Text = "admin"
        f.btnOK.PerformClick()
        Assert.Equal(R.frmPasswd_lblMsg_Passwd, f.lblMsg.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RestoreDBRebuildsResultsAndPerson()
        ' Result folder 00007 holds two day files with three lines, the 888 reading among them,
        ' and all three become ALCOHOL rows.
        WriteFile(Path.Combine(ResultDir, "00007", "161216.txt"), "1612160830" & vbTab & "S1" & vbTab & "015" & vbTab & "1", "1612160930" & vbTab & "S1" & vbTab & "888" & vbTab & "2")
        WriteFile(Path.Combine(ResultDir, "00007", "161217.txt"), "1612170830" & vbTab & "S1" & vbTab & "005" & vbTab & "3")

        Assert.Equal(0, RestoreDB())

        Dim dt = Query("SELECT IDCODE, DAILY, RESULT FROM ALCOHOL ORDER BY DAILY")
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("00007", dt.Rows(0)("IDCODE"))
        Assert.Equal("1612160830", dt.Rows(0)("DAILY"))
        ' A rebuilt person takes the code as the name and NUMCODE 1.
        Dim p = Query("SELECT NAME, NUMCODE FROM PARSON WHERE IDCODE = '00007'")
        Assert.Equal("00007", p.Rows(0)("NAME"))
        Assert.Equal(1L, p.Rows(0)("NUMCODE"))
        ' Once ALCOHOL holds rows, RestoreDB leaves it alone.
        Assert.Equal(3, RestoreDB())
    End Sub

    <Fact>
    Public Sub RestoreDBRollsBackOnlyTheFolderThatFails()
        ' The trigger refuses serial BAD, which only 00001's first file has. All of 00001's rows
        ' are rolled back, its good 161217 line too, and its name stays null, while 00002–00004
        ' are kept and named. RestoreDB returns -1.
        Query("CREATE TRIGGER REFUSE BEFORE INSERT ON ALCOHOL WHEN NEW.SERIAL = 'BAD' BEGIN SELECT RAISE(ABORT, 'refused'); END")
        WriteFile(Path.Combine(ResultDir, "00001", "161216.txt"), "1612160830" & vbTab & "BAD" & vbTab & "015" & vbTab & "1")
        WriteFile(Path.Combine(ResultDir, "00001", "161217.txt"), "1612170830" & vbTab & "S1" & vbTab & "015" & vbTab & "2")
        For Each sId In {"00002", "00003", "00004"}
            WriteFile(Path.Combine(ResultDir, sId, "161216.txt"), "1612160830" & vbTab & "S1" & vbTab & "005" & vbTab & "1")
        Next

        Assert.Equal(-1, RestoreDB())

        Assert.Equal(0, Query("SELECT * FROM ALCOHOL WHERE IDCODE = '00001'").Rows.Count)
        Assert.Equal(3, Query("SELECT * FROM ALCOHOL").Rows.Count)
        Assert.Equal(DBNull.Value, Query("SELECT NAME FROM PARSON WHERE IDCODE = '00001'").Rows(0)(0))
        Assert.Equal(3, Query("SELECT * FROM PARSON WHERE NAME IS NOT NULL").Rows.Count)
    End Sub

    <Fact>
    Public Sub RestoreDBWithoutResultFolderOrTableEndsWithoutRows()
        ' With no result folder there is nothing to rebuild and RestoreDB returns 0; with no
        ' ALCOHOL table it returns -1.
        Directory.Delete(ResultDir, True)
        Assert.Equal(0, RestoreDB())
        Query("ALTER TABLE ALCOHOL RENAME TO GONE")
        Assert.Equal(-1, RestoreDB())
    End Sub

    <Fact>
    Public Sub NgSettingIsSavedAndReadBack()
        ' The limit starts at 0.15 and index 2 sets 0.25. A second, new frmMenu reads 0.25 back,
        ' so the setting is stored and not only displayed.
        Dim f As New frmMenu
        f.Show()
        Assert.Equal("0.15", f.lblNg.Text)
        f.cmdNg.SelectedIndex = 2
        f.btnNgSet.PerformClick()
        Assert.Equal({R.frmMenu_msgMes_NGDone}, Shown)
        Assert.Equal("0.25", f.lblNg.Text)
        f.Close()

        Dim g As New frmMenu
        g.Show()
        Assert.Equal("0.25", g.lblNg.Text)
        g.Close()
    End Sub
End Class
