<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoGet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoGet))
        Me.btnGet = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnReGet = New System.Windows.Forms.Button()
        Me.btnDir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnGet
        '
        resources.ApplyResources(Me.btnGet, "btnGet")
        Me.btnGet.Name = "btnGet"
        Me.btnGet.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        resources.ApplyResources(Me.btnEnd, "btnEnd")
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnReGet
        '
        resources.ApplyResources(Me.btnReGet, "btnReGet")
        Me.btnReGet.Name = "btnReGet"
        Me.btnReGet.UseVisualStyleBackColor = True
        '
        'btnDir
        '
        resources.ApplyResources(Me.btnDir, "btnDir")
        Me.btnDir.Name = "btnDir"
        Me.btnDir.UseVisualStyleBackColor = True
        '
        'frmInfoGet
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnDir)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnGet)
        Me.Controls.Add(Me.btnReGet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmInfoGet"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGet As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnReGet As System.Windows.Forms.Button
    Friend WithEvents btnDir As System.Windows.Forms.Button
End Class
