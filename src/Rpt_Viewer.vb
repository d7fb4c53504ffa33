''' <summary>
''' Form class with no members of its own.
''' </summary>
Public Class Rpt_Viewer

End Class
