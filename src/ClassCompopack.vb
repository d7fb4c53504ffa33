''' <summary>
''' Holds one combo-pack row for ClassCombopackFn. Insertdata serializes its public properties to
''' XML. Getcombopack fills TrhPmcod, TrhDtf, TrhDtt, TrhNrt, TrhSrt, TrhMrp and TrhPmnm from the
''' first returned row. It also sets TrhExists True when a row came back and False when none did.
''' TrhQty, TrhTps, TrhBrnm, Tdet and Trhbc are never filled by that lookup and are left to the
''' caller. Each property stores its value unchecked, so unset dates keep Date's default and unset
''' strings stay Nothing.
''' </summary>
Public Class ClassCompopack
    Private M_Trhpmcod As String
    Private M_Trhbc As String
    Private M_Tdet As String
    Private M_TrhExists As Boolean
    Private M_TrhQty As Double
    Private M_Pmnm As String
    Private M_Brnm As String
    Private M_TrhNrt As Double
    Private M_TrhSrt As Double
    Private M_TrhMrp As Double
    Private M_trhTps As Double
    Private M_trhDtf As Date
    Private M_TrhDtt As Date

    Public Property TrhDtt() As Date
        Get
            TrhDtt = M_TrhDtt
        End Get
        Set(ByVal value As Date)
            M_TrhDtt = value
        End Set
    End Property
    Public Property TrhDtf() As Date
        Get
            TrhDtf = M_trhDtf
        End Get
        Set(ByVal value As Date)
            M_trhDtf = value
        End Set
    End Property
    Public Property TrhTps() As Double
        Get
            TrhTps = M_trhTps
        End Get
        Set(ByVal value As Double)
            M_trhTps = value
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
    Public Property TrhQty() As Double
        Get
            TrhQty = M_TrhQty
        End Get
        Set(ByVal value As Double)
            M_TrhQty = value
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
