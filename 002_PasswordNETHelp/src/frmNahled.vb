''' <summary>
''' Preview of a help picture; frmNapoveda fills picNahled when a .png link is clicked.
''' </summary>
Public Class frmNahled

End Class
