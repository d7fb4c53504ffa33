''' <summary>
''' Holds one scrap record's code, name, description, rate, existence flag and edit value as plain
''' get/set properties with no checks, so any value is stored as given. Serializable, so every
''' private field below is included when an instance is serialized.
''' </summary>
<Serializable()> _
Public Class ClassScrap
    ''' <summary>
    ''' Each instance builds its own ClassServer as it is constructed.
    ''' </summary>
    Private Srv As New ClassServer

    Private MvarNm As String
    ''' <summary>
    ''' Starts False, so a new instance reads as not existing until set.
    ''' </summary>
    Private Mvarexist As Boolean
    Private Mvarcod As String
    Private mvarEdit As Integer
    ''' <summary>
    ''' Starts at 0.0 until ScRate is assigned.
    ''' </summary>
    Private mvarRate As Double
    Private mvarDes As String

    Public Property ScDes() As String
        Get
            Return mvarDes
        End Get
        Set(ByVal Value As String)
            mvarDes = Value
        End Set
    End Property
    Public Property ScRate() As Double
        Get
            Return mvarRate
        End Get
        Set(ByVal Value As Double)
            mvarRate = Value
        End Set
    End Property
    Public Property ScNM() As String
        Get
            Return MvarNm
        End Get
        Set(ByVal Value As String)
            MvarNm = Value
        End Set
    End Property
    Public Property ScCOD() As String
        Get
            Return Mvarcod
        End Get
        Set(ByVal Value As String)
            Mvarcod = Value
        End Set
    End Property
    ''' <summary>
    ''' True only after GetSCRAPMas finds a matching row; False when that lookup returns no rows.
    ''' </summary>
    Public Property ScEXIST() As Boolean
        Get
            Return Mvarexist
        End Get
        Set(ByVal Value As Boolean)
            Mvarexist = Value
        End Set
    End Property
    Public Property CEDIT() As Integer
        Get
            Return mvarEdit
        End Get
        Set(ByVal Value As Integer)
            mvarEdit = Value
        End Set
    End Property
End Class
