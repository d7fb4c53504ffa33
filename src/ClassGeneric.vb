' Holds one generic master record as plain properties so that ClassGenericFn can turn it into XML
' for the server and fill it back from a looked-up row. XmlSerializer writes only the public
' read/write properties, so the private fields, including Srv, do not appear in the XML. cge_exist
' is the flag a lookup uses to report whether a row was found.
Imports System.Xml.Serialization
''' <summary>
''' Serializable affects only runtime serialization. The XML path relies on the implicit public
''' parameterless constructor and the public properties instead.
''' </summary>
<Serializable()> _
Public Class ClassGeneric
    ''' <summary>
    ''' A new ClassServer is created for every record object, although no member of this class calls
    ''' it.
    ''' </summary>
    Private Srv As ClassServer = New ClassServer
    Private GE_ID As Integer
    Private GE_NM As String
    ''' <summary>
    ''' GetGenMas sets this to True when a row came back, and to False when no row came back or an
    ''' exception occurred.
    ''' </summary>
    Private GE_exist As Boolean
    Private GE_COD As String
    Private GE_GC As String
    Private GE_OL As Double
    Private GE_SCH As String
    Private GE_EDIT As Integer
    Public Property cge_sch() As String
        Get
            Return GE_SCH
        End Get
        Set(ByVal Value As String)
            GE_SCH = Value
        End Set
    End Property
    Public Property cge_ol() As Double
        Get
            Return GE_OL
        End Get
        Set(ByVal Value As Double)
            GE_OL = Value
        End Set
    End Property
    Public Property cge_gc() As String
        Get
            Return GE_GC
        End Get
        Set(ByVal Value As String)
            GE_GC = Value
        End Set
    End Property
    Public Property cge_cod() As String
        Get
            Return GE_COD
        End Get
        Set(ByVal Value As String)
            GE_COD = Value
        End Set
    End Property
    Public Property cge_nm() As String
        Get
            Return GE_NM
        End Get
        Set(ByVal Value As String)
            GE_NM = Value
        End Set
    End Property
    Public Property cge_exist() As Boolean
        Get
            Return GE_exist
        End Get
        Set(ByVal Value As Boolean)
            GE_exist = Value
        End Set
    End Property
    Public Property cge_id() As Integer
        Get
            Return GE_ID
        End Get
        Set(ByVal Value As Integer)
            GE_ID = Value
        End Set
    End Property
    Public Property CEDIT() As Integer
        Get
            Return GE_EDIT
        End Get
        Set(ByVal Value As Integer)
            GE_EDIT = Value
        End Set
    End Property
End Class
