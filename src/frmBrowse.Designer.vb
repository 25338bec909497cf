<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowse
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowse))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tab = New System.Windows.Forms.TabControl()
        Me.tpDay = New System.Windows.Forms.TabPage()
        Me.btnDaySrch = New System.Windows.Forms.Button()
        Me.chkErExtra1 = New System.Windows.Forms.CheckBox()
        Me.chkAll1 = New System.Windows.Forms.CheckBox()
        Me.lblsiba1 = New System.Windows.Forms.Label()
        Me.txtSyoriDate1 = New System.Windows.Forms.TextBox()
        Me.txtSyoriDate2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvDaily = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDayEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDayStart = New System.Windows.Forms.DateTimePicker()
        Me.tpPsn = New System.Windows.Forms.TabPage()
        Me.chkErExtra2 = New System.Windows.Forms.CheckBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnPsnSrch = New System.Windows.Forms.Button()
        Me.chkAll2 = New System.Windows.Forms.CheckBox()
        Me.txtSyoriDateMan1 = New System.Windows.Forms.TextBox()
        Me.txtSyoriDateMan2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpManEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpManStart = New System.Windows.Forms.DateTimePicker()
        Me.lblsiba2 = New System.Windows.Forms.Label()
        Me.dgvPerson = New System.Windows.Forms.DataGridView()
        Me.cmbPsn = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tpNg = New System.Windows.Forms.TabPage()
        Me.chkAll3 = New System.Windows.Forms.CheckBox()
        Me.lblsiba3 = New System.Windows.Forms.Label()
        Me.txtSyoriDateNG1 = New System.Windows.Forms.TextBox()
        Me.txtSyoriDateNG2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvNG = New System.Windows.Forms.DataGridView()
        Me.btnNgSrch = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpNgEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtpNgStart = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNg = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnPrn1 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.BtnAft = New System.Windows.Forms.Button()
        Me.btnBef = New System.Windows.Forms.Button()
        Me.btnFile1 = New System.Windows.Forms.Button()
        Me.tab.SuspendLayout()
        Me.tpDay.SuspendLayout()
        CType(Me.dgvDaily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPsn.SuspendLayout()
        CType(Me.dgvPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpNg.SuspendLayout()
        CType(Me.dgvNG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tab
        '
        resources.ApplyResources(Me.tab, "tab")
        Me.tab.Controls.Add(Me.tpDay)
        Me.tab.Controls.Add(Me.tpPsn)
        Me.tab.Controls.Add(Me.tpNg)
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        '
        'tpDay
        '
        Me.tpDay.Controls.Add(Me.btnDaySrch)
        Me.tpDay.Controls.Add(Me.chkErExtra1)
        Me.tpDay.Controls.Add(Me.chkAll1)
        Me.tpDay.Controls.Add(Me.lblsiba1)
        Me.tpDay.Controls.Add(Me.txtSyoriDate1)
        Me.tpDay.Controls.Add(Me.txtSyoriDate2)
        Me.tpDay.Controls.Add(Me.Label8)
        Me.tpDay.Controls.Add(Me.dgvDaily)
        Me.tpDay.Controls.Add(Me.Label2)
        Me.tpDay.Controls.Add(Me.Label1)
        Me.tpDay.Controls.Add(Me.dtpDayEnd)
        Me.tpDay.Controls.Add(Me.dtpDayStart)
        resources.ApplyResources(Me.tpDay, "tpDay")
        Me.tpDay.Name = "tpDay"
        Me.tpDay.UseVisualStyleBackColor = True
        '
        'btnDaySrch
        '
        resources.ApplyResources(Me.btnDaySrch, "btnDaySrch")
        Me.btnDaySrch.Name = "btnDaySrch"
        Me.btnDaySrch.UseVisualStyleBackColor = True
        '
        'chkErExtra1
        '
        resources.ApplyResources(Me.chkErExtra1, "chkErExtra1")
        Me.chkErExtra1.Checked = True
        Me.chkErExtra1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkErExtra1.Name = "chkErExtra1"
        Me.chkErExtra1.UseVisualStyleBackColor = True
        '
        'chkAll1
        '
        resources.ApplyResources(Me.chkAll1, "chkAll1")
        Me.chkAll1.Name = "chkAll1"
        Me.chkAll1.UseVisualStyleBackColor = True
        '
        'lblsiba1
        '
        Me.lblsiba1.AutoEllipsis = True
        resources.ApplyResources(Me.lblsiba1, "lblsiba1")
        Me.lblsiba1.Name = "lblsiba1"
        '
        'txtSyoriDate1
        '
        resources.ApplyResources(Me.txtSyoriDate1, "txtSyoriDate1")
        Me.txtSyoriDate1.Name = "txtSyoriDate1"
        '
        'txtSyoriDate2
        '
        resources.ApplyResources(Me.txtSyoriDate2, "txtSyoriDate2")
        Me.txtSyoriDate2.Name = "txtSyoriDate2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'dgvDaily
        '
        Me.dgvDaily.AllowUserToAddRows = False
        Me.dgvDaily.AllowUserToDeleteRows = False
        Me.dgvDaily.AllowUserToResizeColumns = False
        Me.dgvDaily.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvDaily.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvDaily, "dgvDaily")
        Me.dgvDaily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDaily.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDaily.Name = "dgvDaily"
        Me.dgvDaily.ReadOnly = True
        Me.dgvDaily.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvDaily.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDaily.RowTemplate.Height = 21
        Me.dgvDaily.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dtpDayEnd
        '
        resources.ApplyResources(Me.dtpDayEnd, "dtpDayEnd")
        Me.dtpDayEnd.Name = "dtpDayEnd"
        '
        'dtpDayStart
        '
        resources.ApplyResources(Me.dtpDayStart, "dtpDayStart")
        Me.dtpDayStart.Name = "dtpDayStart"
        '
        'tpPsn
        '
        Me.tpPsn.Controls.Add(Me.chkErExtra2)
        Me.tpPsn.Controls.Add(Me.txtID)
        Me.tpPsn.Controls.Add(Me.Label15)
        Me.tpPsn.Controls.Add(Me.btnPsnSrch)
        Me.tpPsn.Controls.Add(Me.chkAll2)
        Me.tpPsn.Controls.Add(Me.txtSyoriDateMan1)
        Me.tpPsn.Controls.Add(Me.txtSyoriDateMan2)
        Me.tpPsn.Controls.Add(Me.Label10)
        Me.tpPsn.Controls.Add(Me.Label11)
        Me.tpPsn.Controls.Add(Me.Label12)
        Me.tpPsn.Controls.Add(Me.dtpManEnd)
        Me.tpPsn.Controls.Add(Me.dtpManStart)
        Me.tpPsn.Controls.Add(Me.lblsiba2)
        Me.tpPsn.Controls.Add(Me.dgvPerson)
        Me.tpPsn.Controls.Add(Me.cmbPsn)
        Me.tpPsn.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.tpPsn, "tpPsn")
        Me.tpPsn.Name = "tpPsn"
        Me.tpPsn.UseVisualStyleBackColor = True
        '
        'chkErExtra2
        '
        resources.ApplyResources(Me.chkErExtra2, "chkErExtra2")
        Me.chkErExtra2.Checked = True
        Me.chkErExtra2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkErExtra2.Name = "chkErExtra2"
        Me.chkErExtra2.UseVisualStyleBackColor = True
        '
        'txtID
        '
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.Name = "txtID"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'btnPsnSrch
        '
        resources.ApplyResources(Me.btnPsnSrch, "btnPsnSrch")
        Me.btnPsnSrch.Name = "btnPsnSrch"
        Me.btnPsnSrch.UseVisualStyleBackColor = True
        '
        'chkAll2
        '
        resources.ApplyResources(Me.chkAll2, "chkAll2")
        Me.chkAll2.Name = "chkAll2"
        Me.chkAll2.UseVisualStyleBackColor = True
        '
        'txtSyoriDateMan1
        '
        resources.ApplyResources(Me.txtSyoriDateMan1, "txtSyoriDateMan1")
        Me.txtSyoriDateMan1.Name = "txtSyoriDateMan1"
        '
        'txtSyoriDateMan2
        '
        resources.ApplyResources(Me.txtSyoriDateMan2, "txtSyoriDateMan2")
        Me.txtSyoriDateMan2.Name = "txtSyoriDateMan2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'dtpManEnd
        '
        resources.ApplyResources(Me.dtpManEnd, "dtpManEnd")
        Me.dtpManEnd.Name = "dtpManEnd"
        '
        'dtpManStart
        '
        resources.ApplyResources(Me.dtpManStart, "dtpManStart")
        Me.dtpManStart.Name = "dtpManStart"
        '
        'lblsiba2
        '
        resources.ApplyResources(Me.lblsiba2, "lblsiba2")
        Me.lblsiba2.Name = "lblsiba2"
        '
        'dgvPerson
        '
        Me.dgvPerson.AllowUserToAddRows = False
        Me.dgvPerson.AllowUserToDeleteRows = False
        Me.dgvPerson.AllowUserToResizeColumns = False
        Me.dgvPerson.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvPerson.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvPerson, "dgvPerson")
        Me.dgvPerson.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPerson.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPerson.MultiSelect = False
        Me.dgvPerson.Name = "dgvPerson"
        Me.dgvPerson.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvPerson.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPerson.RowTemplate.Height = 21
        Me.dgvPerson.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cmbPsn
        '
        Me.cmbPsn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbPsn, "cmbPsn")
        Me.cmbPsn.FormattingEnabled = True
        Me.cmbPsn.Name = "cmbPsn"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tpNg
        '
        Me.tpNg.Controls.Add(Me.chkAll3)
        Me.tpNg.Controls.Add(Me.lblsiba3)
        Me.tpNg.Controls.Add(Me.txtSyoriDateNG1)
        Me.tpNg.Controls.Add(Me.txtSyoriDateNG2)
        Me.tpNg.Controls.Add(Me.Label9)
        Me.tpNg.Controls.Add(Me.dgvNG)
        Me.tpNg.Controls.Add(Me.btnNgSrch)
        Me.tpNg.Controls.Add(Me.Label6)
        Me.tpNg.Controls.Add(Me.Label7)
        Me.tpNg.Controls.Add(Me.dtpNgEnd)
        Me.tpNg.Controls.Add(Me.dtpNgStart)
        resources.ApplyResources(Me.tpNg, "tpNg")
        Me.tpNg.Name = "tpNg"
        Me.tpNg.UseVisualStyleBackColor = True
        '
        'chkAll3
        '
        resources.ApplyResources(Me.chkAll3, "chkAll3")
        Me.chkAll3.Name = "chkAll3"
        Me.chkAll3.UseVisualStyleBackColor = True
        '
        'lblsiba3
        '
        resources.ApplyResources(Me.lblsiba3, "lblsiba3")
        Me.lblsiba3.Name = "lblsiba3"
        '
        'txtSyoriDateNG1
        '
        resources.ApplyResources(Me.txtSyoriDateNG1, "txtSyoriDateNG1")
        Me.txtSyoriDateNG1.Name = "txtSyoriDateNG1"
        '
        'txtSyoriDateNG2
        '
        resources.ApplyResources(Me.txtSyoriDateNG2, "txtSyoriDateNG2")
        Me.txtSyoriDateNG2.Name = "txtSyoriDateNG2"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'dgvNG
        '
        Me.dgvNG.AllowUserToAddRows = False
        Me.dgvNG.AllowUserToDeleteRows = False
        Me.dgvNG.AllowUserToResizeColumns = False
        Me.dgvNG.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvNG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvNG, "dgvNG")
        Me.dgvNG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNG.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvNG.MultiSelect = False
        Me.dgvNG.Name = "dgvNG"
        Me.dgvNG.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvNG.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvNG.RowTemplate.Height = 21
        Me.dgvNG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnNgSrch
        '
        resources.ApplyResources(Me.btnNgSrch, "btnNgSrch")
        Me.btnNgSrch.Name = "btnNgSrch"
        Me.btnNgSrch.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'dtpNgEnd
        '
        resources.ApplyResources(Me.dtpNgEnd, "dtpNgEnd")
        Me.dtpNgEnd.Name = "dtpNgEnd"
        '
        'dtpNgStart
        '
        resources.ApplyResources(Me.dtpNgStart, "dtpNgStart")
        Me.dtpNgStart.Name = "dtpNgStart"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblNg
        '
        Me.lblNg.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblNg, "lblNg")
        Me.lblNg.Name = "lblNg"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnEnd
        '
        resources.ApplyResources(Me.btnEnd, "btnEnd")
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnPrn1
        '
        resources.ApplyResources(Me.btnPrn1, "btnPrn1")
        Me.btnPrn1.Name = "btnPrn1"
        Me.btnPrn1.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'BtnAft
        '
        resources.ApplyResources(Me.BtnAft, "BtnAft")
        Me.BtnAft.Name = "BtnAft"
        Me.BtnAft.UseVisualStyleBackColor = True
        '
        'btnBef
        '
        resources.ApplyResources(Me.btnBef, "btnBef")
        Me.btnBef.Name = "btnBef"
        Me.btnBef.UseVisualStyleBackColor = True
        '
        'btnFile1
        '
        resources.ApplyResources(Me.btnFile1, "btnFile1")
        Me.btnFile1.Name = "btnFile1"
        Me.btnFile1.UseVisualStyleBackColor = True
        '
        'frmBrowse
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnFile1)
        Me.Controls.Add(Me.btnBef)
        Me.Controls.Add(Me.BtnAft)
        Me.Controls.Add(Me.btnPrn1)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tab)
        Me.MaximizeBox = False
        Me.Name = "frmBrowse"
        Me.tab.ResumeLayout(False)
        Me.tpDay.ResumeLayout(False)
        Me.tpDay.PerformLayout()
        CType(Me.dgvDaily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPsn.ResumeLayout(False)
        Me.tpPsn.PerformLayout()
        CType(Me.dgvPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpNg.ResumeLayout(False)
        Me.tpNg.PerformLayout()
        CType(Me.dgvNG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tab As System.Windows.Forms.TabControl
    Friend WithEvents tpDay As System.Windows.Forms.TabPage
    Friend WithEvents tpPsn As System.Windows.Forms.TabPage
    Friend WithEvents tpNg As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNg As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDayStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDayEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnDaySrch As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents cmbPsn As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPsnSrch As System.Windows.Forms.Button
    Friend WithEvents btnNgSrch As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpNgEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNgStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvDaily As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPerson As System.Windows.Forms.DataGridView
    Friend WithEvents dgvNG As System.Windows.Forms.DataGridView
    Friend WithEvents txtSyoriDate1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSyoriDate2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSyoriDateNG1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSyoriDateNG2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblsiba1 As System.Windows.Forms.Label
    Friend WithEvents lblsiba2 As System.Windows.Forms.Label
    Friend WithEvents lblsiba3 As System.Windows.Forms.Label
    Friend WithEvents btnPrn1 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSyoriDateMan1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSyoriDateMan2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpManEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpManStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents BtnAft As System.Windows.Forms.Button
    Friend WithEvents btnBef As System.Windows.Forms.Button
    Friend WithEvents btnFile1 As System.Windows.Forms.Button
    Friend WithEvents chkErExtra1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErExtra2 As System.Windows.Forms.CheckBox
End Class
