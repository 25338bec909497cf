''' <summary>
''' Lets the user choose which removable drive is used as the SD card drive. On load it fills the
''' combo box with the name of every removable drive present and preselects the drive returned by
''' modProc.SdDriveGet, but only if that name exactly matches one in the list. Pressing Enter or
''' clicking OK runs DriveSlct, which rejects an empty choice and saves the drive through
''' modProc.SdDriveSet. The form closes only when SdDriveSet returns 0; on failure it stays open so
''' the user can retry. The window's close box is disabled, so OK or Cancel must be used to leave
''' it.
''' </summary>
Public Class frmDriveTop

    Public Result As Boolean

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle Or &H200 '-- CS_NOCLOSE
            Return param
        End Get
    End Property

    Private Sub frmDrive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Keys.Enter = e.KeyCode Then
            DriveSlct()
        End If
    End Sub

    Private Sub frmDrive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sDrive As String

        sDrive = modProc.SdDriveGet()

        cmbDrive.Items.Clear()
        For Each drive As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
            If IO.DriveType.Removable = drive.DriveType Then
                cmbDrive.Items.Add(drive.Name)
            End If
        Next

        If (0 < sDrive.Length) AndAlso (cmbDrive.Items.Contains(sDrive)) Then
            cmbDrive.Text = sDrive
        End If

        cmbDrive.Select()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        DriveSlct()

    End Sub

    Private Sub DriveSlct()

        Dim sDrive As String
        Dim iRet As Integer

        If "" = cmbDrive.Text Then
            MessageBox.Show(My.Resources.frmDrive_msgMes_SelectDrive, My.Resources.frmDrive_msgTitle_SelectDrive, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbDrive.Select()
            Return
        End If

        sDrive = cmbDrive.Text
        '-- SDカードドライブのセット
        iRet = modProc.SdDriveSet(sDrive)
        If 0 <> iRet Then
            MessageBox.Show(My.Resources.frmDrive_msgMes_Fail, My.Resources.frmDrive_msgTitle_Fail, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        MessageBox.Show(My.Resources.frmDrive_msgMes_Done1 + sDrive + My.Resources.frmDrive_msgMes_Done2, My.Resources.frmDrive_msgTitle_Done, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
