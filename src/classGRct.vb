''' <summary>
''' Carries one purchase transaction record to and from ClassServer. ClassGRctFn serializes it with
''' XmlSerializer for saves and updates, and fills it from a looked-up header row. Each property
''' simply stores and returns its own private field with no checks. The XML element names therefore
''' come from the property names, not from the fields: M_OldVn is written as OldGrn, for example.
''' TrhExists is set by the lookups to show whether a row was found, and Trhvn receives the voucher
''' number returned by an insert.
''' </summary>
Public Class ClassGRct
#Region "PURCHASE TRHTYPES."
    Private M_Trhtyp As Integer
    Private M_Trhbilldt As Date
    Private M_Trhvn As Double
    Private M_Trhsucod As String
    Private M_Trhbc As String
    Private M_Trhbillno As String
    Private M_Tdet As String
    Private M_TrhExists As Boolean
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
    Private M_OldVn As String
    Property OldGrn() As String
        Get
            Return M_OldVn
        End Get
        Set(ByVal Value As String)
            M_OldVn = Value
        End Set
    End Property
    Property Adjdet() As String
        Get
            Return M_Adjdet
        End Get
        Set(ByVal Value As String)
            M_Adjdet = Value
        End Set
    End Property
    Property Coi() As Double
        Get
            Return M_Coi
        End Get
        Set(ByVal Value As Double)
            M_Coi = Value
        End Set
    End Property

    Property Odisper() As Double
        Get
            Return M_odisper
        End Get
        Set(ByVal Value As Double)
            M_odisper = Value
        End Set
    End Property
    Property TrhExp() As Double
        Get
            Return M_TrhExp
        End Get
        Set(ByVal Value As Double)
            M_TrhExp = Value
        End Set
    End Property
    Property TrhFri() As Double
        Get
            Return M_TrhFri
        End Get
        Set(ByVal Value As Double)
            M_TrhFri = Value
        End Set
    End Property
    Property TrhTaxamt() As Double
        Get
            Return M_TrhTaxamt
        End Get
        Set(ByVal Value As Double)
            M_TrhTaxamt = Value
        End Set
    End Property

    Property TrhDisamt() As Double
        Get
            Return M_TrhDisamt
        End Get
        Set(ByVal Value As Double)
            M_TrhDisamt = Value
        End Set
    End Property
    Property TrhBrnm() As String
        Get
            Return M_Brnm
        End Get
        Set(ByVal Value As String)
            M_Brnm = Value
        End Set
    End Property
    Property TrhSupnm() As String
        Get
            Return M_Supnm
        End Get
        Set(ByVal Value As String)
            M_Supnm = Value
        End Set
    End Property
    Property TrhOrdNo() As String
        Get
            Return M_TrhOrdno
        End Get
        Set(ByVal Value As String)
            M_TrhOrdno = Value
        End Set
    End Property
    Property TrhRtyp() As Boolean
        Get
            Return M_TrhRtyp
        End Get
        Set(ByVal Value As Boolean)
            M_TrhRtyp = Value
        End Set
    End Property
    Property Tdet() As String
        Get
            Return M_Tdet
        End Get
        Set(ByVal Value As String)
            M_Tdet = Value
        End Set
    End Property
    Property TrhExists() As Boolean
        Get
            Return M_TrhExists
        End Get
        Set(ByVal Value As Boolean)
            M_TrhExists = Value
        End Set
    End Property
    Property Trhtyp() As Integer
        Get
            Return M_Trhtyp
        End Get
        Set(ByVal Value As Integer)
            M_Trhtyp = Value
        End Set
    End Property
    Property Trhbilldt() As Date
        Get
            Return M_Trhbilldt
        End Get
        Set(ByVal Value As Date)
            M_Trhbilldt = Value
        End Set
    End Property

    Property TrhCrp() As Integer
        Get
            Return M_TrhCrp
        End Get
        Set(ByVal Value As Integer)
            M_TrhCrp = Value
        End Set
    End Property
    Property TrhTot() As Double
        Get
            Return M_TrhTot
        End Get
        Set(ByVal Value As Double)
            M_TrhTot = Value
        End Set
    End Property

    Property TrhAdd() As Double
        Get
            Return M_TrhAdd
        End Get
        Set(ByVal Value As Double)
            M_TrhAdd = Value
        End Set
    End Property

    Property Trhless() As Double
        Get
            Return M_TrhLess
        End Get
        Set(ByVal Value As Double)
            M_TrhLess = Value
        End Set
    End Property

    Property Trhvn() As Double
        Get
            Return M_Trhvn
        End Get
        Set(ByVal Value As Double)
            M_Trhvn = Value
        End Set
    End Property
    Property Trhsucod() As String
        Get
            Return M_Trhsucod
        End Get
        Set(ByVal Value As String)
            M_Trhsucod = Value
        End Set
    End Property

    Property Trhbc() As String
        Get
            Return M_Trhbc
        End Get
        Set(ByVal Value As String)
            M_Trhbc = Value
        End Set
    End Property

    Property Trhbillno() As String
        Get
            Return M_Trhbillno
        End Get
        Set(ByVal Value As String)
            M_Trhbillno = Value
        End Set
    End Property
#End Region
    Private m_Acpostdet As String
    Property Acpostdet() As String
        Get
            Return m_Acpostdet
        End Get
        Set(ByVal Value As String)
            m_Acpostdet = Value
        End Set
    End Property
End Class
