' Holds one receipt voucher header as public read/write properties over private fields.
' ClassRctVouFn.GetRctVou fills it from the server's first header row and sets VouExists.
' AddRctVou serializes the whole object with XmlSerializer, so every public property, VouExists
' included, becomes an XML element named after the property. The class has no constructor of its
' own, so it keeps the implicit parameterless one that XmlSerializer needs. A property that is
' never set goes out with its default: Nothing for strings, zero for numbers and the minimum Date
' for dates.
Imports System.Xml.Serialization

<Serializable()>
Public Class ClassRctVou
    Private mvarAccod As String
    Private mvarBrCod As String
    Private mvarRemark As String
    Private mvarNar As String
    Private mvarVouno As Double
    Private mvarDet As String
    Private mvareditdata As Integer
    Private mvarVouExists As Boolean
    Private mvarLern As String
    ''' <summary>
    ''' Loaded from le_cdt by GetRctVou, which converts it with CDate and does not check for null.
    ''' </summary>
    Private mvarLeCldt As Date
    Private mvarLeFlg As String
    Private mvarLeOpc As String
    ''' <summary>
    ''' Loaded from le_dt. It is serialized next to LeCldt, so both dates reach the server in the
    ''' same XML.
    ''' </summary>
    Private mvarLeDt As Date
    Private mvarLeAmt As Double
    Private mvarAcnm As String
    Private mvarBrnm As String
    Private mvarColdet As String
    Private mvarAcuntyp As String
    ''' <summary>
    ''' Loaded from the le_rc column.
    ''' </summary>
    Private mvarRc As String

    Public Property Rc() As String
        Get
            Return mvarRc
        End Get
        Set(ByVal value As String)
            mvarRc = value
        End Set
    End Property

    Public Property Ledt() As Date
        Get
            Return mvarLeDt
        End Get
        Set(ByVal value As Date)
            mvarLeDt = value
        End Set
    End Property
    Public Property LeCldt() As Date
        Get
            Return mvarLeCldt
        End Get
        Set(ByVal value As Date)
            mvarLeCldt = value
        End Set
    End Property
    Public Property Coldet() As String
        Get
            Return mvarColdet
        End Get
        Set(ByVal value As String)
            mvarColdet = value
        End Set
    End Property

    Public Property Acnm() As String
        Get
            Return mvarAcnm
        End Get
        Set(ByVal value As String)
            mvarAcnm = value
        End Set
    End Property
    Public Property Acuntyp() As String
        Get
            Return mvarAcuntyp
        End Get
        Set(ByVal value As String)
            mvarAcuntyp = value
        End Set
    End Property
    Public Property Brnm() As String
        Get
            Return mvarBrnm
        End Get
        Set(ByVal value As String)
            mvarBrnm = value
        End Set
    End Property
    Public Property Lern() As String
        Get
            Return mvarLern
        End Get
        Set(ByVal value As String)
            mvarLern = value
        End Set
    End Property
    Public Property Leflg() As String
        Get
            Return mvarLeFlg
        End Get
        Set(ByVal value As String)
            mvarLeFlg = value
        End Set
    End Property
    Public Property Leopc() As String
        Get
            Return mvarLeOpc
        End Get
        Set(ByVal value As String)
            mvarLeOpc = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is an Integer but the property is a Short. Because the only writer is this
    ''' Short setter, the stored value stays within Short range, so the CShort in the getter cannot
    ''' overflow.
    ''' </summary>
    Public Property editdata() As Short
        Get
            Return CShort(mvareditdata)
        End Get
        Set(ByVal value As Short)
            mvareditdata = value
        End Set
    End Property
    ''' <summary>
    ''' This property is part of the serialized XML. AddRctVou also passes a separate Det string to
    ''' the server as its own argument.
    ''' </summary>
    Public Property Det() As String
        Get
            Return mvarDet
        End Get
        Set(ByVal value As String)
            mvarDet = value
        End Set
    End Property
    Public Property Nar() As String
        Get
            Return mvarNar
        End Get
        Set(ByVal value As String)
            mvarNar = value
        End Set
    End Property
    Public Property LeAmt() As Double
        Get
            Return mvarLeAmt
        End Get
        Set(ByVal value As Double)
            mvarLeAmt = value
        End Set
    End Property
    ''' <summary>
    ''' A Double like the voucher numbers that Get_Vou and GetRctVou pass around.
    ''' </summary>
    Public Property Vouno() As Double
        Get
            Return mvarVouno
        End Get
        Set(ByVal value As Double)
            mvarVouno = value
        End Set
    End Property
    Public Property Remark() As String
        Get
            Return mvarRemark
        End Get
        Set(ByVal value As String)
            mvarRemark = value
        End Set
    End Property
    Public Property Brcod() As String
        Get
            Return mvarBrCod
        End Get
        Set(ByVal value As String)
            mvarBrCod = value
        End Set
    End Property

    Public Property Accod() As String
        Get
            Return mvarAccod
        End Get
        Set(ByVal value As String)
            mvarAccod = value
        End Set
    End Property

    ''' <summary>
    ''' True only after GetRctVou finds a header row and False when the header table is empty. It
    ''' keeps its previous value when the lookup throws.
    ''' </summary>
    Public Property VouExists() As Boolean
        Get
            Return mvarVouExists
        End Get
        Set(ByVal value As Boolean)
            mvarVouExists = value
        End Set
    End Property
End Class
