Imports R = AlcoholTester.My.Resources.Resources

Public Class BrowseTests
    Private ReadOnly f As frmBrowse

    ''' <summary>
    ''' Five readings: three for Taro on 16–17 December 2016, one of them with result 888, and two
    ''' for Hanako on 17–18 December. The menu's NG limit is set to 0.15 before frmBrowse opens, and
    ''' the expected verdicts count 0.15 itself as NG.
    ''' </summary>
    Public Sub New()
        Reset()
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00001", "Taro", "1"})
        SqlUpdate({"IDCODE", "NAME", "NUMCODE"}, "PARSON", {"00002", "Hanako", "1"})
        ResultSave({"1612160830", "S1", "012", "1"}, "00001")
        ResultSave({"1612160930", "S1", "888", "2"}, "00001")
        ResultSave({"1612170830", "S1", "030", "3"}, "00001")
        ResultSave({"1612170900", "S2", "015", "1"}, "00002")
        ResultSave({"1612180830", "S2", "040", "2"}, "00002")
        AlcoholTester.My.MyProject.Forms.frmMenu.lblNg.Text = "0.15"
        f = New frmBrowse
        f.Show()
    End Sub

    ''' <summary>
    ''' Joins the first six cells of each row with spaces. The expected strings read as a running
    ''' number, ID, name, date and time, reading and verdict, e.g. "00004 00001 Taro 2016/12/16
    ''' 08:30 0.12 OK".
    ''' </summary>
    Private Function Grid(dgv As DataGridView) As String()
        Return Enumerable.Range(0, dgv.RowCount).Select(Function(r) String.Join(" ", Enumerable.Range(0, 6).Select(Function(c) dgv.Item(c, r).Value))).ToArray()
    End Function

    <Fact>
    Public Sub ByDateShowsTheRangeNewestFirstWithOrWithoutErrors()
        ' The 16–17 range leaves out Hanako's 18 December reading, giving four rows, newest first.
        ' A stored 012 shows as 0.12, and the 888 reading shows Err in both the value and the
        ' verdict.
        f.dtpDayStart.Value = #12/16/2016#
        f.dtpDayEnd.Value = #12/17/2016#
        f.btnDaySrch.PerformClick()
        Assert.Equal({"00001 00002 Hanako 2016/12/17 09:00 0.15 NG", "00002 00001 Taro 2016/12/17 08:30 0.30 NG", "00003 00001 Taro 2016/12/16 09:30 Err Err", "00004 00001 Taro 2016/12/16 08:30 0.12 OK"}, Grid(f.dgvDaily))
        Assert.Equal(Drawing.Color.Red, f.dgvDaily.Rows(0).DefaultCellStyle.ForeColor)

        ' With chkErExtra1 cleared the 888 row is dropped, leaving three rows.
        f.chkErExtra1.Checked = False
        f.btnDaySrch.PerformClick()
        Assert.Equal(3, f.dgvDaily.RowCount)
    End Sub

    <Fact>
    Public Sub ByDateRefusesAnEndBeforeTheStart()
        f.dtpDayStart.Value = #12/17/2016#
        f.dtpDayEnd.Value = #12/16/2016#
        f.btnDaySrch.PerformClick()
        Assert.Equal({R.frmBrowse_msgMes_Date}, Shown)
        Assert.Equal(0, f.dgvDaily.RowCount)
    End Sub

    <Fact>
    Public Sub ByPersonShowsThePersonTypedOrAsksForOne()
        ' Tab index 1 is the by-person page; with no person chosen, the search only shows a
        ' message.
        f.tab.SelectedIndex = 1
        f.cmbPsn.SelectedIndex = -1
        f.btnPsnSrch.PerformClick()
        Assert.Equal({R.frmBrowse_msgMes_Sel}, Shown)

        ' A typed ID is enough without a combo choice; with chkAll2 checked, both of Hanako's
        ' readings are expected, newest first.
        f.txtID.Text = "00002"
        f.chkAll2.Checked = True
        f.btnPsnSrch.PerformClick()
        Assert.Equal({"00001 00002 Hanako 2016/12/18 08:30 0.40 NG", "00002 00002 Hanako 2016/12/17 09:00 0.15 NG"}, Grid(f.dgvPerson))
    End Sub

    <Fact>
    Public Sub NgShowsReadingsAtOrOverTheLimitWithoutErrors()
        f.tab.SelectedIndex = 2
        f.chkAll3.Checked = True
        ' 0.15 is NG because it equals the limit, while 0.12 is not; the 888 reading is left out
        ' even though 888 is over the limit.
        f.btnNgSrch.PerformClick()
        Assert.Equal({"00001 00002 Hanako 2016/12/18 08:30 0.40 NG", "00002 00002 Hanako 2016/12/17 09:00 0.15 NG", "00003 00001 Taro 2016/12/17 08:30 0.30 NG"}, Grid(f.dgvNG))
    End Sub

    <Fact>
    Public Sub AFailedSearchSaysSoAndLeavesNoOldRows()
        f.chkAll1.Checked = True
        f.btnDaySrch.PerformClick()
        Assert.Equal(5, f.dgvDaily.RowCount)

        ' Renaming ALCOHOL makes the next query fail. The grid must then be empty rather than keep
        ' the five old rows, and exactly one message is shown.
        Query("ALTER TABLE ALCOHOL RENAME TO GONE")
        f.btnDaySrch.PerformClick()
        Assert.Equal(1, Shown.Count)
        Assert.Equal(0, f.dgvDaily.RowCount)
    End Sub

    <Fact>
    Public Sub SelectOverBothTablesKeepsTheJoinAndTheCriterion()
        ' With PARSON and ALCOHOL both named, the 00002 criterion must still apply through the
        ' join, giving only Hanako's results 15 and 40.
        Dim dt = SqlSelect({"PARSON.IDCODE", "RESULT"}, {"PARSON", "ALCOHOL"}, {"00002"})
        Assert.Equal({15L, 40L}, dt.Rows.Cast(Of DataRow).Select(Function(r) CLng(r("RESULT"))).OrderBy(Function(v) v))
    End Sub

    <Fact>
    Public Sub PagesStepThroughMoreThan200Rows()
        SetTrn(GetConn())
        ' Adds 445 readings inside one transaction, for 450 in all. At 200 per page that makes
        ' pages of 200, 200 and 50 rows, so the third page runs from 00401 to 00450.
        For i = 1 To 445
            ResultSave({(1701010000 + i).ToString(), "S1", "010", "1"}, "00001")
        Next
        SetTrnCommit()
        f.chkAll1.Checked = True
        f.btnDaySrch.PerformClick()
        Assert.Equal(200, f.dgvDaily.RowCount)
        Assert.False(f.btnBef.Enabled)

        f.BtnAft.PerformClick()
        Assert.Equal("00201", f.dgvDaily.Item(0, 0).Value)
        f.BtnAft.PerformClick()
        Assert.Equal({"00401", "00450"}, {f.dgvDaily.Item(0, 0).Value, f.dgvDaily.Item(0, 49).Value})
        Assert.Equal(50, f.dgvDaily.RowCount)
        Assert.False(f.BtnAft.Enabled)

        f.btnBef.PerformClick()
        Assert.Equal("00201", f.dgvDaily.Item(0, 0).Value)
        Assert.True(f.BtnAft.Enabled)
    End Sub
End Class
