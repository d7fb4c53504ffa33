''' <summary>
''' Holds the values of one bill as a flat set of read/write properties, each backed by a private
''' mvar field. No property validates, rounds or recomputes anything, so totals, balances, discounts
''' and rates agree only if the code that sets them keeps them so. Fields start at their type
''' defaults: 0 for numbers, False for BillExists, Nothing for strings and Date.MinValue for the two
''' Date properties.
''' </summary>
Public Class ClassBilling
    Private mvarftyp As Integer
    Public Property Ftyp() As Integer
        Get
            Return mvarftyp
        End Get
        Set(ByVal Value As Integer)
            mvarftyp = Value
        End Set
    End Property
    ''' <summary>
    ''' mvarCEss2 and mvarCess are distinct fields despite VB's case-insensitivity, because the
    ''' trailing 2 makes the names differ; Cess2 and Cess never share storage.
    ''' </summary>
    Private mvarCEss2 As Double
    Public Property Cess2() As Double
        Get
            Return mvarCEss2
        End Get
        Set(ByVal Value As Double)
            mvarCEss2 = Value
        End Set
    End Property
    Private mvarCess As Double
    Public Property Cess() As Double
        Get
            Return mvarCess
        End Get
        Set(ByVal Value As Double)
            mvarCess = Value
        End Set
    End Property
    ''' <summary>
    ''' Taxc holds whole numbers only; assigning a Double through it under Option Strict Off uses
    ''' banker's rounding, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private mvarTaxc As Integer
    Public Property Taxc() As Integer
        Get
            Return mvarTaxc
        End Get
        Set(ByVal Value As Integer)
            mvarTaxc = Value
        End Set
    End Property
    ''' <summary>
    ''' Date is a value type, so an unset Refdt or BillDate reads as Date.MinValue rather than
    ''' Nothing; code that means "no date" has to test for that value.
    ''' </summary>
    Private mvarRefdt As Date
    Public Property Refdt() As Date
        Get
            Return mvarRefdt
        End Get
        Set(ByVal Value As Date)
            mvarRefdt = Value
        End Set
    End Property
    ''' <summary>
    ''' The four Ship fields are separate strings with no joining logic; string concatenation treats
    ''' an unset one, still Nothing, as empty.
    ''' </summary>
    Private mvarShip4 As String
    Public Property Ship4() As String
        Get
            Return mvarShip4
        End Get
        Set(ByVal Value As String)
            mvarShip4 = Value
        End Set
    End Property
    Private mvarShip3 As String
    Public Property Ship3() As String
        Get
            Return mvarShip3
        End Get
        Set(ByVal Value As String)
            mvarShip3 = Value
        End Set
    End Property
    Private mvarShip2 As String
    Public Property Ship2() As String
        Get
            Return mvarShip2
        End Get
        Set(ByVal Value As String)
            mvarShip2 = Value
        End Set
    End Property
    Private mvarShip1 As String
    Public Property Ship1() As String
        Get
            Return mvarShip1
        End Get
        Set(ByVal Value As String)
            mvarShip1 = Value
        End Set
    End Property
    Private mvarRateType As Integer
    Public Property RateType() As Integer
        Get
            Return mvarRateType
        End Get
        Set(ByVal Value As Integer)
            mvarRateType = Value
        End Set
    End Property
    ''' <summary>
    ''' RedeemNo is kept as text, so leading zeros and non-digit characters survive; it has no link
    ''' to the numeric Redeemed.
    ''' </summary>
    Private mvarRedeemNo As String
    Public Property RedeemNo() As String
        Get
            Return mvarRedeemNo
        End Get
        Set(ByVal Value As String)
            mvarRedeemNo = Value
        End Set
    End Property
    Private mvarRedeemed As Double
    Public Property Redeemed() As Double
        Get
            Return mvarRedeemed
        End Get
        Set(ByVal Value As Double)
            mvarRedeemed = Value
        End Set
    End Property
    Private mvarCuname As String
    Public Property Cuname() As String
        Get
            Return mvarCuname
        End Get
        Set(ByVal Value As String)
            mvarCuname = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared with Dim rather than Private; at class level Dim still makes the field private, as
    ''' with mvarSrno, mvarPaydet and mvarCuramt.
    ''' </summary>
    Dim mvarSramt As Double
    Public Property Sramt() As Double
        Get
            Return mvarSramt
        End Get
        Set(ByVal Value As Double)
            mvarSramt = Value
        End Set
    End Property
    Dim mvarSrno As String
    Public Property Srno() As String
        Get
            Return mvarSrno
        End Get
        Set(ByVal Value As String)
            mvarSrno = Value
        End Set
    End Property
    Dim mvarPaydet As String
    Public Property Paydet() As String
        Get
            Return mvarPaydet
        End Get
        Set(ByVal Value As String)
            mvarPaydet = Value
        End Set
    End Property
    ''' <summary>
    ''' mvarTaxAmt and the property Taxamt differ only in case, which VB ignores, but the field is a
    ''' separate private member.
    ''' </summary>
    Private mvarTaxAmt As Double
    Public Property Taxamt() As Double
        Get
            Return mvarTaxAmt
        End Get
        Set(ByVal Value As Double)
            mvarTaxAmt = Value
        End Set
    End Property
    ''' <summary>
    ''' Salid is a Double, so whole values up to 2^53 round-trip exactly; above that,
    ''' 9007199254740993 is stored as 9007199254740992.
    ''' </summary>
    Private mvarSalId As Double
    Public Property Salid() As Double
        Get
            Return mvarSalId
        End Get
        Set(ByVal Value As Double)
            mvarSalId = Value
        End Set
    End Property
    Private mvarBillDate As Date
    Public Property BillDate() As Date
        Get
            Return mvarBillDate
        End Get
        Set(ByVal Value As Date)
            mvarBillDate = Value
        End Set
    End Property
    ''' <summary>
    ''' False until a caller sets it; nothing here derives it from Billno or Salid.
    ''' </summary>
    Private mvarBillExists As Boolean
    Public Property BillExists() As Boolean
        Get
            Return mvarBillExists
        End Get
        Set(ByVal Value As Boolean)
            mvarBillExists = Value
        End Set
    End Property
    Private mvarClinicianId As String
    Public Property ClinicianId() As String
        Get
            Return mvarClinicianId
        End Get
        Set(ByVal Value As String)
            mvarClinicianId = Value
        End Set
    End Property
    Private mvarDiagdet As String
    Public Property DiagDet() As String
        Get
            Return mvarDiagdet
        End Get
        Set(ByVal Value As String)
            mvarDiagdet = Value
        End Set
    End Property
    Private mvarCurCode As String
    Public Property Curcode() As String
        Get
            Return mvarCurCode
        End Get
        Set(ByVal Value As String)
            mvarCurCode = Value
        End Set
    End Property
    ''' <summary>
    ''' Currate, Curamt and Curcode are stored independently; no property multiplies or divides by
    ''' the rate, so Curamt holds exactly what was assigned.
    ''' </summary>
    Private mvarCurRate As Double
    Public Property Currate() As Double
        Get
            Return mvarCurRate
        End Get
        Set(ByVal Value As Double)
            mvarCurRate = Value
        End Set
    End Property
    Dim mvarCuramt As Double
    Public Property Curamt() As Double
        Get
            Return mvarCuramt
        End Get
        Set(ByVal Value As Double)
            mvarCuramt = Value
        End Set
    End Property
    Private mvarDosage As String
    Public Property Dosage() As String
        Get
            Return mvarDosage
        End Get
        Set(ByVal Value As String)
            mvarDosage = Value
        End Set
    End Property
    Private mvarPresDays As Integer
    Public Property PresDays() As Integer
        Get
            Return mvarPresDays
        End Get
        Set(ByVal Value As Integer)
            mvarPresDays = Value
        End Set
    End Property
    Private mvarIcdCode As String
    Public Property IcdCode() As String
        Get
            Return mvarIcdCode
        End Get
        Set(ByVal Value As String)
            mvarIcdCode = Value
        End Set
    End Property
    Private mvarBillno As String
    Public Property Billno() As String
        Get
            Return mvarBillno
        End Get
        Set(ByVal Value As String)
            mvarBillno = Value
        End Set
    End Property
    ''' <summary>
    ''' Coper, like Insdisper and Cdisper, accepts any Double, including negatives or values above
    ''' 100; no range is enforced here.
    ''' </summary>
    Private mvarCoper As Double
    Public Property Coper() As Double
        Get
            Return mvarCoper
        End Get
        Set(ByVal Value As Double)
            mvarCoper = Value
        End Set
    End Property
    Private mvarOrddet As String
    Public Property Orddet() As String
        Get
            Return mvarOrddet
        End Get
        Set(ByVal Value As String)
            mvarOrddet = Value
        End Set
    End Property
    Private mvarMob As String
    Public Property Mob() As String
        Get
            Return mvarMob
        End Get
        Set(ByVal Value As String)
            mvarMob = Value
        End Set
    End Property
    Private mvarCardPhone As String
    Public Property CardPhone() As String
        Get
            Return mvarCardPhone
        End Get
        Set(ByVal Value As String)
            mvarCardPhone = Value
        End Set
    End Property
    ''' <summary>
    ''' The property name Asopno differs from its field mvarAsop, so a search by field name does not
    ''' find the public member.
    ''' </summary>
    Private mvarAsop As String
    Public Property Asopno() As String
        Get
            Return mvarAsop
        End Get
        Set(ByVal Value As String)
            mvarAsop = Value
        End Set
    End Property
    Private mvarCardNo As String
    Public Property Cardno() As String
        Get
            Return mvarCardNo
        End Get
        Set(ByVal Value As String)
            mvarCardNo = Value
        End Set
    End Property
    Private mvarCardName As String
    Public Property Cardname() As String
        Get
            Return mvarCardName
        End Get
        Set(ByVal Value As String)
            mvarCardName = Value
        End Set
    End Property
    Private mvarPolicyno As String
    Public Property Policyno() As String
        Get
            Return mvarPolicyno
        End Get
        Set(ByVal Value As String)
            mvarPolicyno = Value
        End Set
    End Property
    Private mvarInsdisper As Double
    Public Property Insdisper() As Double
        Get
            Return mvarInsdisper
        End Get
        Set(ByVal Value As Double)
            mvarInsdisper = Value
        End Set
    End Property
    Private mvarInscod As String
    Public Property Inscod() As String
        Get
            Return mvarInscod
        End Get
        Set(ByVal Value As String)
            mvarInscod = Value
        End Set
    End Property
    ''' <summary>
    ''' None of the payment amounts is derived from another: with Tot 100 and CashPaid 60 set,
    ''' Balancetopay still reads 0 until a caller assigns 40.
    ''' </summary>
    Private mvarCashPartpay As Double
    Public Property CashPartPay() As Double
        Get
            Return mvarCashPartpay
        End Get
        Set(ByVal Value As Double)
            mvarCashPartpay = Value
        End Set
    End Property
    Private mvarCramt As Double
    Public Property Cramt() As Double
        Get
            Return mvarCramt
        End Get
        Set(ByVal Value As Double)
            mvarCramt = Value
        End Set
    End Property
    Private mvarCrCode As String
    Public Property Crcode() As String
        Get
            Return mvarCrCode
        End Get
        Set(ByVal Value As String)
            mvarCrCode = Value
        End Set
    End Property
    Private mvarCashPaid As Double
    Public Property CashPaid() As Double
        Get
            Return mvarCashPaid
        End Get
        Set(ByVal Value As Double)
            mvarCashPaid = Value
        End Set
    End Property
    Private mvarBalancetopay As Double
    Public Property Balancetopay() As Double
        Get
            Return mvarBalancetopay
        End Get
        Set(ByVal Value As Double)
            mvarBalancetopay = Value
        End Set
    End Property
    Private mvarDrName As String
    Public Property Drname() As String
        Get
            Return mvarDrName
        End Get
        Set(ByVal Value As String)
            mvarDrName = Value
        End Set
    End Property
    Private mvarPatient As String
    Public Property Patient() As String
        Get
            Return mvarPatient
        End Get
        Set(ByVal Value As String)
            mvarPatient = Value
        End Set
    End Property
    Private mvarRef As String
    Public Property Ref() As String
        Get
            Return mvarRef
        End Get
        Set(ByVal Value As String)
            mvarRef = Value
        End Set
    End Property
    Private mvarCdisper As Double
    Public Property Cdisper() As Double
        Get
            Return mvarCdisper
        End Get
        Set(ByVal Value As Double)
            mvarCdisper = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting Cdisper does not update Cdisamt, and setting Cdisamt does not update Cdisper; a
    ''' caller that needs them linked must compute one from the other.
    ''' </summary>
    Private mvarCdisamt As Double
    Public Property Cdisamt() As Double
        Get
            Return mvarCdisamt
        End Get
        Set(ByVal Value As Double)
            mvarCdisamt = Value
        End Set
    End Property
    Private mvarRc As String
    Public Property Rc() As String
        Get
            Return mvarRc
        End Get
        Set(ByVal Value As String)
            mvarRc = Value
        End Set
    End Property
    Private mvarTot As Double
    Public Property Tot() As Double
        Get
            Return mvarTot
        End Get
        Set(ByVal Value As Double)
            mvarTot = Value
        End Set
    End Property
    ''' <summary>
    ''' Netamt is a stored value, not a getter over Tot, Tdisamt and Taxamt; reading it returns
    ''' whatever was last assigned.
    ''' </summary>
    Private mvarNetamt As Double
    Public Property Netamt() As Double
        Get
            Return mvarNetamt
        End Get
        Set(ByVal Value As Double)
            mvarNetamt = Value
        End Set
    End Property
    Private mvarTdisamt As Double
    Public Property Tdisamt() As Double
        Get
            Return mvarTdisamt
        End Get
        Set(ByVal Value As Double)
            mvarTdisamt = Value
        End Set
    End Property
    Private mvarDrCode As String
    Public Property Drcode() As String
        Get
            Return mvarDrCode
        End Get
        Set(ByVal Value As String)
            mvarDrCode = Value
        End Set
    End Property
    ''' <summary>
    ''' Billtype and Adjust are Integers defaulting to 0, so an unset value cannot be told apart
    ''' from an explicit 0.
    ''' </summary>
    Private mvarBilltype As Integer
    Public Property Billtype() As Integer
        Get
            Return mvarBilltype
        End Get
        Set(ByVal Value As Integer)
            mvarBilltype = Value
        End Set
    End Property
    Private mvarAdjust As Integer
    Public Property Adjust() As Integer
        Get
            Return mvarAdjust
        End Get
        Set(ByVal Value As Integer)
            mvarAdjust = Value
        End Set
    End Property
    Private mvarMrp As Double
    Public Property Mrp() As Double
        Get
            Return mvarMrp
        End Get
        Set(ByVal Value As Double)
            mvarMrp = Value
        End Set
    End Property
    Private mvarBrcod As String
    Public Property Brcod() As String
        Get
            Return mvarBrcod
        End Get
        Set(ByVal Value As String)
            mvarBrcod = Value
        End Set
    End Property
    ''' <summary>
    ''' APmcod is backed by mvarPmcod; the leading A appears on the property name only.
    ''' </summary>
    Private mvarPmcod As String
    Public Property APmcod() As String
        Get
            Return mvarPmcod
        End Get
        Set(ByVal Value As String)
            mvarPmcod = Value
        End Set
    End Property
    Private mvarAref As String
    Public Property Aref() As String
        Get
            Return mvarAref
        End Get
        Set(ByVal Value As String)
            mvarAref = Value
        End Set
    End Property
    ''' <summary>
    ''' Aun and Aqty are Doubles, so fractional values are allowed and sums can show binary
    ''' rounding, such as 0.1 + 0.2 giving 0.30000000000000004.
    ''' </summary>
    Private mvarAun As Double
    Public Property Aun() As Double
        Get
            Return mvarAun
        End Get
        Set(ByVal Value As Double)
            mvarAun = Value
        End Set
    End Property
    Private mvarAqty As Double
    Public Property Aqty() As Double
        Get
            Return mvarAqty
        End Get
        Set(ByVal Value As Double)
            mvarAqty = Value
        End Set
    End Property
    ''' <summary>
    ''' Aexp is held as text, unlike Refdt and BillDate, so there is no date parsing or checking on
    ''' assignment and any string is stored as given.
    ''' </summary>
    Private mvarAExp As String
    Public Property Aexp() As String
        Get
            Return mvarAExp
        End Get
        Set(ByVal Value As String)
            mvarAExp = Value
        End Set
    End Property
    Private mvarABatchno As String
    Public Property Abatchno() As String
        Get
            Return mvarABatchno
        End Get
        Set(ByVal Value As String)
            mvarABatchno = Value
        End Set
    End Property
End Class
