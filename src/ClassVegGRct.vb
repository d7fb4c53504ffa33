''' <summary>
''' Holds one record's header values as plain get/set properties over private fields, with no checks
''' or logic. Its members match ClassTransfer one for one in name and type. Because nothing here
''' sets a value, a new instance holds the type defaults: Nothing for strings, 0 for numbers, False
''' for the flags and Date's minimum value for Trhbilldt.
''' </summary>
Public Class ClassVegGRct
  ''' <summary>
  ''' Trhtyp is an Integer, while the similarly named TrhRtyp further down is a Boolean, so the two
  ''' are separate values.
  ''' </summary>
  Public Property Trhtyp() As Integer
    Get
      Return M_Trhtyp
    End Get
    Set(ByVal value As Integer)
      M_Trhtyp = value
    End Set
  End Property
  Private M_Trhtyp As Integer

  Public Property Trhbilldt() As Date
    Get
      Return M_Trhbilldt
    End Get
    Set(ByVal value As Date)
      M_Trhbilldt = value
    End Set
  End Property
  Private M_Trhbilldt As Date

  ''' <summary>
  ''' Trhvn is a Double, not an Integer, like the matching property in ClassTransfer that
  ''' ClassTransferFn fills from server replies.
  ''' </summary>
  Public Property Trhvn() As Double
    Get
      Return M_Trhvn
    End Get
    Set(ByVal value As Double)
      M_Trhvn = value
    End Set
  End Property
  Private M_Trhvn As Double

  Public Property Trhsucod() As String
    Get
      Return M_Trhsucod
    End Get
    Set(ByVal value As String)
      M_Trhsucod = value
    End Set
  End Property
  Private M_Trhsucod As String

  Public Property Trhbc() As String
    Get
      Return M_Trhbc
    End Get
    Set(ByVal value As String)
      M_Trhbc = value
    End Set
  End Property
  Private M_Trhbc As String

  Public Property Trhbillno() As String
    Get
      Return M_Trhbillno
    End Get
    Set(ByVal value As String)
      M_Trhbillno = value
    End Set
  End Property
  Private M_Trhbillno As String

  Public Property Tdet() As String
    Get
      Return M_Tdet
    End Get
    Set(ByVal value As String)
      M_Tdet = value
    End Set
  End Property
  Private M_Tdet As String


  ''' <summary>
  ''' Nothing in this class sets TrhExists. Its value depends entirely on whichever caller loads the
  ''' record, in the way GetTRct sets the flag on ClassTransfer.
  ''' </summary>
  Public Property TrhExists() As Boolean
    Get
      Return M_TrhExists
    End Get
    Set(ByVal value As Boolean)
      M_TrhExists = value
    End Set
  End Property
  Private M_TrhExists As Boolean

  Public Property TrhAdd() As Double
    Get
      Return M_TrhAdd
    End Get
    Set(ByVal value As Double)
      M_TrhAdd = value
    End Set
  End Property
  Private M_TrhAdd As Double

  ''' <summary>
  ''' The backing field is named M_TrhLess. VB names ignore case, so Trhless and M_TrhLess are easy
  ''' to confuse when searching.
  ''' </summary>
  Public Property Trhless() As Double
    Get
      Return M_TrhLess
    End Get
    Set(ByVal value As Double)
      M_TrhLess = value
    End Set
  End Property
  Private M_TrhLess As Double


  Public Property TrhTot() As Double
    Get
      Return M_TrhTot
    End Get
    Set(ByVal value As Double)
      M_TrhTot = value
    End Set
  End Property
  Private M_TrhTot As Double

  Public Property TrhCrp() As Integer
    Get
      Return M_TrhCrp
    End Get
    Set(ByVal value As Integer)
      M_TrhCrp = value
    End Set
  End Property
  Private M_TrhCrp As Integer

  Public Property TrhRtyp() As Boolean
    Get
      Return M_TrhRtyp
    End Get
    Set(ByVal value As Boolean)
      M_TrhRtyp = value
    End Set
  End Property
  Private M_TrhRtyp As Boolean
  Public Property TrhOrdNo() As String
    Get
      Return M_TrhOrdno
    End Get
    Set(ByVal value As String)
      M_TrhOrdno = value
    End Set
  End Property
  Private M_TrhOrdno As String


  ''' <summary>
  ''' TrhSupnm and TrhBrnm are backed by M_Supnm and M_Brnm, not by M_Trh-prefixed fields, so a
  ''' search by prefix will miss them.
  ''' </summary>
  Public Property TrhSupnm() As String
    Get
      Return M_Supnm
    End Get
    Set(ByVal value As String)
      M_Supnm = value
    End Set
  End Property
  Private M_Supnm As String
  Public Property TrhBrnm() As String
    Get
      Return M_Brnm
    End Get
    Set(ByVal value As String)
      M_Brnm = value
    End Set
  End Property
  Private M_Brnm As String
  ''' <summary>
  ''' The amount fields below (TrhDisamt through Coi) are stored exactly as assigned. No total is
  ''' derived from them, and TrhTot is not recalculated when they change.
  ''' </summary>
  Public Property TrhDisamt() As Double
    Get
      Return M_TrhDisamt
    End Get
    Set(ByVal value As Double)
      M_TrhDisamt = value
    End Set
  End Property
  Private M_TrhDisamt As Double

  Public Property TrhTaxamt() As Double
    Get
      Return M_TrhTaxamt
    End Get
    Set(ByVal value As Double)
      M_TrhTaxamt = value
    End Set
  End Property
  Private M_TrhTaxamt As Double

  Public Property TrhFri() As Double
    Get
      Return M_TrhFri
    End Get
    Set(ByVal value As Double)
      M_TrhFri = value
    End Set
  End Property
  Private M_TrhFri As Double
  Public Property TrhExp() As Double
    Get
      Return M_TrhExp
    End Get
    Set(ByVal value As Double)
      M_TrhExp = value
    End Set
  End Property
  Private M_TrhExp As Double
  Public Property Odisper() As Double
    Get
      Return M_odisper
    End Get
    Set(ByVal value As Double)
      M_odisper = value
    End Set
  End Property
  Private M_odisper As Double
  Public Property Coi() As Double
    Get
      Return M_Coi
    End Get
    Set(ByVal value As Double)
      M_Coi = value
    End Set
  End Property
  Private M_Coi As Double

  Public Property Adjdet() As String
    Get
      Return M_Adjdet
    End Get
    Set(ByVal value As String)
      M_Adjdet = value
    End Set
  End Property
  Private M_Adjdet As String
End Class
