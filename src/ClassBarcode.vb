''' <summary>
''' Holds barcode settings as plain properties: four integers, CB_LINE1 to CB_LINE4, and three
''' strings, CB_SKIP, CB_PHNO and CB_NAME, each stored in a private B_ field with no checks.
''' ClassBarcodeFn.GetBarcodeset fills them from the first row of a server query; until then the
''' integers read 0 and the strings Nothing.
''' </summary>
Public Class ClassBarcode
    Dim Srv As New ClassServer
    Private B_LINE1 As Integer
    Private B_LINE2 As Integer
    Private B_LINE4 As Integer
    ''' <summary>
    ''' B_SKIP is held as text, not a number, so the B_SKIP column value is kept as given.
    ''' </summary>
    Private B_SKIP As String
    Private B_PHNO As String
    Private B_LINE3 As Integer
    Private B_NAME As String
    Public Property CB_NAME() As String
        Get
            Return B_NAME
        End Get
        Set(ByVal Value As String)
            B_NAME = Value
        End Set
    End Property
    Public Property CB_PHNO() As String
        Get
            Return B_PHNO
        End Get
        Set(ByVal Value As String)
            B_PHNO = Value
        End Set
    End Property
    Public Property CB_SKIP() As String
        Get
            Return B_SKIP
        End Get
        Set(ByVal Value As String)
            B_SKIP = Value
        End Set
    End Property
    Public Property CB_LINE4() As Integer
        Get
            Return B_LINE4
        End Get
        Set(ByVal Value As Integer)
            B_LINE4 = Value
        End Set
    End Property
    Public Property CB_LINE1() As Integer
        Get
            Return B_LINE1
        End Get
        Set(ByVal Value As Integer)
            B_LINE1 = Value
        End Set
    End Property
    Public Property CB_LINE2() As Integer
        Get
            Return B_LINE2
        End Get
        Set(ByVal Value As Integer)
            B_LINE2 = Value
        End Set
    End Property
    Public Property CB_LINE3() As Integer
        Get
            Return B_LINE3
        End Get
        Set(ByVal Value As Integer)
            B_LINE3 = Value
        End Set
    End Property

 
End Class
