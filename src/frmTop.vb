''' <summary>
''' Start-up screen with the program's name. main shows it first and closes it before the menu.
''' </summary>
Public Class frmTop

End Class
