' Stand-in for Jet's OLE DB provider, which Mono does not have (its System.Data.OleDb throws
' NotImplementedException). These classes take the names that modDb, modProc and frmBrowse use
' and hand the work to SQLite through Mono.Data.Sqlite. The database file named by Data Source is
' an SQLite file; when it is missing, it is created from alcoholtester.sql in the same folder.
' The password in the connection string is not checked.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Public ConnectionString As String
        Friend Inner As SqliteConnection

        Public Sub Open()
            Dim sPath As String = ""
            For Each sPart As String In ConnectionString.Split(";"c)
                If sPart.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    sPath = sPart.Substring(sPart.IndexOf("="c) + 1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            ' SQLite reads the file lazily; the count makes a file that is no database fail here. The
            ' script is read before the file is made, so a missing script leaves no empty database.
            Dim sSql As String = "SELECT COUNT(*) FROM sqlite_master"
            If Not IO.File.Exists(sPath) Then
                sSql = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(sPath), "alcoholtester.sql"))
            End If
            Inner = New SqliteConnection("Data Source=" & sPath)
            Inner.Open()
            Using cmd As New SqliteCommand(sSql, Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction With {.Inner = Inner.BeginTransaction()}
        End Function
    End Class

    Public Class OleDbTransaction
        Friend Inner As SqliteTransaction

        Public Sub Commit()
            Inner.Commit()
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend Inner As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        ' The transaction is not handed on: a command runs inside whatever transaction the
        ' connection has open, even when the one given was committed already.
        Public Sub New(ByVal sql As String, ByVal cn As OleDbConnection, Optional ByVal trn As OleDbTransaction = Nothing)
            Inner = New SqliteCommand(sql, cn.Inner)
            Parameters = New OleDbParameterCollection(Inner)
        End Sub

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly cmd As SqliteCommand

        Friend Sub New(ByVal cmd As SqliteCommand)
            Me.cmd = cmd
        End Sub

        ' As in OLE DB, parameters bind to the ? marks by position; the name is not used.
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            cmd.Parameters.Add(New SqliteParameter With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly cmd As OleDbCommand

        Public Sub New(ByVal cmd As OleDbCommand)
            Me.cmd = cmd
        End Sub

        Public Sub New(ByVal sql As String, ByVal cn As OleDbConnection)
            Me.New(New OleDbCommand(sql, cn))
        End Sub

        ' A column name that more than one table of a join returns is given as TABLE.COLUMN, as
        ' Jet names it; every other column keeps its plain name.
        Public Function Fill(ByVal dt As DataTable) As Integer
            Using rd As SqliteDataReader = cmd.Inner.ExecuteReader()
                Dim schema As DataTable = rd.GetSchemaTable()
                Dim names(rd.FieldCount - 1) As String
                For i As Integer = 0 To rd.FieldCount - 1
                    names(i) = rd.GetName(i)
                Next
                For i As Integer = 0 To rd.FieldCount - 1
                    Dim sName As String = names(i)
                    If Array.FindAll(names, Function(n) String.Equals(n, sName, StringComparison.OrdinalIgnoreCase)).Length > 1 Then
                        sName = schema.Rows(i)("BaseTableName").ToString() & "." & sName
                    End If
                    dt.Columns.Add(sName, GetType(Object))
                Next
                Dim values(rd.FieldCount - 1) As Object
                Do While rd.Read()
                    rd.GetValues(values)
                    dt.Rows.Add(values)
                Loop
            End Using
            Return dt.Rows.Count
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
