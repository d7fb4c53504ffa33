' Holds the fields of one company record for ClassCompanyFn, which serializes it to XML for its
' two insert calls and fills it in GetComMas. Only the public properties become XML elements;
' XmlSerializer skips the private fields, Srv included. Each property stores its value as given.
' CCM_EXIST reports whether the last GetComMas call found a row.
Imports System.Xml.Serialization

Public Class ClassCompany
    ''' <summary>
    ''' Every ClassCompany builds its own ClassServer when it is constructed, including instances
    ''' made only to carry data.
    ''' </summary>
    Private Srv As New ClassServer 'FOR CALLING SERVICE FUNCTIONS
    Private CM_NM As String
    Private CM_exist As Boolean
    Private CM_COD As String
    Private CM_SF As String
    Private CM_RCK As String
    Private CM_LOC As String
    ''' <summary>
    ''' Exposed as CCM_EDIT. GetComMas never sets it, so it keeps whatever value the caller
    ''' assigned.
    ''' </summary>
    Private CM_EDIT As Int32


    Public Property CCM_LOC() As String
        Get
            Return CM_LOC
        End Get
        Set(ByVal value As String)
            CM_LOC = value
        End Set
    End Property
    Public Property CCM_RCK() As String
        Get
            Return CM_RCK
        End Get
        Set(ByVal value As String)
            CM_RCK = value
        End Set
    End Property
    Public Property CCM_SF() As String
        Get
            Return CM_SF
        End Get
        Set(ByVal value As String)
            CM_SF = value
        End Set
    End Property

    Public Property CCM_NM() As String
        Get
            Return CM_NM
        End Get
        Set(ByVal value As String)
            CM_NM = value
        End Set
    End Property
    Public Property CCM_COD() As String
        Get
            Return CM_COD
        End Get
        Set(ByVal value As String)
            CM_COD = value
        End Set
    End Property
    ''' <summary>
    ''' GetComMas sets this True or False, and sets it False after an exception too. As a public
    ''' property it is also written into the XML that both insert methods send.
    ''' </summary>
    Public Property CCM_EXIST() As Boolean
        Get
            Return CM_exist
        End Get
        Set(ByVal value As Boolean)
            CM_exist = value
        End Set
    End Property
    Public Property CCM_EDIT() As Int32
        Get
            Return CM_EDIT
        End Get
        Set(ByVal value As Int32)
            CM_EDIT = value
        End Set
    End Property

End Class
