' Holds one payment voucher's ledger fields as properties over private fields.
' ClassPayVouFn.GetPayVou fills most of them from the first row the server returns and sets
' VouExists. AddPayVou passes the whole object to XmlSerializer, which writes every public
' read/write property as XML for the server. Properties the lookup does not fill, such as Vouno,
' Det, Coldet, Acuntyp, Leopc and editdata, keep whatever the caller last assigned.
Option Strict Off
Option Explicit On
Imports System.Xml.Serialization
<Serializable()> Public Class ClassPayVou
    Dim mvarAccod As String
    Dim mvarBrCod As String

    Dim mvarRemark As String
    Dim mvarNar As String

    Dim mvarVouno As Double

    Dim mvarDet As String
    Dim mvareditdata As Integer

    Dim mvarVouExists As Boolean
    Dim mvarLern As String
    Dim mvarLeCldt As Date
    Dim mvarLeFlg As String
    Dim mvarLeOpc As String
    Dim mvarLeDt As Date
    Dim mvarLeAmt As Double
    Dim mvarAcnm As String
    Dim mvarBrnm As String
    Dim mvarColdet As String
    Dim mvarAcuntyp As String
    Dim mvarRc As String

    Public Property Rc() As String
        Get
            Rc = mvarRc
        End Get
        Set(ByVal value As String)
            mvarRc = value
        End Set
    End Property
    ''' <summary>
    ''' GetPayVou fills Ledt from le_dt through CDate, which throws on a database null. When that
    ''' happens, the exception is caught there and Brnm, Rc and VouExists are left unset.
    ''' </summary>
    Public Property Ledt() As Date
        Get
            Ledt = mvarLeDt
        End Get
        Set(ByVal value As Date)
            mvarLeDt = value
        End Set
    End Property
    ''' <summary>
    ''' LeCldt takes le_cdt when it holds a value and otherwise repeats le_dt, so a successful
    ''' lookup always assigns it.
    ''' </summary>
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
        Set(ByVal value As String)
            mvarColdet = value
        End Set
    End Property
    Public Property Acnm() As String
        Get
            Acnm = mvarAcnm
        End Get
        Set(ByVal value As String)
            mvarAcnm = value
        End Set
    End Property
    Public Property Acuntyp() As String
        Get
            Acuntyp = mvarAcuntyp
        End Get
        Set(ByVal value As String)
            mvarAcuntyp = value
        End Set
    End Property
    Public Property Brnm() As String
        Get
            Brnm = mvarBrnm
        End Get
        Set(ByVal value As String)
            mvarBrnm = value
        End Set
    End Property
    Public Property Lern() As String
        Get
            Lern = mvarLern
        End Get
        Set(ByVal value As String)
            mvarLern = value
        End Set
    End Property
    Public Property Leflg() As String
        Get
            Leflg = mvarLeFlg
        End Get
        Set(ByVal value As String)
            mvarLeFlg = value
        End Set
    End Property
    Public Property Leopc() As String
        Get
            Leopc = mvarLeOpc
        End Get
        Set(ByVal value As String)
            mvarLeOpc = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is an Integer, but the setter only accepts Short, so the getter's implicit
    ''' narrowing back to Short under Option Strict Off cannot overflow.
    ''' </summary>
    Public Property editdata() As Short
        Get
            editdata = mvareditdata
        End Get
        Set(ByVal value As Short)
            mvareditdata = value
        End Set
    End Property
    Public Property Det() As String
        Get

            Det = mvarDet
        End Get
        Set(ByVal Value As String)
            mvarDet = Value
        End Set
    End Property
    Public Property Nar() As String
        Get

            Nar = mvarNar
        End Get
        Set(ByVal Value As String)
            mvarNar = Value
        End Set
    End Property
    Public Property LeAmt() As Double
        Get

            LeAmt = mvarLeAmt
        End Get
        Set(ByVal Value As Double)
            mvarLeAmt = Value
        End Set
    End Property

    ''' <summary>
    ''' Vouno is a Double to match Get_Vou's return type and GetPayVou's Vn parameter; changing its
    ''' type means changing those signatures as well.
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
    ''' GetPayVou sets this flag to True after copying a found row and to False when no row comes
    ''' back. If an exception stops the copy, the flag keeps its previous value.
    ''' </summary>
    Public Property VouExists() As Boolean
        Get

            VouExists = mvarVouExists
        End Get
        Set(ByVal Value As Boolean)
            mvarVouExists = Value
        End Set
    End Property
End Class
