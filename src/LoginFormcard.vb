''' <summary>
''' Card login window. Billing and SalesReturn close its default instance when they load.
''' </summary>
Public Class LoginFormcard
End Class
