' Lets the user choose which removable drive serves as the card drive, in a modal dialog opened
' through frmShow. The combo box lists the root names of removable drives and preselects the drive
' SdDriveGet returns if it is still present; btnRemakeChoice rebuilds that list. Confirming stores
' the choice with SdDriveSet and sets Result to True before closing, and Cancel sets it to False.
' frmCardCopy reads Result and then rereads the stored drive.
Option Explicit On
Option Infer Off

Public Class frmDrive

    '戻り値
    Public Result As Boolean

#Region "コンストラクタ"

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region

#Region "フォーム関連のイベント処理"

    '複写or解除
    Public Sub frmShow()
        ' Modal; returns when the form closes itself, after which the caller reads Result.
        Me.ShowDialog()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    'Formがキーダウン
    Private Sub frmDrive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Keys.Enter = e.KeyCode Then
            'ドライブの承認
            Call DriveSlct()
        End If
    End Sub

    Private Sub frmDrive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objDrive As IO.DriveInfo
        Dim sDrive As String

        sDrive = SdDriveGet()

        Me.cmbDrive.Items.Clear()
        ' Drive names come as roots such as "E:\", the same form frmCardCopy compares the stored
        ' drive with.
        For Each objDrive In IO.DriveInfo.GetDrives()
            If IO.DriveType.Removable = objDrive.DriveType Then
                Me.cmbDrive.Items.Add(objDrive.Name)
            End If
        Next

        '前回選択したドライブが見つかった場合
        If 0 < sDrive.Length AndAlso Me.cmbDrive.Items.Contains(sDrive) Then
            Me.cmbDrive.Text = sDrive
        End If

        Me.cmbDrive.Select()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'ドライブの承認
        Call DriveSlct()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Result = False
        ' A closed modal form is not disposed, so the caller can still read Result.
        Me.Close()
    End Sub

#End Region

#Region "共通処理"

    'ドライブの承認
    Private Sub DriveSlct()
        Dim sDrive As String
        Dim iRc As Integer

        ' The text can be empty even when drives are listed, for example when none was chosen.
        If "" = Me.cmbDrive.Text Then
            'リムーバブルディスク未選択の場合
            MessageBox.Show(My.Resources.frmDrive_msgMes_SelectDrive, My.Resources.frmDrive_msgTitle_SelectDrive, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.cmbDrive.Select()
            Exit Sub
        End If

        sDrive = Me.cmbDrive.Text
        iRc = SdDriveSet(sDrive)
        ' Nonzero means the drive could not be stored; the dialog stays open and Result is not
        ' changed.
        If 0 <> iRc Then
            MessageBox.Show(My.Resources.frmDrive_msgMes_Fail, My.Resources.frmDrive_msgTitle_Fail, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MessageBox.Show(My.Resources.frmDrive_msgMes_Done1 + sDrive + My.Resources.frmDrive_msgMes_Done2, My.Resources.frmDrive_msgTitle_Done, _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Set before Close so the value is ready when ShowDialog returns.
        Me.Result = True
        Me.Close()
    End Sub

    '選び直し
    Private Sub btnRemakeChoice_Click(sender As Object, e As EventArgs) Handles btnRemakeChoice.Click

        ' Repeats the load-time fill so a card inserted after the dialog opened can be chosen
        ' without reopening it.
        Dim objDrive As IO.DriveInfo
        Dim sDrive As String
        sDrive = SdDriveGet()

        Me.cmbDrive.Items.Clear()
        For Each objDrive In IO.DriveInfo.GetDrives()
            If IO.DriveType.Removable = objDrive.DriveType Then
                Me.cmbDrive.Items.Add(objDrive.Name)
            End If
        Next

        '前回選択したドライブが見つかった場合
        If 0 < sDrive.Length AndAlso Me.cmbDrive.Items.Contains(sDrive) Then
            Me.cmbDrive.Text = sDrive
        End If

        Me.cmbDrive.Select()

    End Sub

#End Region

End Class
