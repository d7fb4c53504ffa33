' Holds one record's code, name, existence flag, an integer edit value and four Double rates. Each
' field is exposed through a property named by adding a C prefix to the field name. Every new
' instance also creates a ClassServer and keeps it in a private field that has no property.
Option Explicit On
<Serializable()> Public Class ClassProcat
    Private Srv As ClassServer
    Private CAT_NM As String
    Private CAT_exist As Boolean
    Private CAT_COD As String
    Private CAT_EDIT As Integer
    Private CAT_WPER As Double
    Private CAT_RPER As Double
    Private CAT_CPER As Double
    Private CAT_NPER As Double

    ''' <summary>
    ''' The constructor is the only place Srv is assigned, so creating a ClassProcat always creates
    ''' a ClassServer as well.
    ''' </summary>
    Public Sub New()
        Srv = New ClassServer
    End Sub
    ''' <summary>
    ''' The four rate properties store any Double as given, with no range check.
    ''' </summary>
    Public Property CCAT_CPER() As Double
        Get
            CCAT_CPER = CAT_CPER
        End Get
        Set(ByVal value As Double)
            CAT_CPER = value
        End Set
    End Property
    Public Property CCAT_NPER() As Double
        Get
            CCAT_NPER = CAT_NPER
        End Get
        Set(ByVal value As Double)
            CAT_NPER = value
        End Set
    End Property
    Public Property CCAT_RPER() As Double
        Get
            CCAT_RPER = CAT_RPER
        End Get
        Set(ByVal value As Double)
            CAT_RPER = value
        End Set
    End Property
    Public Property CCAT_WPER() As Double
        Get
            CCAT_WPER = CAT_WPER
        End Get
        Set(ByVal value As Double)
            CAT_WPER = value
        End Set
    End Property
    Public Property cCAT_cod() As String
        Get
            cCAT_cod = CAT_COD
        End Get
        Set(ByVal value As String)
            CAT_COD = value
        End Set
    End Property
    Public Property cCAT_nm() As String
        Get
            cCAT_nm = CAT_NM
        End Get
        Set(ByVal value As String)
            CAT_NM = value
        End Set
    End Property

    Public Property cCAT_exist() As Boolean
        Get
            cCAT_exist = CAT_exist
        End Get
        Set(ByVal value As Boolean)
            CAT_exist = value
        End Set
    End Property
    Public Property CEDIT() As Integer
        Get
            CEDIT = CAT_EDIT
        End Get
        Set(ByVal value As Integer)
            CAT_EDIT = value
        End Set
    End Property
End Class
