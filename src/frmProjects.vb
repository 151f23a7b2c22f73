''' <summary>
''' Declares the frmProjects class, which defines no members of its own.
''' </summary>
Public Class frmProjects
End Class
