''' <summary>
''' Shows the full text of an exception that reached App.StartupApplication's handler, which fills
''' txtError and ends the program once the user closes this dialog.
''' </summary>
Public NotInheritable Class frmUnexpectedError
End Class
