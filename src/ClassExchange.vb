''' <summary>
''' Stores one record's fields as plain properties: code, branch and name strings, the TrhDt date,
''' the Double values TrhNrt, TrhSrt, TrhMrp and TrhRamt, a Barcode string, detail text and the
''' TrhExists flag. Most of its property names match ClassCompopack. It has a single TrhDt date
''' instead of TrhDtf and TrhDtt, and it adds TrhRamt and Barcode in place of TrhQty and TrhTps.
''' Each property stores its value unchecked, so unset dates keep Date's default and unset strings
''' stay Nothing.
''' </summary>
Public Class ClassExchange
    Private M_TrhDt As Date
    Private M_Trhpmcod As String
    Private M_Trhbc As String
    Private M_Tdet As String
    Private M_TrhExists As Boolean
    Private M_Pmnm As String
    Private M_Brnm As String
    Private M_TrhNrt As Double
    Private M_TrhSrt As Double
    Private M_TrhMrp As Double
    Private M_Ramt As Double
    Private M_Barcode As String
    Public Property Barcode() As String
        Get
            Barcode = M_Barcode
        End Get
        Set(ByVal value As String)
            M_Barcode = value
        End Set
    End Property
    Public Property TrhRamt() As Double
        Get
            TrhRamt = M_Ramt
        End Get
        Set(ByVal value As Double)
            M_Ramt = value
        End Set
    End Property
    Public Property TrhMrp() As Double
        Get
            TrhMrp = M_TrhMrp
        End Get
        Set(ByVal value As Double)
            M_TrhMrp = value
        End Set
    End Property
    Public Property TrhSrt() As Double
        Get
            TrhSrt = M_TrhSrt
        End Get
        Set(ByVal value As Double)
            M_TrhSrt = value
        End Set
    End Property
    Public Property TrhNrt() As Double
        Get
            TrhNrt = M_TrhNrt
        End Get
        Set(ByVal value As Double)
            M_TrhNrt = value
        End Set
    End Property
    Public Property TrhBrnm() As String
        Get
            TrhBrnm = M_Brnm
        End Get
        Set(ByVal Value As String)
            M_Brnm = Value
        End Set
    End Property
    Public Property TrhPmnm() As String
        Get
            TrhPmnm = M_Pmnm
        End Get
        Set(ByVal Value As String)
            M_Pmnm = Value
        End Set
    End Property
    Public Property Tdet() As String
        Get
            Tdet = M_Tdet
        End Get
        Set(ByVal Value As String)
            M_Tdet = Value
        End Set
    End Property

    Public Property TrhExists() As Boolean
        Get
            TrhExists = M_TrhExists
        End Get
        Set(ByVal value As Boolean)
            M_TrhExists = value
        End Set
    End Property
    Public Property TrhDt() As Date
        Get
            TrhDt = M_TrhDt
        End Get
        Set(ByVal value As Date)
            M_TrhDt = value
        End Set
    End Property
    Public Property TrhPmcod() As String
        Get
            TrhPmcod = M_Trhpmcod
        End Get
        Set(ByVal Value As String)
            M_Trhpmcod = Value
        End Set
    End Property
    Public Property Trhbc() As String
        Get
            Trhbc = M_Trhbc
        End Get
        Set(ByVal Value As String)
            M_Trhbc = Value
        End Set
    End Property

End Class
