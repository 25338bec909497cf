Imports R = AlcoholTester.My.Resources.Resources

Public Class ReadTests
    Private ReadOnly sCard As String

    ''' <summary>
    ''' Each test gets a reset database and a fresh card folder in sCard.
    ''' </summary>
    Public Sub New()
        Reset()
        sCard = NewCard()
    End Sub

    ''' <summary>
    ''' Builds one tab-separated card line, e.g. Line("1612160830", "012", "1") gives 1612160830,
    ''' S1, 012 and 1 joined by tabs.
    ''' </summary>
    Private Function Line(sDaily As String, sResult As String, sNum As String) As String
        Return sDaily & vbTab & "S1" & vbTab & sResult & vbTab & sNum
    End Function

    ''' <summary>
    ''' Counts ALCOHOL rows for one ID; the ID is concatenated into the SQL, and the tests pass only
    ''' fixed codes.
    ''' </summary>
    Private Function Rows(sId As String) As Integer
        Return Query("SELECT * FROM ALCOHOL WHERE IDCODE = '" & sId & "'").Rows.Count
    End Function

    <Fact>
    Public Sub ReadingImportsNewFilesThenOnlyNewLines()
        ' A person rebuilt by RestoreDB takes the name and number from the card.
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "00001", "1"})
        File.WriteAllText(sCard & "00001Taro 2.info", "")
        WriteFile(sCard & "161216.txt", Line("1612160830", "012", "1"), Line("1612160930", "888", "2"))
        WriteFile(sCard & "161217.txt", Line("1612170830", "030", "3"))

        ' The first read takes all three lines from both day files and copies each day file into
        ' 00001's result folder. It also takes the name and number from the card's "Taro 2" .info
        ' name.
        Assert.Equal(0, SdFileSrch(sCard))
        Assert.Equal(3, Rows("00001"))
        Assert.Equal(File.ReadAllText(sCard & "161217.txt"), File.ReadAllText(Path.Combine(ResultDir, "00001", "161217.txt")))
        Dim p = Query("SELECT NAME, NUMCODE FROM PARSON WHERE IDCODE = '00001'")
        Assert.Equal("Taro", p.Rows(0)("NAME"))
        Assert.Equal(2L, p.Rows(0)("NUMCODE"))

        ' An unchanged card adds no rows on a second read.
        Assert.Equal(0, SdFileSrch(sCard))
        Assert.Equal(3, Rows("00001"))

        ' Appending one line makes the next read add just that line and refresh the copied day
        ' file.
        File.AppendAllText(sCard & "161217.txt", Line("1612171830", "020", "4") & vbCrLf)
        Assert.Equal(0, SdFileSrch(sCard))
        Assert.Equal(4, Rows("00001"))
        Assert.Equal(File.ReadAllText(sCard & "161217.txt"), File.ReadAllText(Path.Combine(ResultDir, "00001", "161217.txt")))
        Assert.Equal(Enumerable.Repeat(R.sdFileSrch_msgMes_Done, 3), Shown)
    End Sub

    <Fact>
    Public Sub AReadThatFailsIsReadWholeTheNextTime()
        File.WriteAllText(sCard & "00001Taro.info", "")
        For Each sDay In {"161213", "161214", "161215", "161217"}
            WriteFile(sCard & sDay & ".txt", Line(sDay & "0830", "010", "1"))
        Next
        WriteFile(sCard & "161216.txt", Line("1612160830", "020", "2"))
        Query("CREATE TRIGGER REFUSE BEFORE INSERT ON ALCOHOL WHEN NEW.DAILY = '1612160830' BEGIN SELECT RAISE(ABORT, 'refused'); END")

        ' The trigger refuses only the 161216 line, yet the read returns 3 and keeps no rows from
        ' the other days either. After the trigger is dropped, all five lines are read, so the
        ' failed read marked nothing as done.
        Assert.Equal(3, SdFileSrch(sCard))
        Assert.Equal(0, Rows("00001"))

        Query("DROP TRIGGER REFUSE")
        Assert.Equal(0, SdFileSrch(sCard))
        Assert.Equal(5, Rows("00001"))
    End Sub

    <Fact>
    Public Sub ACardWithoutPersonIsNotRead()
        ' With no .info file the read returns 2, shows the no-file message and imports nothing.
        WriteFile(sCard & "161216.txt", Line("1612160830", "012", "1"))
        Assert.Equal(2, SdFileSrch(sCard))
        Assert.Equal({R.sdFileSrch_msgMes_NoFile}, Shown)
        Assert.Equal(0, Query("SELECT * FROM ALCOHOL").Rows.Count)
    End Sub

    ' The card may hold SDFILELEN files beside one more before the warning.
    <Fact>
    Public Sub DriveJudgeWarnsPastTheFileLimit()
        SqlUpdate({"ITEM", "VAL"}, "MASTER", {"SDFILELEN", "2"})
        For Each sName In {"a", "b", "c"}
            File.WriteAllText(sCard & sName, "")
        Next
        ' With SDFILELEN 2, three files give 0 and a fourth gives 5.
        Assert.Equal(0, DriveJudge(sCard))
        File.WriteAllText(sCard & "d", "")
        Assert.Equal(5, DriveJudge(sCard))
    End Sub

    <Fact>
    Public Sub RefReadsAFolderForTheChosenPerson()
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00002", "Hanako", "1"})
        WriteFile(sCard & "161218.txt", Line("1612180830", "040", "1"))
        Dim f As New frmRef
        f.Show()
        ' The clicks step through frmRef's checks in order. The last folder has its separator
        ' trimmed, and the read still files Hanako's day under 00002.
        f.btnOK.PerformClick()
        f.txtFolder.Text = sCard & "missing"
        f.btnOK.PerformClick()
        f.txtFolder.Text = sCard.TrimEnd(Path.DirectorySeparatorChar)
        f.btnOK.PerformClick()
        f.lstParson.SelectedIndex = 0
        f.btnOK.PerformClick()
        f.Close()

        Assert.Equal({R.frmRef_msgMes_Folder_Select, R.frmRef_msgMes_Folder_NotExist, R.frmRef_msgMes_SelectName, R.sdFileSrch_msgMes_Done}, Shown)
        Assert.Equal(1, Rows("00002"))
        Assert.True(File.Exists(Path.Combine(ResultDir, "00002", "161218.txt")))
    End Sub
End Class
