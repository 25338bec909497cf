' Stand-in for the SD card reader. The program finds the tester's card through
' System.IO.DriveInfo as a removable drive named like "E:\"; no card reader can be had here, and
' Mono lists no removable drive. This class takes DriveInfo's name within the program and reports
' each folder named in the environment variable ALCOHOLTESTER_CARD (several separated by the
' path-list separator) that exists as a removable drive whose Name is the folder's full path with
' a trailing separator: making the folder inserts the card. With the variable unset there is no
' removable drive, as on a PC with no card in it.
Namespace Global.System.IO

    Public Class DriveInfo
        Private ReadOnly sName As String

        Private Sub New(ByVal sFolder As String)
            sName = Path.GetFullPath(sFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return sName
            End Get
        End Property

        Public ReadOnly Property DriveType As DriveType
            Get
                Return Global.System.IO.DriveType.Removable
            End Get
        End Property

        Public Shared Function GetDrives() As DriveInfo()
            Dim sCards As String = Environment.GetEnvironmentVariable("ALCOHOLTESTER_CARD")
            If String.IsNullOrEmpty(sCards) Then Return New DriveInfo() {}
            Return sCards.Split(New Char() {Path.PathSeparator}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) Directory.Exists(s)).Select(Function(s) New DriveInfo(s)).ToArray()
        End Function
    End Class

End Namespace
