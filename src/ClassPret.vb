''' <summary>
''' Holds the header of one purchase return as properties over private fields. ClassPretFn
''' serializes the whole object with XmlSerializer for both insert and update, so every public
''' read/write property here becomes an XML element the server receives. Renaming a property
''' therefore changes the element name sent. GetTRct fills a subset of the properties from the first
''' row of its lookup.
''' </summary>
Public Class ClassPret
    Dim M_Trhtyp As Integer
    Dim M_Trhbilldt As Date
    Dim M_Trhvn As Double
    Dim M_Trhsucod As String
    Dim M_Trhbc As String
    Dim M_Trhbillno As String
    Dim M_Tdet As String
    Dim M_TrhExists As Boolean
    Dim M_TrhAdd As Double
    Dim M_TrhLess As Double
    Dim M_TrhTot As Double
    Dim M_TrhCrp As Integer
    Dim M_TrhRtyp As Boolean
    Dim M_TrhOrdno As String

    Dim M_Supnm As String
    Dim M_Brnm As String
    Dim M_TrhDisamt As Double
    Dim M_TrhTaxamt As Double
    Dim M_TrhFri As Double
    Dim M_TrhExp As Double
    Dim M_odisper As Double
    Dim M_Coi As Double
    Dim M_Adjdet As String
    ''' <summary>
    ''' Adjdet, like Coi, TrhDisamt, TrhTot, TrhCrp, TrhRtyp and Tdet, is not filled by GetTRct. It
    ''' keeps whatever the caller set and is still serialized on insert or update.
    ''' </summary>
    Public Property Adjdet() As String
        Get
            Adjdet = M_Adjdet
        End Get
        Set(ByVal value As String)
            M_Adjdet = value
        End Set
    End Property
    Public Property Coi() As Double
        Get
            Coi = M_Coi
        End Get
        Set(ByVal value As Double)
            M_Coi = value
        End Set
    End Property
    ''' <summary>
    ''' Odisper is read from the Trh_odis column rather than a column matching its own name, so any
    ''' rename must follow the mapping in GetTRct.
    ''' </summary>
    Public Property Odisper() As Double
        Get
            Odisper = M_odisper
        End Get
        Set(ByVal value As Double)
            M_odisper = value
        End Set
    End Property
    Public Property TrhExp() As Double
        Get
            TrhExp = M_TrhExp
        End Get
        Set(ByVal value As Double)
            M_TrhExp = value
        End Set
    End Property
    ''' <summary>
    ''' TrhFri and TrhTaxamt come from the columns Trh_FRI and Trh_TAXAMT. DataRow lookups by column
    ''' name ignore case when the name is unambiguous.
    ''' </summary>
    Public Property TrhFri() As Double
        Get
            TrhFri = M_TrhFri
        End Get
        Set(ByVal value As Double)
            M_TrhFri = value
        End Set
    End Property
    Public Property TrhTaxamt() As Double
        Get
            TrhTaxamt = M_TrhTaxamt
        End Get
        Set(ByVal value As Double)
            M_TrhTaxamt = value
        End Set
    End Property
    Public Property TrhDisamt() As Double
        Get
            TrhDisamt = M_TrhDisamt
        End Get
        Set(ByVal value As Double)
            M_TrhDisamt = value
        End Set
    End Property

    ''' <summary>
    ''' GetTRct always sets this to an empty string rather than reading a column, so after a lookup
    ''' it is empty.
    ''' </summary>
    Public Property TrhBrnm() As String
        Get
            TrhBrnm = M_Brnm
        End Get
        Set(ByVal value As String)
            M_Brnm = value
        End Set
    End Property
    Public Property TrhSupnm() As String
        Get
            TrhSupnm = M_Supnm
        End Get
        Set(ByVal value As String)
            M_Supnm = value
        End Set
    End Property
    Public Property TrhOrdNo() As String
        Get
            TrhOrdNo = M_TrhOrdno
        End Get
        Set(ByVal value As String)
            M_TrhOrdno = value
        End Set
    End Property


    Public Property TrhRtyp() As Boolean
        Get
            TrhRtyp = M_TrhRtyp
        End Get
        Set(ByVal value As Boolean)
            M_TrhRtyp = value
        End Set
    End Property

    Public Property Tdet() As String
        Get
            Tdet = M_Tdet
        End Get
        Set(ByVal value As String)
            M_Tdet = value
        End Set
    End Property
    ''' <summary>
    ''' GetTRct sets this to True once the found row's fields are copied and to False when no row
    ''' comes back.
    ''' </summary>
    Public Property TrhExists() As Boolean
        Get
            TrhExists = M_TrhExists
        End Get
        Set(ByVal value As Boolean)
            M_TrhExists = value
        End Set
    End Property
    ''' <summary>
    ''' Filled through CInt, which rounds a fractional value to the nearest even integer at a half;
    ''' for example, 2.5 becomes 2.
    ''' </summary>
    Public Property Trhtyp() As Integer
        Get
            Trhtyp = M_Trhtyp
        End Get
        Set(ByVal value As Integer)
            M_Trhtyp = value
        End Set
    End Property
    ''' <summary>
    ''' Read via CDate from Trh_bdt, which throws on a database null. GetTRct then skips the rest of
    ''' the copy, and TrhExists keeps its previous value.
    ''' </summary>
    Public Property Trhbilldt() As Date
        Get
            Trhbilldt = M_Trhbilldt
        End Get
        Set(ByVal value As Date)
            M_Trhbilldt = value
        End Set
    End Property
    Public Property TrhCrp() As Integer
        Get
            TrhCrp = M_TrhCrp
        End Get
        Set(ByVal value As Integer)
            M_TrhCrp = value
        End Set
    End Property

    Public Property TrhTot() As Double
        Get
            TrhTot = M_TrhTot
        End Get
        Set(ByVal value As Double)
            M_TrhTot = value
        End Set
    End Property


    Public Property TrhAdd() As Double
        Get
            TrhAdd = M_TrhAdd
        End Get
        Set(ByVal value As Double)
            M_TrhAdd = value
        End Set
    End Property

    Public Property Trhless() As Double
        Get
            Trhless = M_TrhLess
        End Get
        Set(ByVal value As Double)
            M_TrhLess = value
        End Set
    End Property
    ''' <summary>
    ''' Insertdata overwrites Trhvn with the server's return value after every insert, including 0
    ''' when the insert reports failure.
    ''' </summary>
    Public Property Trhvn() As Double
        Get
            Trhvn = M_Trhvn
        End Get
        Set(ByVal value As Double)
            M_Trhvn = value
        End Set
    End Property
    Public Property Trhsucod() As String
        Get
            Trhsucod = M_Trhsucod
        End Get
        Set(ByVal value As String)
            M_Trhsucod = value
        End Set
    End Property

    Public Property Trhbc() As String
        Get
            Trhbc = M_Trhbc
        End Get
        Set(ByVal value As String)
            M_Trhbc = value
        End Set
    End Property

    Public Property Trhbillno() As String
        Get
            Trhbillno = M_Trhbillno
        End Get
        Set(ByVal value As String)
            M_Trhbillno = value
        End Set
    End Property
End Class
