''' <summary>
''' Re-reads card data kept in a folder for a chosen registered person, through SdFileSrch.
''' </summary>
Public Class frmRef

    ''' <summary>
    ''' Filled once in Load and kept for btnOK: row i of this table is list item i, so the chosen
    ''' person's IDCODE and NAME are read from here rather than parsed back out of the list text.
    ''' </summary>
    Private dtTbl As DataTable

    Private Sub frmRef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFolder.Text = ""
        Me.lstParson.Items.Clear()
        dtTbl = GetEntryParson()
        ' Each row adds exactly one item, in row order, which keeps lstParson's indexes aligned
        ' with dtTbl's rows.
        For i As Integer = 0 To dtTbl.Rows.Count - 1
            Me.lstParson.Items.Add(dtTbl.Rows(i).Item("IDCODE") & " " & dtTbl.Rows(i).Item("NAME"))
        Next i
    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        Dim fbd As New FolderBrowserDialog

        fbd.Description = My.Resources.frmRef_msgMes_Folder_Select
        If fbd.ShowDialog() = DialogResult.OK Then
            txtFolder.Text = fbd.SelectedPath
        End If
        fbd.Dispose()
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order (folder typed, folder exists, person chosen), and each
    ''' failure shows one message and stops, so only the first problem is reported per click.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sDir As String = txtFolder.Text
        Dim iIdx As Integer = Me.lstParson.SelectedIndex

        If "" = sDir Then
            MessageBox.Show(My.Resources.frmRef_msgMes_Folder_Select, My.Resources.frmRef_msgTitle_Folder, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not System.IO.Directory.Exists(sDir) Then
            MessageBox.Show(My.Resources.frmRef_msgMes_Folder_NotExist, My.Resources.frmRef_msgTitle_Folder, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If -1 = iIdx Then
            MessageBox.Show(My.Resources.frmRef_msgMes_SelectName, My.Resources.frmRef_msgTitle_SelectName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' SdFileSrch appends file names straight to the folder.
        If Not sDir.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            sDir = sDir & System.IO.Path.DirectorySeparatorChar
        End If

        ' The message form is shown before the read and closed after it, so it stays up for the
        ' whole of SdFileSrch.
        frmMsg.frmShow(My.Resources.frmRef_msgPara_DontDelete)
        ' IDCODE and NAME are joined with no space, e.g. 00002 and Hanako give 00002Hanako, unlike
        ' the list text "00002 Hanako".
        modProc.SdFileSrch(sDir, dtTbl.Rows(iIdx).Item("IDCODE") & dtTbl.Rows(iIdx).Item("NAME"))
        frmMsg.frmClose()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub
End Class
