' Crystal Reports stand-in (not the real Crystal Reports): the logon a report was given.
Namespace Global.CrystalDecisions.Shared

    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
    End Class

End Namespace
