' Shows rows of the ALCOHOL table joined to PARSON on IDCODE in three tabbed grids: by date range,
' by one person, and by results at or above the threshold in lblNg. It can also print or export
' the grid that is shown. Each search button runs usgSQLExe, which checks the tab's date range,
' builds a parameterised OleDb query, keeps the full result in dtDb at the tab's index and calls
' DbShow. DbShow copies one page of at most DGV_ROWS rows into that tab's grid. The shared paging
' buttons call DbShow again, and iDispNum keeps each tab's page end for tab_SelectedIndexChanged.
' Printing and CSV export read the visible grid, so they cover only the page on screen.
Imports System.Data.OleDb

Public Class frmBrowse

    ''取り扱うエラーメッセージを特定するＩＤ
    Public Enum enumMessageID
        ''' <summary>
        ''' Each group starts at its own hundred. The ...000 IDs fall into empty cases in
        ''' getMessageStr and give an empty message; the ...001 IDs and MSG999 build text from the
        ''' caller's strings.
        ''' </summary>
        INF000 = 0
        INF001

        QUE000 = 100
        QUE001

        WAR000 = 200
        WAR001

        ERR000 = 900
        ERR001

        MSG999 = 999

    End Enum

    ''メッセージの種別
    Public Enum enumMessageKind
        ''' <summary>
        ''' Each kind selects the buttons and icon in showMessage. WAR_ari shows Abort, Retry and
        ''' Ignore, so its result is one of those three rather than OK.
        ''' </summary>
        INF     ''// information
        QUE     ''// question       普通の質問 ："はい／いいえ" OR "Yes／No" 
        QUE_ync ''// question       重要な質問 ："はい／いいえ／キャンセル" OR "Yes／No／Cancel"
        WAR     ''// warning        注意喚起 　：黄背景感嘆符"！"　メッセージOKでキャンセル動作が入る
        WAR_ari ''// warning        重要な注意 ：黄背景感嘆符　"！"　メッセージOKでキャンセル動作が入る将来使う用
        ERR     ''// error         停止エラー ：赤背景停止符"×"   メッセージOKでデフォルト動作が入る
    End Enum


    ''//ボタンモード
    Private Enum BTN_MODE
        ''' <summary>
        ''' Passed to DbShow as an Integer. AFT shows the next page, BEF the previous one, and
        ''' SEARCH the first page after a new query.
        ''' </summary>
        AFT     ''//Afterボタン
        BEF     ''//BeforeＩＤ
        SEARCH  ''//検索時

    End Enum

    ''//検索モード
    Private Enum DB_SRCH
        ''' <summary>
        ''' The values 0 to 2 double as tab indexes. tab.SelectedIndex is compared with them and
        ''' used to index dtDb and iDispNum, so the tab order must stay Day, Person, NG.
        ''' </summary>
        DAY     ''//日時から
        PARSON  ''//個人から
        NG      ''//NGが出た時から
    End Enum

    Private Enum DGV_COL
        ''' <summary>
        ''' Column indexes in the order the Init methods add the columns. DbShow fills cells by
        ''' these indexes, and PrintPage and btnFile1 walk the columns in the same order.
        ''' </summary>
        No = 0
        UserID
        UserName
        Daily
        Result
        Decision
    End Enum


    ''' <summary>
    ''' All three Init methods reuse these fields and replace them with new column objects. Because
    ''' InitdgvNG runs last, they end up referring to dgvNG's columns.
    ''' </summary>
    Private clmTxtBoxNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Private clmTxtBoxUserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Private clmTxtBoxUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private clmTxtBoxDaily As System.Windows.Forms.DataGridViewTextBoxColumn
    Private clmTxtBoxResult As System.Windows.Forms.DataGridViewTextBoxColumn
    Private clmTxtBoxDecision As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Set in Load from modDb; ufgSQL creates every command on this connection.
    ''' </summary>
    Private oleCn As OleDbConnection
    ''' <summary>
    ''' Three slots, one per tab. InitForm creates them empty, each search replaces its own slot,
    ''' and DbShow pages through the whole table while the grid holds one page of it.
    ''' </summary>
    Private dtDb(2) As DataTable
    ''' <summary>
    ''' Per tab, the end of the displayed page. A new search sets it to 0, and DbShow sets it to
    ''' iEnd only when the result is larger than one page.
    ''' </summary>
    Private iDispNum(2) As Integer
    ''' <summary>
    ''' Print state shared across PrintPage calls: miCnt is the next grid row to print and miTab is
    ''' the tab being printed. usgPrn resets both before printing starts.
    ''' </summary>
    Private miCnt As Integer
    Private miTab As Integer
    ''' <summary>
    ''' PrintPage ends a page after a row whose index is a nonzero multiple of this value.
    ''' </summary>
    Private Const PRNROWS As Integer = 39
    ''' <summary>
    ''' Rows per grid page. DbShow pages only when a result has more rows than this.
    ''' </summary>
    Private Const DGV_ROWS As Integer = 200
    ''' <summary>
    ''' RESULT value that marks an error row. Searches can leave these rows out, and DbShow shows
    ''' them as Err instead of a number.
    ''' </summary>
    Private Const ERR_RESULT As Integer = 888

    Public Sub New()

        ' この呼び出しは、 Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' A major version of 1 or 3 hides the CSV export button; any other major version shows it.
        If My.Application.Info.Version.Major = 1 Or My.Application.Info.Version.Major = 3 Then
            btnFile1.Visible = False
        Else
            btnFile1.Visible = True
        End If

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub frmBrowse_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim iCnt As Integer

        oleCn = Nothing

        ' Disposes each table in turn, so every slot must hold a table. InitForm fills all three
        ' in Load, and the error path in usgSQLExe puts a new table in its slot.
        For iCnt = 0 To UBound(dtDb) Step 1
            dtDb(iCnt).Dispose()
            dtDb(iCnt) = Nothing
        Next

    End Sub

    Private Sub frmBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The threshold text is copied from the menu form. DbShow, the NG query and the print
        ' header all read it from lblNg.
        lblNg.Text = frmMenu.lblNg.Text

        ' The connection has to be set before InitForm, because usgCmbPsn queries PARSON through
        ' ufgSQL.
        oleCn = modDb.GetConn()
        InitForm()

        ' There are no results yet, so both paging buttons start disabled.
        BtnAft.Enabled = False
        btnBef.Enabled = False
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        dgvNG.Refresh()
        dgvDaily.Refresh()
        dgvPerson.Refresh()

        Me.Close()
    End Sub

    Private Sub btnNgSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNgSrch.Click
        ' Shows this tab's busy label and disables the other buttons while the query runs.
        ' Me.Refresh paints them before the blocking call.
        lblsiba3.Visible = True
        BtnEnabled(False)
        Me.Refresh()
        ' usgSQLExe reports query failures itself, so control always comes back here to re-enable
        ' the buttons.
        usgSQLExe()
        BtnEnabled(True)
        lblsiba3.Visible = False
    End Sub

    Private Sub btnDaySrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaySrch.Click
        lblsiba1.Visible = True
        BtnEnabled(False)
        Me.Refresh()

        ' usgSQLExe picks the search from tab.SelectedIndex, regardless of which of the three
        ' search buttons was clicked.
        usgSQLExe()
        BtnEnabled(True)
        lblsiba1.Visible = False

    End Sub

    Private Sub btnPsnSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPsnSrch.Click
        lblsiba2.Visible = True
        BtnEnabled(False)
        Me.Refresh()

        usgSQLExe()
        BtnEnabled(True)
        lblsiba2.Visible = False
    End Sub
    ''' <summary>
    ''' The paging buttons and btnFile1 are left alone here; DbShow and tab_SelectedIndexChanged set
    ''' the paging buttons.
    ''' </summary>
    Private Sub BtnEnabled(ByVal bSet As Boolean)
        btnNgSrch.Enabled = bSet
        btnDaySrch.Enabled = bSet
        btnPsnSrch.Enabled = bSet
        btnPrn1.Enabled = bSet
        btnEnd.Enabled = bSet

    End Sub

    Private Sub dtpDayStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDayStart.ValueChanged
        ' Builds the lower DAILY bound as the picked day in yyMMdd followed by 0000. The query
        ' passes it as a string parameter in place of the picker value.
        txtSyoriDate1.Text = dtpDayStart.Value.ToString("yyMMdd") + "0000"
    End Sub

    Private Sub dtpDayEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDayEnd.ValueChanged
        ' Appending 9999 puts the upper bound above any four-digit time suffix of that day, so
        ' BETWEEN includes the whole end day.
        txtSyoriDate2.Text = dtpDayEnd.Value.ToString("yyMMdd") + "9999"
    End Sub

    Private Sub dtpManStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpManStart.ValueChanged
        ' Same start bound for the person tab's range.
        txtSyoriDateMan1.Text = dtpManStart.Value.ToString("yyMMdd") + "0000"
    End Sub

    Private Sub dtpManEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpManEnd.ValueChanged
        txtSyoriDateMan2.Text = dtpManEnd.Value.ToString("yyMMdd") + "9999"
    End Sub

    Private Sub dtpNgStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpNgStart.ValueChanged
        ' Same start bound for the NG tab's range.
        txtSyoriDateNG1.Text = dtpNgStart.Value.ToString("yyMMdd") + "0000"
    End Sub

    Private Sub dtpNgEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpNgEnd.ValueChanged
        txtSyoriDateNG2.Text = dtpNgEnd.Value.ToString("yyMMdd") + "9999"
    End Sub

    Private Sub btnPrn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrn1.Click
        ' Prints the grid of the selected tab; usgPrn stores the index in miTab for PrintPage.
        usgPrn(tab.SelectedIndex)
    End Sub

    Private Sub BtnAft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAft.Click
        ' Next page. DbShow works out where it starts from the No column of the grid's last row.
        DbShow(BTN_MODE.AFT)
    End Sub

    Private Sub btnBef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBef.Click
        ' Previous page. DbShow works out where it ends from the No column of the grid's first
        ' row.
        DbShow(BTN_MODE.BEF)
    End Sub

    ''' <summary>
    ''' Rebuilds dgvDaily as six unbound columns. Detaching DataSource and setting ColumnCount to 0
    ''' first lets this run on a grid that already has columns.
    ''' </summary>
    Private Sub InitDgvDaily()

        ''//初期設定
        dgvDaily.DataSource = Nothing
        dgvDaily.ColumnCount = 0

        ' Each grid needs its own column objects, because a column can belong to only one
        ' DataGridView.
        clmTxtBoxNo = New DataGridViewTextBoxColumn
        clmTxtBoxUserID = New DataGridViewTextBoxColumn
        clmTxtBoxUserName = New DataGridViewTextBoxColumn
        clmTxtBoxDaily = New DataGridViewTextBoxColumn
        clmTxtBoxResult = New DataGridViewTextBoxColumn
        clmTxtBoxDecision = New DataGridViewTextBoxColumn

        dgvDaily.Columns.Add(clmTxtBoxNo)
        dgvDaily.Columns.Add(clmTxtBoxUserID)
        dgvDaily.Columns.Add(clmTxtBoxUserName)
        dgvDaily.Columns.Add(clmTxtBoxDaily)
        dgvDaily.Columns.Add(clmTxtBoxResult)
        dgvDaily.Columns.Add(clmTxtBoxDecision)

        dgvDaily.Columns(DGV_COL.No).HeaderText = My.Resources.frmBrowse_dgvHeader1
        dgvDaily.Columns(DGV_COL.UserID).HeaderText = My.Resources.frmBrowse_dgvHeader2
        dgvDaily.Columns(DGV_COL.UserName).HeaderText = My.Resources.frmBrowse_dgvHeader3
        dgvDaily.Columns(DGV_COL.Daily).HeaderText = My.Resources.frmBrowse_dgvHeader4
        dgvDaily.Columns(DGV_COL.Result).HeaderText = My.Resources.frmBrowse_dgvHeader5
        dgvDaily.Columns(DGV_COL.Decision).HeaderText = My.Resources.frmBrowse_dgvHeader6

        ' These widths also set the printed layout, since PrintPage moves x along by each column's
        ' width.
        dgvDaily.Columns(DGV_COL.No).Width = 50
        dgvDaily.Columns(DGV_COL.UserID).Width = 100
        dgvDaily.Columns(DGV_COL.UserName).Width = 150
        dgvDaily.Columns(DGV_COL.Daily).Width = 200
        dgvDaily.Columns(DGV_COL.Result).Width = 100
        dgvDaily.Columns(DGV_COL.Decision).Width = 100

        dgvDaily.RowTemplate.Height = 25
        ' Starts the grid empty. DbShow later sets RowCount and writes cells by index.
        dgvDaily.RowCount = 0

        Dim dstyle As DataGridViewCellStyle = New DataGridViewCellStyle

        dstyle.BackColor = Color.Beige
        '文字折り返し　しない
        dstyle.WrapMode = DataGridViewTriState.[False]
        dstyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
        dgvDaily.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The beige, non-wrapping style applies only to the column headers; data cells get only
        ' centred alignment.
        dgvDaily.ColumnHeadersDefaultCellStyle = dstyle


    End Sub

    ''' <summary>
    ''' Same layout as InitDgvDaily, for dgvPerson. All three grids must keep the same column order,
    ''' because DbShow fills whichever one matches the tab using the DGV_COL indexes.
    ''' </summary>
    Private Sub InitdgvPerson()

        ''//初期設定
        dgvPerson.DataSource = Nothing
        dgvPerson.ColumnCount = 0

        clmTxtBoxNo = New DataGridViewTextBoxColumn
        clmTxtBoxUserID = New DataGridViewTextBoxColumn
        clmTxtBoxUserName = New DataGridViewTextBoxColumn
        clmTxtBoxDaily = New DataGridViewTextBoxColumn
        clmTxtBoxResult = New DataGridViewTextBoxColumn
        clmTxtBoxDecision = New DataGridViewTextBoxColumn

        dgvPerson.Columns.Add(clmTxtBoxNo)
        dgvPerson.Columns.Add(clmTxtBoxUserID)
        dgvPerson.Columns.Add(clmTxtBoxUserName)
        dgvPerson.Columns.Add(clmTxtBoxDaily)
        dgvPerson.Columns.Add(clmTxtBoxResult)
        dgvPerson.Columns.Add(clmTxtBoxDecision)

        dgvPerson.Columns(DGV_COL.No).HeaderText = My.Resources.frmBrowse_dgvHeader1
        dgvPerson.Columns(DGV_COL.UserID).HeaderText = My.Resources.frmBrowse_dgvHeader2
        dgvPerson.Columns(DGV_COL.UserName).HeaderText = My.Resources.frmBrowse_dgvHeader3
        dgvPerson.Columns(DGV_COL.Daily).HeaderText = My.Resources.frmBrowse_dgvHeader4
        dgvPerson.Columns(DGV_COL.Result).HeaderText = My.Resources.frmBrowse_dgvHeader5
        dgvPerson.Columns(DGV_COL.Decision).HeaderText = My.Resources.frmBrowse_dgvHeader6

        dgvPerson.Columns(DGV_COL.No).Width = 50
        dgvPerson.Columns(DGV_COL.UserID).Width = 100
        dgvPerson.Columns(DGV_COL.UserName).Width = 150
        dgvPerson.Columns(DGV_COL.Daily).Width = 200
        dgvPerson.Columns(DGV_COL.Result).Width = 100
        dgvPerson.Columns(DGV_COL.Decision).Width = 100

        dgvPerson.RowTemplate.Height = 25
        dgvPerson.RowCount = 0

        Dim dstyle As DataGridViewCellStyle = New DataGridViewCellStyle

        dstyle.BackColor = Color.Beige
        '文字折り返し　しない
        dstyle.WrapMode = DataGridViewTriState.[False]
        dstyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
        dgvPerson.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvPerson.ColumnHeadersDefaultCellStyle = dstyle

    End Sub

    ''' <summary>
    ''' Same layout for dgvNG.
    ''' </summary>
    Private Sub InitdgvNG()
        ''//初期設定
        dgvNG.DataSource = Nothing
        dgvNG.ColumnCount = 0

        clmTxtBoxNo = New DataGridViewTextBoxColumn
        clmTxtBoxUserID = New DataGridViewTextBoxColumn
        clmTxtBoxUserName = New DataGridViewTextBoxColumn
        clmTxtBoxDaily = New DataGridViewTextBoxColumn
        clmTxtBoxResult = New DataGridViewTextBoxColumn
        clmTxtBoxDecision = New DataGridViewTextBoxColumn

        dgvNG.Columns.Add(clmTxtBoxNo)
        dgvNG.Columns.Add(clmTxtBoxUserID)
        dgvNG.Columns.Add(clmTxtBoxUserName)
        dgvNG.Columns.Add(clmTxtBoxDaily)
        dgvNG.Columns.Add(clmTxtBoxResult)
        dgvNG.Columns.Add(clmTxtBoxDecision)

        dgvNG.Columns(DGV_COL.No).HeaderText = My.Resources.frmBrowse_dgvHeader1
        dgvNG.Columns(DGV_COL.UserID).HeaderText = My.Resources.frmBrowse_dgvHeader2
        dgvNG.Columns(DGV_COL.UserName).HeaderText = My.Resources.frmBrowse_dgvHeader3
        dgvNG.Columns(DGV_COL.Daily).HeaderText = My.Resources.frmBrowse_dgvHeader4
        dgvNG.Columns(DGV_COL.Result).HeaderText = My.Resources.frmBrowse_dgvHeader5
        dgvNG.Columns(DGV_COL.Decision).HeaderText = My.Resources.frmBrowse_dgvHeader6

        dgvNG.Columns(DGV_COL.No).Width = 50
        dgvNG.Columns(DGV_COL.UserID).Width = 100
        dgvNG.Columns(DGV_COL.UserName).Width = 150
        dgvNG.Columns(DGV_COL.Daily).Width = 200
        dgvNG.Columns(DGV_COL.Result).Width = 100
        dgvNG.Columns(DGV_COL.Decision).Width = 100

        dgvNG.RowTemplate.Height = 25
        dgvNG.RowCount = 0

        Dim dstyle As DataGridViewCellStyle = New DataGridViewCellStyle

        dstyle.BackColor = Color.Beige
        '文字折り返し　しない
        dstyle.WrapMode = DataGridViewTriState.[False]
        dstyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)
        dgvNG.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvNG.ColumnHeadersDefaultCellStyle = dstyle

    End Sub

    ''' <summary>
    ''' Called once from Load. It builds the three grids, creates an empty table per tab and sets
    ''' every picker to today; the pickers' ValueChanged handlers fill the text-box bounds. Finally
    ''' it loads the person list.
    ''' </summary>
    Private Sub InitForm()
        Dim iCnt As Integer

        InitDgvDaily()
        InitdgvPerson()
        InitdgvNG()

        'テーブル作成
        For iCnt = 0 To UBound(dtDb) Step 1
            dtDb(iCnt) = New DataTable
        Next

        dtpDayStart.Value = Now
        dtpDayEnd.Value = Now
        dtpManStart.Value = Now
        dtpManEnd.Value = Now
        dtpNgStart.Value = Now
        dtpNgEnd.Value = Now

        usgCmbPsn()
    End Sub

    ''' <summary>
    ''' Fills cmbPsn with PARSON rows that have a NAME, ordered by IDCODE. ValueMember TEXTID is the
    ''' IDCODE that the person search passes as its parameter and that txtID selects by. If the
    ''' query fails, the exception is swallowed and cmbPsn keeps its previous contents.
    ''' </summary>
    Private Sub usgCmbPsn()
        Dim dt As DataTable = Nothing

        Dim strSQL As String = ""
        ''//人員コンボボックス作る

        Try

            strSQL = ""
            strSQL = strSQL & " SELECT "
            strSQL = strSQL & vbTab & "IDCODE AS TEXTID, "
            strSQL = strSQL & vbTab & "NAME AS VALUENAME "
            strSQL = strSQL & " FROM "
            strSQL = strSQL & vbTab & "PARSON "
            strSQL = strSQL & " WHERE "
            strSQL = strSQL & " NAME IS NOT NULL "
            strSQL = strSQL & " ORDER BY "
            strSQL = strSQL & vbTab & "IDCODE "
            dt = ufgSQL(strSQL, "PARSON")

            Dim sel As DataTable = New DataTable

            With Me.cmbPsn
                ' DataSource must be detached before Items.Clear, because the Items of a bound
                ' ComboBox cannot be changed.
                .DataSource = Nothing
                .Items.Clear()

                'データセットをコピー
                sel = dt.Copy

                .DataSource = sel

                'データソースを指定する
                .ValueMember = "TEXTID"
                .DisplayMember = "VALUENAME"

            End With

        Catch ex As Exception

        Finally
            dt = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs the search for the selected tab in two phases. It first rejects a start day later than
    ''' the end day, unless that tab's "all" box is checked. It then builds the query, stores the
    ''' rows in dtDb and shows the first page.
    ''' </summary>
    Private Sub usgSQLExe()

        Dim d_EndDateTime As Date
        Dim d_StartDateTime As Date
        Dim dtTmp As DataTable = Nothing
        Dim tmpDiff As Integer
        Dim iTabNum As Integer
        Dim strSQL As String = ""
        Dim iErNum As Integer = 0
        Dim lstParam As New List(Of Object)

        iTabNum = tab.SelectedIndex

        Select Case iTabNum
            Case DB_SRCH.DAY
                If chkAll1.Checked = False Then
                    ' Only the day is compared, because both values are rebuilt at midnight.
                    ' DateDiff in days is negative exactly when the start day is after the end
                    ' day; the same day gives 0 and passes.
                    d_StartDateTime = CDate(dtpDayStart.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    d_EndDateTime = CDate(dtpDayEnd.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    tmpDiff = DateDiff(DateInterval.Day, d_StartDateTime, d_EndDateTime)

                    ' On a reversed range the grid is emptied and paging is turned off. dtDb is
                    ' left as it was.
                    If tmpDiff < 0 Then
                        dgvDaily.RowCount = 0
                        btnBef.Enabled = False
                        BtnAft.Enabled = False
                        showMessage(enumMessageKind.ERR, enumMessageID.ERR001)
                        Exit Sub
                    End If
                End If
            Case DB_SRCH.PARSON
                ' An empty combo text stops the search with a message and returns focus to the
                ' combo.
                If cmbPsn.Text = "" Then
                    MessageBox.Show(My.Resources.frmBrowse_msgMes_Sel, My.Resources.frmBrowse_msgTitle_Sel, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    cmbPsn.Select()
                    Exit Sub
                End If

                If chkAll2.Checked = False Then
                    d_StartDateTime = CDate(dtpManStart.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    d_EndDateTime = CDate(dtpManEnd.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    tmpDiff = DateDiff(DateInterval.Day, d_StartDateTime, d_EndDateTime)

                    If tmpDiff < 0 Then
                        dgvPerson.RowCount = 0
                        btnBef.Enabled = False
                        BtnAft.Enabled = False
                        showMessage(enumMessageKind.ERR, enumMessageID.ERR001)
                        Exit Sub
                    End If
                End If

            Case DB_SRCH.NG   'ＮＧより上のもの

                If chkAll3.Checked = False Then

                    d_StartDateTime = CDate(dtpNgStart.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    d_EndDateTime = CDate(dtpNgEnd.Value.ToString("yyyy/MM/dd") & " 00:00:00")
                    tmpDiff = DateDiff(DateInterval.Day, d_StartDateTime, d_EndDateTime)

                    If tmpDiff < 0 Then
                        dgvNG.RowCount = 0
                        btnBef.Enabled = False
                        BtnAft.Enabled = False
                        showMessage(enumMessageKind.ERR, enumMessageID.ERR001)
                        Exit Sub
                    End If
                End If
        End Select

        ' Processes pending window messages, such as the busy label's repaint, before the query
        ' blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        Try

            '① データベースからデータを読み取り　テーブルへ保存


            strSQL = ""
            ' The WHERE clause joins ALCOHOL and PARSON on IDCODE. Each filter below is added with
            ' AND, and each ? gets its value from lstParam in the same order.
            strSQL = strSQL & " SELECT "
            strSQL = strSQL & vbTab & "* "
            strSQL = strSQL & " FROM "
            strSQL = strSQL & vbTab & "ALCOHOL,PARSON "
            strSQL = strSQL & " WHERE "
            strSQL = strSQL & " ALCOHOL.IDCODE = PARSON.IDCODE "

            '検索場所の分類
            Select Case iTabNum
                Case DB_SRCH.DAY
                    If chkAll1.Checked = False Then
                        strSQL = strSQL & " AND "
                        ' The DAILY bounds come from the text boxes filled by the picker handlers,
                        ' not from the pickers themselves.
                        strSQL = strSQL & " DAILY BETWEEN ?  AND ?"
                        lstParam.Add(txtSyoriDate1.Text)
                        lstParam.Add(txtSyoriDate2.Text)
                    End If

                    ' Unless chkErExtra1 is checked, rows whose RESULT equals ERR_RESULT are left
                    ' out. The marker is written into the SQL as a quoted literal, '888'.
                    If chkErExtra1.Checked = False Then
                        strSQL = strSQL & " AND (not (RESULT = '" & ERR_RESULT & "'))"
                    End If
                Case DB_SRCH.PARSON
                    strSQL = strSQL & " AND "
                    strSQL = strSQL & " ALCOHOL.IDCODE = ?"
                    ' Convert.ToString turns a Nothing SelectedValue into an empty string, so the
                    ' query matches no rows instead of the call failing.
                    lstParam.Add(Convert.ToString(cmbPsn.SelectedValue))
                    '個人指定の検索

                    If chkAll2.Checked = False Then
                        strSQL = strSQL & " AND "
                        strSQL = strSQL & " DAILY BETWEEN ?  AND ?"
                        lstParam.Add(txtSyoriDateMan1.Text)
                        lstParam.Add(txtSyoriDateMan2.Text)
                    End If

                    If chkErExtra2.Checked = False Then
                        strSQL = strSQL & " AND (not (RESULT = '" & ERR_RESULT & "'))"
                    End If

                Case DB_SRCH.NG
                    'ＮＧより上の検索
                    strSQL = strSQL & " AND "
                    ' NG tab: rows at or above the threshold, always excluding error rows, with an
                    ' optional date range.
                    strSQL = strSQL & " RESULT >= ?"
                    ' The threshold parameter is lblNg's first character followed by its last two;
                    ' a label such as 0.15 gives 015, which is compared with RESULT.
                    lstParam.Add(Strings.Left(Me.lblNg.Text, 1) & Strings.Right(Me.lblNg.Text, 2))
                    strSQL = strSQL & " AND "
                    ' toDbStr quotes the marker, so 888 becomes '888', the same literal the other
                    ' tabs write inline.
                    strSQL = strSQL & " NOT RESULT = " & toDbStr(ERR_RESULT)


                    If chkAll3.Checked = False Then
                        strSQL = strSQL & " AND "
                        strSQL = strSQL & " DAILY BETWEEN ?  AND ?"
                        lstParam.Add(txtSyoriDateNG1.Text)
                        lstParam.Add(txtSyoriDateNG2.Text)
                    End If

            End Select


            strSQL = strSQL & " ORDER BY "
            ' Newest DAILY first, then person ID, then RESNUM descending. The row numbers DbShow
            ' shows refer to this order.
            strSQL = strSQL & vbTab & "DAILY DESC,PARSON.IDCODE ASC,RESNUM DESC "


            '検索結果をテーブルに保存
            dtDb(iTabNum) = ufgSQL(strSQL, "ALCOHOL PARSON", lstParam.ToArray())
            ' For results that fit one page, DbShow does not touch iDispNum, so it stays 0 from
            ' this reset.
            iDispNum(iTabNum) = 0

            '②　データグリッドビューへ表示
            DbShow(BTN_MODE.SEARCH)

        Catch ex As ArgumentOutOfRangeException When 0 = dtDb(iTabNum).Rows.Count
            ' A search that finds nothing ends here where scrolling the empty grid throws; the grid
            ' is already cleared.
        Catch ex As Exception
            ' A failed query or fill says why, and leaves no earlier result on this tab.
            dtDb(iTabNum) = New DataTable
            iDispNum(iTabNum) = 0
            ' Finds the grid as the first DataGridView placed directly on the selected tab page.
            tab.SelectedTab.Controls.OfType(Of DataGridView)().First().RowCount = 0
            btnBef.Enabled = False
            BtnAft.Enabled = False
            ' MSG999 shows ex.Message, passed as strBfMsg, with nothing appended.
            showMessage(enumMessageKind.ERR, enumMessageID.MSG999, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Copies one page of the selected tab's dtDb into its grid and sets the paging buttons. A
    ''' table of DGV_ROWS rows or fewer is shown whole with both buttons off. AFT and BEF find their
    ''' page from the No values already in the grid, so they depend on the previous display having
    ''' filled it.
    ''' </summary>
    Private Sub DbShow(ByVal iMode As Integer)

        Dim dgvTmp As DataGridView = Nothing
        Dim dtTmp As DataTable = Nothing
        Dim iCnt As Integer
        Dim iDbRow As Integer
        Dim iStart As Integer
        Dim iEnd As Integer
        Dim iTabNum As Integer
        Dim dNgResult As Double
        Dim dResult As Double

        iTabNum = tab.SelectedIndex

        dtTmp = dtDb(iTabNum)

        ''//対象オブジェクト設定
        Select Case iTabNum
            Case DB_SRCH.DAY
                dgvTmp = dgvDaily
            Case DB_SRCH.PARSON
                dgvTmp = dgvPerson
            Case DB_SRCH.NG
                dgvTmp = dgvNG
        End Select

        ''//ボタンクリアー
        BtnAft.Enabled = False
        btnBef.Enabled = False

        iStart = 0


        ' Paging applies only when the result has more than 200 rows; exactly 200 rows take the
        ' Else branch.
        If DGV_ROWS < dtTmp.Rows.Count Then

            'グリッドビュー設定
            dgvTmp.RowCount = DGV_ROWS

            Select Case iMode
                Case BTN_MODE.AFT
                    ' The last row's No is its 1-based table position, which is also the 0-based
                    ' index of the next row. After the first page it reads 00200, so the next page
                    ' starts at table row 200.
                    iStart = CInt(Val(dgvTmp.Item(DGV_COL.No, 199).Value))

                    If 0 < iStart Then
                        btnBef.Enabled = True
                    End If
                    iEnd = iStart + DGV_ROWS

                    BtnAft.Enabled = True
                    ' If the page would reach the table end, the grid is cut to the rows left.
                    ' With 450 rows and iStart 400, iEnd 600 becomes 450, RowCount becomes 50 and
                    ' Next is disabled.
                    If dtTmp.Rows.Count <= iEnd Then
                        iDispNum(iTabNum) = dtTmp.Rows.Count

                        iEnd = dtTmp.Rows.Count
                        dgvTmp.RowCount = iEnd - iStart
                        BtnAft.Enabled = False

                    End If


                Case BTN_MODE.BEF
                    ' The first row's No minus 1 is the 0-based index of the first shown row,
                    ' which is the exclusive end of the previous page. A first No of 00401 gives
                    ' iEnd 400 and iStart 200.
                    iEnd = CInt(Val(dgvTmp.Item(DGV_COL.No, 0).Value) - 1)
                    iStart = iEnd - DGV_ROWS

                    If dtTmp.Rows.Count > iEnd Then
                        BtnAft.Enabled = True
                    End If

                    btnBef.Enabled = True
                    ' Going past the start clamps to rows 0 to 199 and disables Previous; a first
                    ' No of 00201 gives iStart 0.
                    If iStart <= 0 Then
                        iStart = 0
                        iEnd = DGV_ROWS
                        btnBef.Enabled = False
                    End If

                Case BTN_MODE.SEARCH
                    ' SEARCH uses the same arithmetic with iEnd 0, which in this branch always
                    ' clamps to rows 0 to 199, with Next on and Previous off.
                    iEnd = 0
                    iStart = iEnd - DGV_ROWS

                    If dtTmp.Rows.Count > iEnd Then
                        BtnAft.Enabled = True
                    End If
                    btnBef.Enabled = True

                    If iStart <= 0 Then
                        iStart = 0
                        iEnd = DGV_ROWS
                        btnBef.Enabled = False
                    End If

            End Select
            ' The end of the page shown, which tab_SelectedIndexChanged reads for the paging buttons.
            iDispNum(iTabNum) = iEnd

        Else
            'グリッドビュー設定
            dgvTmp.RowCount = dtTmp.Rows.Count

        End If

        'データセット
        For iCnt = 0 To dgvTmp.RowCount - 1 Step 1

            ' Grid row i shows table row iStart + i. RowCount has already been limited, so iDbRow
            ' stays inside the table.
            iDbRow = iCnt + iStart

            ' No is the 1-based table row padded to five digits, so table row 0 shows 00001. The
            ' paging modes read this value back with Val.
            dgvTmp.Item(DGV_COL.No, iCnt).Value = (iDbRow + 1).ToString("00000")
            ' Reads the person table's IDCODE by its table-qualified column name in the joined
            ' result.
            dgvTmp.Item(DGV_COL.UserID, iCnt).Value = dtTmp.Rows(iDbRow).Item("PARSON.IDCODE")
            dgvTmp.Item(DGV_COL.UserName, iCnt).Value = dtTmp.Rows(iDbRow).Item("NAME")
            ' ufgDateChg formats the stored DAILY text and returns an empty string when parsing
            ' fails.
            dgvTmp.Item(DGV_COL.Daily, iCnt).Value = ufgDateChg(CType(dtTmp.Rows(iDbRow).Item("DAILY"), String))
            ' Val reads the leading number of the RESULT text, so 015 gives 15.
            dResult = Val(dtTmp.Rows(iDbRow).Item("RESULT"))

            ' Values other than the marker are divided by 100 for display, so 15 is shown as 0.15.
            If Not ERR_RESULT = dResult Then
                dResult = dResult / 100
                dgvTmp.Item(DGV_COL.Result, iCnt).Value = dResult.ToString("0.00")
            Else
                dgvTmp.Item(DGV_COL.Result, iCnt).Value = "Err"
            End If

            dgvTmp.Item(DGV_COL.Decision, iCnt).Value = ""
            ' Rows may be kept from the previous page with a red colour, so each row's colour is
            ' reset to black before the decision.
            dgvTmp.Rows(iCnt).DefaultCellStyle.ForeColor = Color.Black

            If ERR_RESULT = dResult Then
                dgvTmp.Item(DGV_COL.Decision, iCnt).Value = "Err"
            ElseIf Not "" = lblNg.Text Then

                dNgResult = Val(lblNg.Text)
                dgvTmp.Item(DGV_COL.Decision, iCnt).Value = "OK"

                If dNgResult <= dResult Then

                    dgvTmp.Item(DGV_COL.Decision, iCnt).Value = "NG"
                    dgvTmp.Rows(iCnt).DefaultCellStyle.ForeColor = Color.Red

                End If
            End If
        Next

        dgvTmp.FirstDisplayedScrollingRowIndex = 0

    End Sub


    ''' <summary>
    ''' Parses DAILY text as ten digits. Characters 1 and 2 give the year after 2000, then come
    ''' month, day, hour and minute, with seconds set to 0. The result is formatted with the
    ''' resource pattern. Short or non-numeric text, or an impossible date, throws inside Try and
    ''' returns an empty string.
    ''' </summary>
    Private Function ufgDateChg(ByVal sDate As String) As String

        Dim OutputDate As Date

        Try

            OutputDate = New Date(2000 + Integer.Parse(Strings.Left(sDate, 2)), Integer.Parse(Mid(sDate, 3, 2)), Integer.Parse(Mid(sDate, 5, 2)), Integer.Parse(Mid(sDate, 7, 2)), Integer.Parse(Mid(sDate, 9, 2)), 0)

            Return OutputDate.ToString(My.Resources.frmBrowse_DateDispForm)

        Catch ex As Exception
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Select専用の、ＤＢアクセス関数
    ''' </summary>
    ''' <param name="strSql">発行するＳＱＬ文字列</param>
    ''' <param name="sTbl">テーブル名</param>
    ''' <param name="objParams">ＳＱＬの ? に順に渡す値</param>
    Private Function ufgSQL(ByVal strSql As String, ByVal sTbl As String, ByVal ParamArray objParams() As Object) As DataTable

        '戻り値
        Dim dt As DataTable = New DataTable(sTbl)


        'ユーザー変更ＳＱＬをコマンドオブジェクトへ設定
        Dim sdCmd As OleDbCommand = oleCn.CreateCommand()
        ' The command runs on the form's shared connection.
        sdCmd.CommandText = strSql

        ' OleDb parameters are positional and their names are ignored, so objParams must follow
        ' the order of the ? marks in strSql.
        For Each objParam As Object In objParams
            sdCmd.Parameters.AddWithValue("?", objParam)
        Next

        'データアダプタへ設定
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(sdCmd)

        ' Fill opens a closed connection and closes it again afterwards, so callers don't open it.
        ' Errors from Fill reach the caller; usgSQLExe and usgCmbPsn catch them.
        da.Fill(dt)

        sdCmd.Dispose()
        da.Dispose()

        sdCmd = Nothing
        da = Nothing

        Return dt

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     SQL文字列用に文字列を整形する。</summary>
    ''' <param name="vobjObj">対象とするオブジェクト</param>
    ''' <returns>  SQL書式を満たし、Value部に挿入可能な文字列</returns>
    ''' <history>
    ''' <para>   [Updated] 2009/04/14     作成改編  </para>
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Shared Function toDbStr(ByVal vobjObj As Object) As String
        ' Nothing and DBNull leave sValue empty before quoting; any other value is converted with
        ' Convert.ToString.
        Dim sValue As String = ""
        Dim iCnt As Integer

        Try
            If Not vobjObj Is Nothing AndAlso Not Convert.IsDBNull(vobjObj) Then
                sValue = Convert.ToString(vobjObj)
            End If

            ' Walks backwards so that inserting a quote doesn't shift the characters still to be
            ' checked. Each ' is doubled and the result is wrapped in quotes, so a'b becomes
            ' 'a''b'.
            For iCnt = sValue.Length - 1 To 0 Step -1
                If sValue.Substring(iCnt, 1) = "'" Then
                    sValue = sValue.Substring(0, iCnt) & "'" & sValue.Substring(iCnt)
                End If
            Next

            sValue = "'" & sValue & "'"
            Return sValue

        Catch ex As Exception
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' Asks for confirmation, then resets the row position and tab before Print, which raises
    ''' PrintPage once per page.
    ''' </summary>
    Private Sub usgPrn(ByVal iTabNo As Integer)


        Dim re As DialogResult

        ' QUE001 uses the print prompt resource as its whole message and returns Yes or No.
        re = showMessage(enumMessageKind.QUE, enumMessageID.QUE001, My.Resources.frmBrowse_msgMes_Print)

        If re = Windows.Forms.DialogResult.Yes Then

            '変数の初期化
            miCnt = 0
            miTab = iTabNo
            '印刷開始
            Me.PrintDocument1.Print()
        End If


    End Sub

    ''' <summary>
    ''' Draws one page from the grid of tab miTab, starting at grid row miCnt. The page has a header
    ''' line with the threshold, the column headings and a rule, then rows until a page break. miCnt
    ''' keeps the next row for the following call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim g As Graphics = e.Graphics
        Dim intYPos As Integer = 0
        Dim intRow As Integer = 0
        Dim strKeyHead As String
        Dim iPos As Integer

        Dim iCol As Integer
        Dim iRow2 As Integer
        Dim strStr2 As String
        Dim iCol2 As Integer
        Dim strColHead(5) As String

        strColHead(0) = My.Resources.frmBrowse_dgvHeader1
        strColHead(1) = My.Resources.frmBrowse_dgvHeader2
        strColHead(2) = My.Resources.frmBrowse_dgvHeader3
        strColHead(3) = My.Resources.frmBrowse_dgvHeader4
        strColHead(4) = My.Resources.frmBrowse_dgvHeader5
        strColHead(5) = My.Resources.frmBrowse_dgvHeader6

        strKeyHead = Label3.Text + " " + lblNg.Text + Label4.Text

        If Not e.HasMorePages Then
            e.HasMorePages = False

            iPos = 30

            g.DrawString(strKeyHead, New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, 10)


            Select Case miTab

                Case DB_SRCH.DAY

                    ' Headings start at x 30 and move along by each grid column width. iPos ends
                    ' at the right edge used for the rules.
                    For iCol = 0 To dgvDaily.Columns.Count - 1 Step 1
                        g.DrawString(strColHead(iCol), New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, 40)
                        iPos = iPos + dgvDaily.Columns(iCol).Width

                    Next

                    intYPos = 60
                    g.DrawLine(New Pen(Brushes.Black, 1), 30, intYPos, iPos, intYPos)

                    ' Resumes at miCnt, the first row not yet printed. Only the rows on screen are
                    ' printed, not the whole dtDb result.
                    intRow = miCnt
                    intYPos = 80

                    For iRow2 = intRow To dgvDaily.Rows.Count - 1 Step 1

                        iPos = 30

                        For iCol2 = 0 To dgvDaily.Columns.Count - 1 Step 1


                            If IsNothing(dgvDaily.Item(iCol2, iRow2).Value) Then
                                strStr2 = ""
                            Else
                                strStr2 = dgvDaily.Item(iCol2, iRow2).Value.ToString
                            End If

                            g.DrawString(strStr2, New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, intYPos)

                            iPos = iPos + dgvDaily.Columns(iCol2).Width
                        Next

                        ' Each row moves down two thirds of its height, draws a thin rule, then
                        ' moves the remaining third. With 25-pixel rows and rounding to Integer, a
                        ' row at 80 gets its rule at 97 and the next row at 105.
                        intYPos = intYPos + dgvDaily.Rows(iRow2).Height / 3 * 2
                        g.DrawLine(New Pen(Brushes.Black, 0.2), 30, intYPos, iPos, intYPos)
                        intYPos = intYPos + dgvDaily.Rows(iRow2).Height / 3

                        ' Page break after a nonzero row index divisible by 39. The first page
                        ' prints rows 0 to 39 (40 rows) and later pages print 39 rows each, such
                        ' as 40 to 78. HasMorePages is true unless the next row is past the end.
                        ' If the loop runs out of rows, HasMorePages stays false and printing
                        ' stops.
                        If 0 = (iRow2 Mod PRNROWS) And Not iRow2 = 0 Then
                            iRow2 = iRow2 + 1
                            miCnt = iRow2

                            If iRow2 = dgvDaily.Rows.Count Then
                                e.HasMorePages = False
                            Else
                                e.HasMorePages = True
                            End If
                            Exit For
                        End If
                    Next

                ' Same layout as the Day case, for dgvPerson.
                Case DB_SRCH.PARSON
                    For iCol = 0 To dgvPerson.Columns.Count - 1 Step 1
                        g.DrawString(strColHead(iCol), New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, 40)
                        iPos = iPos + dgvPerson.Columns(iCol).Width

                    Next

                    intYPos = 60
                    g.DrawLine(New Pen(Brushes.Black, 1), 30, intYPos, iPos, intYPos)

                    intRow = miCnt
                    intYPos = 80

                    For iRow2 = intRow To dgvPerson.Rows.Count - 1 Step 1

                        iPos = 30

                        For iCol2 = 0 To dgvPerson.Columns.Count - 1 Step 1


                            If IsNothing(dgvPerson.Item(iCol2, iRow2).Value) Then
                                strStr2 = ""
                            Else
                                strStr2 = dgvPerson.Item(iCol2, iRow2).Value.ToString
                            End If

                            g.DrawString(strStr2, New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, intYPos)
                            iPos = iPos + dgvPerson.Columns(iCol2).Width
                        Next

                        intYPos = intYPos + dgvPerson.Rows(iRow2).Height / 3 * 2
                        g.DrawLine(New Pen(Brushes.Black, 0.2), 30, intYPos, iPos, intYPos)
                        intYPos = intYPos + dgvPerson.Rows(iRow2).Height / 3

                        If 0 = (iRow2 Mod PRNROWS) And Not iRow2 = 0 Then
                            iRow2 = iRow2 + 1
                            miCnt = iRow2

                            If iRow2 = dgvPerson.Rows.Count Then
                                e.HasMorePages = False
                            Else
                                e.HasMorePages = True
                            End If
                            Exit For
                        End If
                    Next

                ' Same layout, for dgvNG.
                Case DB_SRCH.NG
                    For iCol = 0 To dgvNG.Columns.Count - 1 Step 1
                        g.DrawString(strColHead(iCol), New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, 40)
                        iPos = iPos + dgvNG.Columns(iCol).Width

                    Next

                    intYPos = 60
                    g.DrawLine(New Pen(Brushes.Black, 1), 30, intYPos, iPos, intYPos)

                    intRow = miCnt
                    intYPos = 80

                    For iRow2 = intRow To dgvNG.Rows.Count - 1 Step 1

                        iPos = 30

                        For iCol2 = 0 To dgvNG.Columns.Count - 1 Step 1


                            If IsNothing(dgvNG.Item(iCol2, iRow2).Value) Then
                                strStr2 = ""
                            Else
                                strStr2 = dgvNG.Item(iCol2, iRow2).Value.ToString
                            End If

                            g.DrawString(strStr2, New Font("ＭＳ Ｐゴシック", 9), Brushes.Black, iPos, intYPos)

                            iPos = iPos + dgvNG.Columns(iCol2).Width
                        Next

                        intYPos = intYPos + dgvNG.Rows(iRow2).Height / 3 * 2
                        g.DrawLine(New Pen(Brushes.Black, 0.2), 30, intYPos, iPos, intYPos)
                        intYPos = intYPos + dgvNG.Rows(iRow2).Height / 3

                        If 0 = (iRow2 Mod PRNROWS) And Not iRow2 = 0 Then
                            iRow2 = iRow2 + 1
                            miCnt = iRow2

                            If iRow2 = dgvNG.Rows.Count Then
                                e.HasMorePages = False
                            Else
                                e.HasMorePages = True
                            End If
                            Exit For
                        End If
                    Next

            End Select
        End If

    End Sub

#Region "MessageShowManege"
    'メッセージ表示関数
    '真ん中のパラメータはない場合　空白を入っていく
    Public Shared Function showMessage(ByVal enmMessageKind As enumMessageKind, ByVal enmMessageID As enumMessageID, _
                                       Optional ByVal strBfMsg As String = "", Optional ByVal strAfMsg As String = "") _
                                       As Windows.Forms.DialogResult

        Dim strMessage As String

        Try
            ' The text comes from getMessageStr, and the title is always the product name.
            strMessage = getMessageStr(enmMessageID, strBfMsg, strAfMsg)

            Select Case enmMessageKind
                Case enumMessageKind.INF
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case enumMessageKind.QUE
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                Case enumMessageKind.QUE_ync
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                Case enumMessageKind.WAR
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Case enumMessageKind.WAR_ari
                    ' The one kind with three choices: Abort, Retry and Ignore.
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning)

                Case enumMessageKind.ERR
                    showMessage = MessageBox.Show(strMessage, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    '基本的には本機能は使わない
    '引数追加の場合はプラグラマが責任を持って対応する事
    Private Shared Function getMessageStr(ByVal enumMsgId As enumMessageID, _
                                        Optional ByVal strBfMsg As String = "", _
                                        Optional ByVal strAfMsg As String = "") As String


        Dim Str As String = ""

        Try
            ' Builds the message text from the ID. A case with no statements falls through to
            ' return the empty starting string.
            Select Case enumMsgId
                'INF
                Case enumMessageID.INF000
                Case enumMessageID.INF001
                    Str = Str & strBfMsg
                    'QUE
                Case enumMessageID.QUE000
                Case enumMessageID.QUE001
                    Str = Str & strBfMsg

                    'WAR
                Case enumMessageID.WAR000
                Case enumMessageID.WAR001
                    Str = Str & strBfMsg

                    'ERR
                Case enumMessageID.ERR000
                Case enumMessageID.ERR001
                    ' ERR001 adds the resource date-range message after any caller text. usgSQLExe
                    ' passes none, so only the resource text appears.
                    Str = Str & strBfMsg & My.Resources.frmBrowse_msgMes_Date
                Case enumMessageID.MSG999
                    Str = Str & strBfMsg & strAfMsg
            End Select

            Return Str
        Catch ex As Exception
            Throw ex
        End Try

    End Function
#End Region

    Private Sub txtID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtID.TextChanged
        Dim iLength As Integer

        iLength = Len(txtID.Text)

        ' Once the typed ID has at least 5 characters, it is tried as cmbPsn's SelectedValue,
        ' which is matched against the IDCODE values. Any exception from the assignment is
        ' ignored.
        If 5 <= iLength Then
            Try

                cmbPsn.SelectedValue = txtID.Text

            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' The paging buttons are shared by all tabs, so they are restored for the newly shown tab from
    ''' its dtDb row count and iDispNum.
    ''' </summary>
    Private Sub tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab.SelectedIndexChanged

        Dim iRowCnt As Integer
        Dim iTabNum As Integer

        Try
            'このタブのデータがあるか？
            iTabNum = tab.SelectedIndex
            iRowCnt = dtDb(iTabNum).Rows.Count

            ' A result of 1 to 199 rows fits one page and needs no paging. Otherwise Previous is
            ' enabled when the page end is past 200, and Next when rows remain beyond it. With 450
            ' rows and a page end of 400, both are enabled.
            If 0 < iRowCnt And DGV_ROWS > iRowCnt Then
                BtnAft.Enabled = False
                btnBef.Enabled = False
            Else
                BtnAft.Enabled = False
                btnBef.Enabled = False

                If DGV_ROWS < iDispNum(iTabNum) Then
                    btnBef.Enabled = True
                End If

                If iRowCnt > iDispNum(iTabNum) Then
                    BtnAft.Enabled = True
                End If

            End If


        Catch ex As Exception
            ' Any error leaves both buttons disabled.
            BtnAft.Enabled = False
            btnBef.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Writes the selected tab's grid to a CSV file: a header row from the column titles, then one
    ''' line per grid row, with every field in double quotes. The text encoding is named by a
    ''' resource, and only the rows on screen are exported.
    ''' </summary>
    Private Sub btnFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile1.Click

        Dim dgvTmp As DataGridView

        ''//対象オブジェクト設定
        Select Case tab.SelectedIndex
            Case DB_SRCH.DAY
                dgvTmp = dgvDaily
            Case DB_SRCH.PARSON
                dgvTmp = dgvPerson
            ' Any tab other than Day and Person exports dgvNG.
            Case Else
                dgvTmp = dgvNG
        End Select

        If dgvTmp.Rows.Count > 0 Then

            'ファイル名をきめる
            Dim sfileName As New SaveFileDialog
            Dim strFileName As String

            sfileName.Filter = My.Resources.frmBrowse_CSVFilter
            sfileName.FilterIndex = 0
            sfileName.RestoreDirectory = True
            sfileName.OverwritePrompt = True
            '保存時にファイル名に拡張子がない場合、自動で拡張子を付加する
            sfileName.AddExtension = True

            'ダイアログからファイル名取得
            strFileName = ""
            ' Cancelling the dialog leaves the name empty, which skips the export.
            If sfileName.ShowDialog() = DialogResult.OK Then

                strFileName = sfileName.FileName

            End If
            sfileName.Dispose()

            If 0 < strFileName.Length Then

                'カウンタ
                Dim cntOutput As Integer = 0

                Dim sr As System.IO.StreamWriter = Nothing

                Dim stTitle As System.Text.StringBuilder
                Dim iCol As Integer
                Dim iRow As Integer

                Dim stBuffer As System.Text.StringBuilder
                Dim iCnt As Integer

                Try
                    ''//ＣＳＶ書き込み準備
                    sr = New System.IO.StreamWriter(strFileName, False, System.Text.Encoding.GetEncoding(My.Resources.frmBrowse_TextEncode))

                    stTitle = New System.Text.StringBuilder

                    For iCol = 0 To dgvTmp.Columns.Count - 1

                        'CSV区切りなどの処理
                        If 0 < stTitle.Length Then
                            stTitle.Append(",")
                        End If
                        stTitle.Append("""")

                        stTitle.Append(dgvTmp.Columns(iCol).HeaderText)
                        stTitle.Append("""")

                    Next

                    'ファイルに書き込む
                    sr.WriteLine(stTitle.ToString())

                    'ファイルに書き込む
                    For iRow = 0 To dgvTmp.Rows.Count - 1

                        'レコードのフィールドを , で区切って連結
                        stBuffer = New System.Text.StringBuilder

                        For iCnt = 0 To dgvTmp.Columns.Count - 1

                            'CSV区切りなどの処理
                            If 0 < stBuffer.Length Then
                                stBuffer.Append(",")
                            End If
                            stBuffer.Append("""")

                            stBuffer.Append(dgvTmp.Item(iCnt, iRow).Value.ToString)
                            stBuffer.Append("""")
                        Next

                        'ファイルに書き込む
                        sr.WriteLine(stBuffer.ToString())
                        cntOutput += 1
                    Next

                Catch ex As Exception
                    LogWrite(ex.Message)
                    MessageBox.Show(ex.Message)
                Finally
                    '閉じる
                    If Not sr Is Nothing Then
                        sr.Close()
                        sr.Dispose()
                        ' This count message appears whenever the file was opened, even after a
                        ' write error. It then shows how many data rows were written before the
                        ' error.
                        MessageBox.Show(cntOutput.ToString & My.Resources.frmBrowse_OutResult, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End Try
            End If
        Else
            ' An empty grid shows this message instead of opening the save dialog.
            MessageBox.Show(My.Resources.frmBrowse_OutNothing, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        dgvTmp = Nothing

    End Sub
End Class
