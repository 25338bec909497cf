''' <summary>
''' Acts as a non-modal progress window: frmShow sets the caption and shows it, FileNumMaxSet sets
''' the bar's range, FileValSet moves the bar and shows the file name, and frmClose closes it.
''' </summary>
Public Class frmMsg

    Public Sub frmShow(ByVal sMsg As String)
        lblMsg.Text = sMsg
        Me.Text = sMsg
        Me.Show()
        Me.BringToFront()
    End Sub

    Public Sub frmClose()
        Me.Close()
    End Sub

    Private Sub frmMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblValue.Text = ""
        lblMax.Text = ""
        lblFile.Text = ""
    End Sub

    Public Sub FileNumMaxSet(ByVal iNum As Integer)
        'プログレスバーを考慮
        lblMax.Text = iNum.ToString
        pbar.Maximum = iNum
        pbar.Minimum = 0
        Me.Update()
    End Sub

    Public Sub FileValSet(ByVal iVal As Integer, ByVal sMsg As String)
        Dim iPos As Integer
        Dim iLen As Integer
        Dim sWk As String

        lblValue.Text = iVal.ToString
        pbar.Value = iVal
        '表示名称短縮
        sWk = sMsg
        iLen = Len(sWk)
        If iLen > 50 Then
            iPos = InStrRev(sWk, "\") - 1
            ' Names longer than 50 characters keep the first 25, then "...", then the part from
            ' the last backslash, so a 60-character path whose last "\" is at position 51 keeps
            ' its final 10 characters.
            iPos = iLen - iPos
            sWk = Strings.Left(sWk, 25) & "..." & Strings.Right(sWk, iPos)
        End If
        lblFile.Text = sWk
        Me.Update()

    End Sub
End Class
