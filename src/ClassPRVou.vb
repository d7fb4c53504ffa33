''' <summary>
''' Carries one voucher's data between forms and the server. It has only get/set properties, with no
''' validation or defaults beyond those of the field types.
''' </summary>
<Serializable()> Public Class ClassPRVou
    ''' <summary>
    ''' Because the class is marked Serializable, runtime serialization stores each of these private
    ''' fields under its own name. Renaming, retyping or removing a field therefore changes the
    ''' stored form, even when the property names stay the same.
    ''' </summary>
    Private mvarBrCod As String
    Private mvarRemark As String
    Private mvarNar As String
    ''' <summary>
    ''' A Double holds whole numbers exactly only up to 2^53 (9,007,199,254,740,992), so a larger
    ''' voucher number is rounded to a nearby value. A fractional part set here is kept as is.
    ''' </summary>
    Private mvarVouno As Double
    Private mvarDet As String
    Private mvareditdata As Integer
    Private mvarVouExists As Boolean

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. VB's &amp; and = treat Nothing as
    ''' "", but calling a String member such as Trim or Length on an unset property throws
    ''' NullReferenceException.
    ''' </summary>
    Private mvarLern As String
    Private mvarLeCldt As Date
    Private mvarLeFlg As String
    Private mvarLeOpc As String
    ''' <summary>
    ''' Date is a value type, so Ledt and LeCldt never hold Nothing. In VB, comparing a Date with =
    ''' Nothing compares it against Date.MinValue, so that test is true for an unset date and also
    ''' for one deliberately set to that value.
    ''' </summary>
    Private mvarLeDt As Date
    ''' <summary>
    ''' Amounts are binary Double, so decimal fractions are approximate: 0.1 + 0.2 gives
    ''' 0.30000000000000004. Totals built from LeAmt need rounding before they are compared or
    ''' shown.
    ''' </summary>
    Private mvarLeAmt As Double
    Private mvarAcnm As String
    Private mvarBrnm As String
    Private mvarColdet As String
    Private mvarAcuntyp As String
    Private mvarRc As String
    ''' <summary>
    ''' Kept as text rather than Date; nothing here parses or checks it.
    ''' </summary>
    Private mvarBdt As String


    Public Property Bdt() As String
        Get
            Return mvarBdt
        End Get
        Set(ByVal Value As String)
            mvarBdt = Value
        End Set
    End Property

    Public Property Rc() As String
        Get
            Return mvarRc
        End Get
        Set(ByVal Value As String)
            mvarRc = Value
        End Set
    End Property
    ''' <summary>
    ''' If never set, this and LeCldt hold Date.MinValue.
    ''' </summary>
    Public Property Ledt() As Date
        Get
            Return mvarLeDt
        End Get
        Set(ByVal Value As Date)
            mvarLeDt = Value
        End Set
    End Property
    Public Property LeCldt() As Date
        Get
            Return mvarLeCldt
        End Get
        Set(ByVal Value As Date)
            mvarLeCldt = Value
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

    Public Property Acnm() As String
        Get
            Return mvarAcnm
        End Get
        Set(ByVal Value As String)
            mvarAcnm = Value
        End Set
    End Property
    Public Property Acuntyp() As String
        Get
            Return mvarAcuntyp
        End Get
        Set(ByVal Value As String)
            mvarAcuntyp = Value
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


    Public Property Lern() As String
        Get
            Return mvarLern
        End Get
        Set(ByVal Value As String)
            mvarLern = Value
        End Set
    End Property
    Public Property Leflg() As String
        Get
            Return mvarLeFlg
        End Get
        Set(ByVal Value As String)
            mvarLeFlg = Value
        End Set
    End Property
    Public Property Leopc() As String
        Get
            Return mvarLeOpc
        End Get
        Set(ByVal Value As String)
            mvarLeOpc = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as Integer but exposed as Short. Since the setter accepts only Short, the CShort in
    ''' the getter cannot overflow for values set through this property.
    ''' </summary>
    Public Property editdata() As Short
        Get
            Return CShort(mvareditdata)
        End Get
        Set(ByVal Value As Short)
            ' A Short always fits in the Integer field, so this assignment widens without any
            ' check or loss.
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
    Public Property LeAmt() As Double
        Get
            Return mvarLeAmt
        End Get
        Set(ByVal Value As Double)
            mvarLeAmt = Value
        End Set
    End Property
    Public Property Vouno() As Double
        Get
            Return mvarVouno
        End Get
        Set(ByVal Value As Double)
            mvarVouno = Value
        End Set
    End Property
    Public Property Remark() As String
        Get
            Return mvarRemark
        End Get
        Set(ByVal Value As String)
            mvarRemark = Value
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
    Private mvarAccod As String
    ''' <summary>
    ''' Accod's field is declared here rather than with the others, but runtime serialization keys
    ''' each field by name, so this placement does not affect the stored form.
    ''' </summary>
    Public Property Accod() As String
        Get
            Return mvarAccod
        End Get
        Set(ByVal Value As String)
            mvarAccod = Value
        End Set
    End Property
    ''' <summary>
    ''' False until set. Nothing in this class sets it from data.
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
