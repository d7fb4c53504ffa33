''' <summary>
''' Holds a salesman record's code, name, SF value, existence flag and edit value as properties that
''' ClassSalesManFn serializes to XML and fills from lookups. The constructor also creates a
''' ClassServer, which is kept in a private field that XmlSerializer does not write.
''' </summary>
<Serializable()> Public Class ClassSalesMan
    Private Srv As ClassServer
    Sub New()
        Srv = New ClassServer
    End Sub
    Private RM_NM As String
    Public Property CRM_NM() As String
        Get
            Return RM_NM
        End Get
        Set(ByVal Value As String)
            RM_NM = Value
        End Set
    End Property
    Private RM_exist As Boolean
    Private RM_COD As String
    Public Property CRM_COD() As String
        Get
            Return RM_COD
        End Get
        Set(ByVal Value As String)
            RM_COD = Value
        End Set
    End Property
    Private RM_SF As String
    Public Property CRM_SF() As String
        Get
            Return RM_SF
        End Get
        Set(ByVal Value As String)
            RM_SF = Value
        End Set
    End Property
    ''' <summary>
    ''' ClassSalesManFn.GetRepMas sets this according to whether its lookup found a row.
    ''' </summary>
    Public Property CRM_EXIST() As Boolean
        Get
            Return RM_exist
        End Get
        Set(ByVal Value As Boolean)
            RM_exist = Value
        End Set
    End Property
    Private RM_EDIT As Integer
    Public Property CEDIT() As Integer
        Get
            Return RM_EDIT
        End Get
        Set(ByVal Value As Integer)
            RM_EDIT = Value
        End Set
    End Property

End Class
