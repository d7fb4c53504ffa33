''' <summary>
''' Holds the fields of one voucher record as plain read/write properties with no checks. ClassSRFn
''' serializes an instance to XML with XmlSerializer before sending it to the server, and fills
''' Brcod, Nar, Ledt, Brnm and VouExists from the first row a lookup returns.
''' </summary>
<Serializable()> Public Class ClassSR
    Private mvarBrCod As String 'local copy
    Private mvarNar As String
    Private mvarVouno As Double
    Private mvarDet As String
    ''' <summary>
    ''' Backing field for editdata; declared Integer, but it is only assigned through the Short
    ''' setter, so it always holds a value in Short range.
    ''' </summary>
    Dim mvareditdata As Integer
    Private mvarVouExists As Boolean 'local copy

    Private mvarLeDt As Date
    Private mvarBrnm As String
    Private mvarColdet As String

    Public Property Ledt() As Date
        Get
            Return mvarLeDt
        End Get
        Set(ByVal Value As Date)
            mvarLeDt = Value
        End Set
    End Property
    Public Property Coldet() As String
        Get
            Return mvarColdet
        End Get
        Set(ByVal Value As String)
            mvarColdet = Value
        End Set
    End Property
    Public Property Brnm() As String
        Get
            Return mvarBrnm
        End Get
        Set(ByVal Value As String)
            mvarBrnm = Value
        End Set
    End Property
    Public Property editdata() As Short
        Get
            Return mvareditdata
        End Get
        Set(ByVal Value As Short)
            mvareditdata = Value
        End Set
    End Property
    Public Property Det() As String
        Get
            Return mvarDet
        End Get
        Set(ByVal Value As String)
            mvarDet = Value
        End Set
    End Property
    Public Property Nar() As String
        Get
            Return mvarNar
        End Get
        Set(ByVal Value As String)
            mvarNar = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as Double; GetSRv receives the number to look up as a separate argument and does not
    ''' write it back here.
    ''' </summary>
    Public Property Vouno() As Double
        Get
            Return mvarVouno
        End Get
        Set(ByVal Value As Double)
            mvarVouno = Value
        End Set
    End Property
    Public Property Brcod() As String
        Get
            Return mvarBrCod
        End Get
        Set(ByVal Value As String)
            mvarBrCod = Value
        End Set
    End Property
    ''' <summary>
    ''' Set by ClassSRFn.GetSRv: True when the voucher lookup returned at least one row, False when
    ''' it returned none.
    ''' </summary>
    Public Property VouExists() As Boolean
        Get
            Return mvarVouExists
        End Get
        Set(ByVal Value As Boolean)
            mvarVouExists = Value
        End Set
    End Property

End Class
