<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelete
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDelete))
        Me.lstInsUnder = New System.Windows.Forms.ListBox
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnEnd = New System.Windows.Forms.Button
        Me.btnReDel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstInsUnder
        '
        Me.lstInsUnder.FormattingEnabled = True
        resources.ApplyResources(Me.lstInsUnder, "lstInsUnder")
        Me.lstInsUnder.Name = "lstInsUnder"
        '
        'btnDel
        '
        resources.ApplyResources(Me.btnDel, "btnDel")
        Me.btnDel.Name = "btnDel"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        resources.ApplyResources(Me.btnEnd, "btnEnd")
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnReDel
        '
        resources.ApplyResources(Me.btnReDel, "btnReDel")
        Me.btnReDel.Name = "btnReDel"
        Me.btnReDel.UseVisualStyleBackColor = True
        '
        'frmDelete
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.lstInsUnder)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnReDel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmDelete"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstInsUnder As System.Windows.Forms.ListBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnReDel As System.Windows.Forms.Button
End Class
