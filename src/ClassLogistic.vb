''' <summary>
''' Holds packer details plus the courier name, GST number and existence flag that GetTransport
''' fills in.
''' </summary>
Public Class ClassLogistic
    Public Property Packerid As Double
    Public Property PackerNm As String
    Public Property PackerCode As String
    Public Property LogId As Double
    Public Property PackerPwd As String
    Public Property Courier As String
    Public Property Courexits As Boolean
    Public Property Cgstn As String
End Class
