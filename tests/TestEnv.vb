' Gives each test a new database and an empty Result folder in the program folder, and answers
' the program's message boxes so that none blocks a run.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestEnv
    ' The texts of the message boxes shown since Reset, and the answers still to give, in order;
    ' with none left a box is answered OK.
    Public Shown As New List(Of String)
    Public Answers As New Queue(Of DialogResult)
    Private WithEvents tmr As Timer

    Public Function ResultDir() As String
        Return Path.Combine(AppPath(), "Result")
    End Function

    ' The program folder is the test host's, a new temporary folder each run.
    Public Sub Reset()
        mdbClose()
        File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(TestEnv).Assembly.CodeBase).LocalPath), "alcoholtester.sql"), Path.Combine(AppPath(), "alcoholtester.sql"), True)
        File.Delete(Path.Combine(AppPath(), "alcoholtester.mdb"))
        If Directory.Exists(ResultDir) Then Directory.Delete(ResultDir, True)
        Directory.CreateDirectory(ResultDir)
        Assert.Equal(0, mdbConn())
        Shown.Clear()
        Answers.Clear()
        Environment.SetEnvironmentVariable("ALCOHOLTESTER_CARD", Nothing)
        If tmr Is Nothing Then
            tmr = New Timer With {.Interval = 50}
            tmr.Start()
        End If
    End Sub

    ' Makes a new empty folder, attached as the card reader's card and stored as the card drive.
    Public Function NewCard() As String
        Dim sCard = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(sCard)
        Environment.SetEnvironmentVariable("ALCOHOLTESTER_CARD", sCard)
        Assert.Equal(0, SdDriveSet(sCard))
        Return sCard
    End Function

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The drive dialog, opened when the stored drive is not attached, is cancelled.
            If TypeOf f Is frmDrive AndAlso f.Visible Then
                Shown.Add("frmDrive")
                CType(f, frmDrive).btnCancel.PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Shown.Add(CStr(text.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ' Reads the database beside the program through a connection of its own.
    Public Function Query(sql As String) As DataTable
        Dim dt As New DataTable
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(AppPath(), "alcoholtester.mdb"))
            cn.Open()
            dt.Load(New Mono.Data.Sqlite.SqliteCommand(sql, cn).ExecuteReader())
        End Using
        Return dt
    End Function

    Public Sub WriteFile(sPath As String, ParamArray lines() As String)
        Directory.CreateDirectory(Path.GetDirectoryName(sPath))
        File.WriteAllText(sPath, String.Join(vbCrLf, lines) & vbCrLf)
    End Sub
End Module
