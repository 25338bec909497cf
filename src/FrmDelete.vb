' Removes a registered person. The list shows "IDCODE NAME" entries from GetEntryParson, and
' Enter, btnDel and btnReDel all lead to ParsonDel. ParsonDel asks for confirmation and checks
' that the card in the stored drive holds that person's .info file. It then deletes the PARSON and
' ALCOHOL records and only after that calls FileAllDel on the drive. Both buttons are disabled
' while it runs, and after a success btnReDel takes btnDel's place.
Option Explicit On
Option Infer Off

Public Class frmDelete

    ''' <summary>
    ''' Must stay in step with lstInsUnder: ParsonDel reads the row at the list's SelectedIndex, so
    ''' the list is rebuilt from this table each time it is reloaded.
    ''' </summary>
    Private dtTbl As DataTable

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "フォーム関連のイベント処理"

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    Private Sub frmDelete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Keys.Enter = e.KeyCode Then
            'delete parson 
            Call ParsonDel()
        End If
    End Sub

    Private Sub frmDelete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'get parson
        Call SetParson()
        'button enabled
        Call BtnEnabled(True)
        ' The window starts with btnDel; btnReDel is swapped in only after a successful delete.
        btnDel.Visible = True
        btnReDel.Visible = False

    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        'delete parson 
        Call ParsonDel()
    End Sub

    Private Sub btnReDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReDel.Click
        'button click to delete parson 
        Call btnDel_Click(sender, e)
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub SetParson()
        'List box
        Me.lstInsUnder.Items.Clear()
        'get member
        dtTbl = GetEntryParson()
        ' Element add
        For i As Integer = 0 To dtTbl.Rows.Count - 1
            Me.lstInsUnder.Items.Add(dtTbl.Rows(i).Item("IDCODE") & " " & dtTbl.Rows(i).Item("NAME"))
        Next i
    End Sub

#End Region


    ''' <summary>解除 parson Data delete </summary>
    Private Sub ParsonDel()
        Dim sDrive As String
        Dim iIdx As Integer
        Dim sIdCode As String
        Dim sName As String
        Dim sData As String
        Dim iRc As Integer

        ' Enter in frmDelete_KeyDown can reach here while a deletion is still running; checking
        ' btnDel.Enabled turns such second calls away.
        If False = btnDel.Enabled Then
            'duplicate exec from mouse double click
            Exit Sub
        End If
        'button disabled
        Call BtnEnabled(False)

        iIdx = Me.lstInsUnder.SelectedIndex
        If -1 = iIdx Then
            'not selected
            MessageBox.Show(My.Resources.frmDelete_msgMes_NotSelect, My.Resources.frmDelete_msgTitle_NotSelect, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            'button enabled
            Call BtnEnabled(True)
            Exit Sub
        End If

        ' The answer is kept in the Integer iRc and compared with DialogResult.Cancel; any other
        ' answer continues.
        iRc = MessageBox.Show(My.Resources.frmDelete_msgMes_Sure, My.Resources.frmDelete_msgTitle_Sure, _
                              MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

        If DialogResult.Cancel = iRc Then
            'retry only highlight
            'button enabled
            Call BtnEnabled(True)
            Exit Sub
        End If

        'get selected id,name
        sIdCode = CStr(dtTbl.Rows(iIdx)("IDCODE"))
        ' Row iIdx is the selected person because SetParson added the list entries in table order.
        sName = CStr(dtTbl.Rows(iIdx)("NAME"))

        'check sd card existed
        sDrive = SdDriveGet()
        ' Matches the name frmCardCopy creates with any count, e.g. "E:\12ABC*.info" finds
        ' "E:\12ABC 4.info".
        sData = sDrive & sIdCode & sName & "*.info"
        Try
            ' An exception from Dir gets the same not-found message as an empty result.
            sData = Dir(sData)
            If "" = sData Then
                'not found parson
                MessageBox.Show(My.Resources.frmDelete_msgMes_NotFind1 + sName + My.Resources.frmDelete_msgMes_NotFind2, My.Resources.frmDelete_msgTitle_NotFound, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                'button enabled
                Call BtnEnabled(True)
                Exit Sub
            End If
        Catch ex As Exception
            'not found parson
            MessageBox.Show(My.Resources.frmDelete_msgMes_NotFind1 + sName + My.Resources.frmDelete_msgMes_NotFind2, My.Resources.frmDelete_msgTitle_NotFound, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            'button enabled
            Call BtnEnabled(True)
            Exit Sub
        End Try

        'delete PARSON Data
        iRc = DelParson(sIdCode, sName)
        'delete ALCOHOL Data
        If 0 = iRc Then iRc = DelAlcohol(sIdCode, sName)
        ' A failed database delete stops here, before the files on the card are removed.
        If 0 <> iRc Then
            ' iRc is the first nonzero code, since DelAlcohol was skipped if DelParson had already
            ' failed.
            MessageBox.Show(My.Resources.frmDelete_msgMes_Fail, My.Resources.frmDelete_msgTitle_Sure, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            'button enabled
            Call BtnEnabled(True)
            Exit Sub
        End If
        'delete  card info file 
        iRc = FileAllDel(sDrive)

        'get parson
        Call SetParson()
        'button enabled
        Call BtnEnabled(True)
        ' The rebuilt list no longer has the deleted person and has no selection, so an immediate
        ' retry stops at the not-selected message.
        btnDel.Visible = False
        btnReDel.Visible = True
        ' Focus moves to btnReDel, which now starts the next deletion.
        btnReDel.Select()

    End Sub

#Region "共通処理"

    ''' <summary>
    ''' DoEvents lets the window handle pending messages, so the new Enabled state shows before the
    ''' database and file work begins.
    ''' </summary>
    Private Sub BtnEnabled(ByVal bFlg As Boolean)
        btnDel.Enabled = bFlg
        btnReDel.Enabled = bFlg
        Application.DoEvents()
    End Sub

#End Region

End Class
