<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnEntry = New System.Windows.Forms.Button
        Me.btnDataGet = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnPass = New System.Windows.Forms.Button
        Me.btnNgSet = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNg = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdNg = New System.Windows.Forms.ComboBox
        Me.lblVar = New System.Windows.Forms.Label
        Me.btnDrive = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnEntry
        '
        resources.ApplyResources(Me.btnEntry, "btnEntry")
        Me.btnEntry.Name = "btnEntry"
        Me.btnEntry.UseVisualStyleBackColor = True
        '
        'btnDataGet
        '
        resources.ApplyResources(Me.btnDataGet, "btnDataGet")
        Me.btnDataGet.Name = "btnDataGet"
        Me.btnDataGet.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        resources.ApplyResources(Me.btnDel, "btnDel")
        Me.btnDel.Name = "btnDel"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnPass
        '
        resources.ApplyResources(Me.btnPass, "btnPass")
        Me.btnPass.Name = "btnPass"
        Me.btnPass.UseVisualStyleBackColor = True
        '
        'btnNgSet
        '
        resources.ApplyResources(Me.btnNgSet, "btnNgSet")
        Me.btnNgSet.Name = "btnNgSet"
        Me.btnNgSet.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblNg
        '
        resources.ApplyResources(Me.lblNg, "lblNg")
        Me.lblNg.ForeColor = System.Drawing.Color.Red
        Me.lblNg.Name = "lblNg"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'cmdNg
        '
        Me.cmdNg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmdNg.FormattingEnabled = True
        resources.ApplyResources(Me.cmdNg, "cmdNg")
        Me.cmdNg.Name = "cmdNg"
        '
        'lblVar
        '
        resources.ApplyResources(Me.lblVar, "lblVar")
        Me.lblVar.Name = "lblVar"
        '
        'btnDrive
        '
        resources.ApplyResources(Me.btnDrive, "btnDrive")
        Me.btnDrive.Name = "btnDrive"
        Me.btnDrive.UseVisualStyleBackColor = True
        '
        'frmMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnDrive)
        Me.Controls.Add(Me.lblVar)
        Me.Controls.Add(Me.cmdNg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblNg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnNgSet)
        Me.Controls.Add(Me.btnPass)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnDataGet)
        Me.Controls.Add(Me.btnEntry)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMenu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEntry As System.Windows.Forms.Button
    Friend WithEvents btnDataGet As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnPass As System.Windows.Forms.Button
    Friend WithEvents btnNgSet As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNg As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdNg As System.Windows.Forms.ComboBox
    Friend WithEvents lblVar As System.Windows.Forms.Label
    Friend WithEvents btnDrive As System.Windows.Forms.Button
End Class
