''' <summary>
''' Holds one sales entry as a plain set of read/write properties, each backed by its own private
''' field, with no validation or computation. ClassSalesEntryFn serializes an instance to XML with
''' XmlSerializer before sending it to the server, so the XML element names come from the public
''' property names, not the field names. The class is also filled back from a server lookup in
''' GetTRct, which sets Trhbc, Trhsucod, Trhvn, TrhSupnm and TrhExists and leaves every other
''' property unchanged.
''' </summary>
Public Class ClassSalesEntry
    Private M_Trhtyp As Integer
    Public Property Trhtyp() As Integer
        Get
            Return M_Trhtyp
        End Get
        Set(ByVal Value As Integer)
            M_Trhtyp = Value
        End Set
    End Property

    ''' <summary>
    ''' A Date is a value type, so an unset Trhbilldt is still written to the XML with the type's
    ''' default value rather than left out.
    ''' </summary>
    Private M_Trhbilldt As Date
    Public Property Trhbilldt() As Date
        Get
            Return M_Trhbilldt
        End Get
        Set(ByVal Value As Date)
            M_Trhbilldt = Value
        End Set
    End Property

    ''' <summary>
    ''' Insertdata overwrites this with the server's return value after sending, so a 0 here
    ''' afterwards means the add failed. GetTRct fills it from the oh_Vn column.
    ''' </summary>
    Private M_Trhvn As Double
    Public Property Trhvn() As Double
        Get
            Return M_Trhvn
        End Get
        Set(ByVal Value As Double)
            M_Trhvn = Value
        End Set
    End Property

    ''' <summary>
    ''' GetTRct fills this from the oh_cucod column. Like every String property here, it is Nothing
    ''' until set, and XmlSerializer leaves Nothing strings out of the output.
    ''' </summary>
    Private M_Trhsucod As String
    Public Property Trhsucod() As String
        Get
            Return M_Trhsucod
        End Get
        Set(ByVal Value As String)
            M_Trhsucod = Value
        End Set
    End Property

    ''' <summary>
    ''' GetTRct fills this from the oh_brcod column.
    ''' </summary>
    Private M_Trhbc As String
    Public Property Trhbc() As String
        Get
            Return M_Trhbc
        End Get
        Set(ByVal Value As String)
            M_Trhbc = Value
        End Set
    End Property

    Private M_Trhbillno As String
    Public Property Trhbillno() As String
        Get
            Return M_Trhbillno
        End Get
        Set(ByVal Value As String)
            M_Trhbillno = Value
        End Set
    End Property

    Private M_Tdet As String
    Public Property Tdet() As String
        Get
            Return M_Tdet
        End Get
        Set(ByVal Value As String)
            M_Tdet = Value
        End Set
    End Property

    ''' <summary>
    ''' GetTRct sets this True when the lookup returned at least one row and False when it returned
    ''' none. If the lookup throws, the flag is left unchanged.
    ''' </summary>
    Private M_TrhExists As Boolean
    Public Property TrhExists() As Boolean
        Get
            Return M_TrhExists
        End Get
        Set(ByVal Value As Boolean)
            M_TrhExists = Value
        End Set
    End Property

    ''' <summary>
    ''' These backing fields are declared apart from their properties below. The serialized names
    ''' are those of the properties: for example, M_Brnm appears as TrhBrnm and M_Supnm appears as
    ''' TrhSupnm.
    ''' </summary>
    Private M_TrhAdd As Double
    Private M_TrhLess As Double
    Private M_TrhTot As Double
    Private M_TrhCrp As Integer
    Private M_TrhRtyp As Boolean
    Private M_TrhOrdno As String
    Private M_Supnm As String
    Private M_Brnm As String
    Private M_TrhDisamt As Double
    Private M_TrhTaxamt As Double
    Private M_TrhFri As Double
    Private M_TrhExp As Double
    Private M_odisper As Double
    Private M_Coi As Double
    Private M_Adjdet As String
    Public Property Adjdet() As String
        Get
            Return M_Adjdet
        End Get
        Set(ByVal Value As String)
            M_Adjdet = Value
        End Set
    End Property
    
    Public Property Coi() As Double
        Get
            Return M_Coi
        End Get
        Set(ByVal Value As Double)
            M_Coi = Value
        End Set
    End Property
    Public Property Odisper() As Double
        Get
            Return M_odisper
        End Get
        Set(ByVal Value As Double)
            M_odisper = Value
        End Set
    End Property
    Public Property TrhExp() As Double
        Get
            Return M_TrhExp
        End Get
        Set(ByVal Value As Double)
            M_TrhExp = Value
        End Set
    End Property

    Public Property TrhFri() As Double
        Get
            Return M_TrhFri
        End Get
        Set(ByVal Value As Double)
            M_TrhFri = Value
        End Set
    End Property
    Public Property TrhTaxamt() As Double
        Get
            Return M_TrhTaxamt
        End Get
        Set(ByVal Value As Double)
            M_TrhTaxamt = Value
        End Set
    End Property
    Public Property TrhDisamt() As Double
        Get
            Return M_TrhDisamt
        End Get
        Set(ByVal Value As Double)
            M_TrhDisamt = Value
        End Set
    End Property
    Public Property TrhBrnm() As String
        Get
            Return M_Brnm
        End Get
        Set(ByVal Value As String)
            M_Brnm = Value
        End Set
    End Property
    ''' <summary>
    ''' GetTRct fills this from the cu_name column.
    ''' </summary>
    Public Property TrhSupnm() As String
        Get
            Return M_Supnm
        End Get
        Set(ByVal Value As String)
            M_Supnm = Value
        End Set
    End Property
    Public Property TrhOrdNo() As String
        Get
            Return M_TrhOrdno
        End Get
        Set(ByVal Value As String)
            M_TrhOrdno = Value
        End Set
    End Property
    ''' <summary>
    ''' Being a Boolean, it serializes as true or false and is False until set.
    ''' </summary>
    Public Property TrhRtyp() As Boolean
        Get
            Return M_TrhRtyp
        End Get
        Set(ByVal Value As Boolean)
            M_TrhRtyp = Value
        End Set
    End Property
    Public Property TrhCrp() As Integer
        Get
            Return M_TrhCrp
        End Get
        Set(ByVal Value As Integer)
            M_TrhCrp = Value
        End Set
    End Property
    Public Property TrhTot() As Double
        Get
            Return M_TrhTot
        End Get
        Set(ByVal Value As Double)
            M_TrhTot = Value
        End Set
    End Property
    Public Property TrhAdd() As Double
        Get
            Return M_TrhAdd
        End Get
        Set(ByVal Value As Double)
            M_TrhAdd = Value
        End Set
    End Property
    ''' <summary>
    ''' The property name's casing differs from its field M_TrhLess, and the XML element is named
    ''' Trhless.
    ''' </summary>
    Public Property Trhless() As Double
        Get
            Return M_TrhLess
        End Get
        Set(ByVal Value As Double)
            M_TrhLess = Value
        End Set
    End Property

End Class
