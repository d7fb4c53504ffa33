''' <summary>
''' Carries one record's fields to and from the server: ClassCLVouFn.AddCLVou serializes it to XML,
''' and GetCLVou fills Ledt, Brcod, Brnm and VouExists from the first returned row. Each property
''' reads or writes its own private field with no checks, so unset strings stay Nothing and unset
''' dates stay at Date's default. The XML that AddCLVou sends is built from the public property
''' names and types, so renaming or retyping a property changes what the server is handed.
''' </summary>
<Serializable()>
Public Class ClassCLVou
    Private mvarAccod As String
    Private mvarBrCod As String
    Private mvarRemark As String
    Private mvarNar As String
    Private mvarVouno As Double
    Private mvarDet As String
    ''' <summary>
    ''' Stored as Integer but reached only through the Int16 editdata property, so only values from
    ''' -32768 to 32767 are ever written here.
    ''' </summary>
    Private mvareditdata As Integer
    Private mvarVouExists As Boolean
    Private mvarLern As String
    ''' <summary>
    ''' Separate from mvarLeDt: LeCldt and Ledt are two independent dates, and GetCLVou fills only
    ''' Ledt.
    ''' </summary>
    Private mvarLeCldt As Date
    Private mvarLeFlg As String
    Private mvarLeOpc As String
    Private mvarLeDt As Date
    Private mvarLeAmt As Double
    Private mvarAcnm As String
    Private mvarBrnm As String
    Private mvarColdet As String
    Private mvarAcuntyp As String
    Private mvarRc As String
    Private mvarBdt As String

    Public Property Bdt() As String
        Get
            Bdt = mvarBdt
        End Get
        Set(ByVal value As String)
            mvarBdt = value
        End Set
    End Property
    Public Property Rc() As String
        Get
            Rc = mvarRc
        End Get
        Set(ByVal value As String)
            mvarRc = value
        End Set
    End Property
    ''' <summary>
    ''' The property is named Ledt although its field is mvarLeDt. GetCLVou assigns the le_dt column
    ''' here without any null wrapper, so a null in that column makes the whole lookup fail.
    ''' </summary>
    Public Property Ledt() As Date
        Get
            Ledt = mvarLeDt
        End Get
        Set(ByVal value As Date)
            mvarLeDt = value
        End Set
    End Property
    Public Property LeCldt() As Date
        Get
            LeCldt = mvarLeCldt
        End Get
        Set(ByVal value As Date)
            mvarLeCldt = value
        End Set
    End Property
    Public Property Coldet() As String
        Get
            Coldet = mvarColdet
        End Get
        Set(value As String)
            mvarColdet = value
        End Set
    End Property
    Public Property Acnm() As String
        Get
            Acnm = mvarAcnm
        End Get
        Set(value As String)
            mvarAcnm = value
        End Set
    End Property
    Public Property Acuntyp() As String
        Get
            Acuntyp = mvarAcuntyp
        End Get
        Set(value As String)
            mvarAcuntyp = value
        End Set
    End Property
    Public Property Brnm() As String
        Get
            Brnm = mvarBrnm
        End Get
        Set(value As String)
            mvarBrnm = value
        End Set
    End Property

    Public Property Lern() As String
        Get
            Lern = mvarLern
        End Get
        Set(value As String)
            mvarLern = value
        End Set
    End Property
    Public Property Leflg() As String
        Get
            Leflg = mvarLeFlg
        End Get
        Set(value As String)
            mvarLeFlg = value
        End Set
    End Property
    Public Property Leopc() As String
        Get
            Leopc = mvarLeOpc
        End Get
        Set(value As String)
            mvarLeOpc = value
        End Set
    End Property
    ''' <summary>
    ''' The setter widens the Int16 into the Integer field and the getter narrows it back. Because
    ''' this setter is the only writer, the narrowing cannot overflow; for example, setting 1 stores
    ''' 1 and reads back 1.
    ''' </summary>
    Public Property editdata() As Int16
        Get
            editdata = mvareditdata
        End Get
        Set(value As Int16)
            mvareditdata = value
        End Set
    End Property

    Public Property Det() As String
        Get
            Det = mvarDet
        End Get
        Set(value As String)
            mvarDet = value
        End Set
    End Property
    Public Property Nar() As String
        Get
            Nar = mvarNar
        End Get
        Set(value As String)
            mvarNar = value
        End Set
    End Property

    Public Property LeAmt() As Double
        Get
            LeAmt = mvarLeAmt
        End Get
        Set(value As Double)
            mvarLeAmt = value
        End Set
    End Property
    ''' <summary>
    ''' Held as a Double, the same type that GetCLVou takes for its lookup number and that Get_Vou
    ''' returns.
    ''' </summary>
    Public Property Vouno() As Double
        Get
            Vouno = mvarVouno
        End Get
        Set(ByVal value As Double)
            mvarVouno = value
        End Set
    End Property

    Public Property Remark() As String
        Get
            Remark = mvarRemark
        End Get
        Set(ByVal value As String)
            mvarRemark = value
        End Set
    End Property
    Public Property Brcod() As String
        Get
            Brcod = mvarBrCod
        End Get
        Set(ByVal Value As String)
            mvarBrCod = Value
        End Set
    End Property
    Public Property Accod() As String
        Get
            Accod = mvarAccod
        End Get
        Set(ByVal Value As String)
            mvarAccod = Value
        End Set
    End Property

    ''' <summary>
    ''' GetCLVou sets this True when the lookup returned a row and False when it returned none. As a
    ''' public read/write property, it is also written into the XML that AddCLVou sends.
    ''' </summary>
    Public Property VouExists() As Boolean
        Get
            VouExists = mvarVouExists
        End Get
        Set(ByVal value As Boolean)
            mvarVouExists = value
        End Set
    End Property

End Class
