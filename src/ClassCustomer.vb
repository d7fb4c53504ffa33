''' <summary>
''' Holds one customer record for ClassCustomerFn, which serializes its public properties to XML for
''' fbAddCusmas. GetCusmas fills fifteen of these properties from the first returned row and also
''' sets Cuexists; the insurance, claim and discount properties are not among them. Each property
''' stores its value in its own private field without checks. InsuranceProvidername and
''' CuInsuranceProviderName are backed by two different fields, so writing one leaves the other
''' unchanged. The private Srv field is built with every instance and is not part of the XML.
''' </summary>
<System.SerializableAttribute()> Public Class ClassCustomer

    Dim Srv As New ClassServer 'FOR CALLING SERVICE FUNCTIONS
    Private MvarCODE As String
    Private MvarNAME As String
    Private MvarINSPRVNM As String
    Private Mvarac As String
    Private MvarGc As String
    Private Mvaradd3 As String
    Private MvarPoBox As String
    Private Mvarphone As String
    Private Mvarmob As String
    Private Mvardisper As Double
    Private MvarInvLimit As Double
    Private MvarBankCharge As Double
    Private MvarDisgross As Int16
    Private MvarInsuCardExpdt As Date
    Private MvarInsuranceProviderName As String
    Private MvarDiscountafterCopay As Int16
    Private Mvaremail As String
    Private MvarEclmPairId As String
    Private MvarInsuranceCardNo As String
    Private Mvareditdata As Int32
    Private Mvarexist As Boolean
    Private MvarTyp As Int32
    Private MvarEclaimProviderId As String
    Private MvarFax As String
    Private MvarPrescriptiondays As Double
    Private Mvarclaim As Int32
    Private MvarEclaim As Int32
    Private MvarCuad1 As String
    Private MvarCuad2 As String
    Private MvarCuIdno As String
    Private MvarCuPoint As Double
    Private mvarCuTin As String
    Private mvarCuFtyp As Integer

    Public Property Ftyp() As Integer
        Get
            Ftyp = mvarCuFtyp
        End Get
        Set(ByVal value As Integer)
            mvarCuFtyp = value
        End Set
    End Property
    Public Property CuTin() As String
        Get
            Return mvarCuTin
        End Get
        Set(ByVal value As String)
            mvarCuTin = value
        End Set
    End Property
    Public Property CuPoint() As Double
        Get
            CuPoint = MvarCuPoint
        End Get
        Set(ByVal value As Double)
            MvarCuPoint = value
        End Set
    End Property

    Public Property CuIdno() As String
        Get
            CuIdno = MvarCuIdno
        End Get
        Set(ByVal value As String)
            MvarCuIdno = value
        End Set
    End Property

    Public Property Cuad2() As String
        Get
            Cuad2 = MvarCuad2
        End Get
        Set(ByVal value As String)
            MvarCuad2 = value
        End Set
    End Property
    Public Property CuAd1() As String
        Get
            CuAd1 = MvarCuad1
        End Get
        Set(ByVal value As String)
            MvarCuad1 = value
        End Set
    End Property
    Public Property InsuranceProvidername() As String
        Get
            InsuranceProvidername = MvarInsuranceProviderName
        End Get
        Set(ByVal Value As String)
            MvarInsuranceProviderName = Value
        End Set
    End Property

    Public Property CuPrescriptiondays() As Double
        Get
            CuPrescriptiondays = MvarPrescriptiondays
        End Get
        Set(ByVal Value As Double)
            MvarPrescriptiondays = Value
        End Set
    End Property

    Public Property CuEclaim() As Int32
        Get
            CuEclaim = MvarEclaim
        End Get
        Set(ByVal Value As Int32)
            MvarEclaim = Value
        End Set
    End Property
    Public Property CuClaim() As Int32
        Get
            CuClaim = Mvarclaim
        End Get
        Set(ByVal Value As Int32)
            Mvarclaim = Value
        End Set
    End Property
    Public Property CuType() As Int32
        Get
            CuType = MvarTyp
        End Get
        Set(ByVal Value As Int32)
            MvarTyp = Value
        End Set
    End Property
    Public Property CuFax() As String
        Get
            CuFax = MvarFax
        End Get
        Set(ByVal Value As String)
            MvarFax = Value
        End Set
    End Property
    Public Property CuEclaimProviderId() As String
        Get
            CuEclaimProviderId = MvarEclaimProviderId
        End Get
        Set(ByVal Value As String)
            MvarEclaimProviderId = Value
        End Set
    End Property


    Public Property Cucode() As String
        Get
            Cucode = MvarCODE
        End Get
        Set(ByVal Value As String)
            MvarCODE = Value
        End Set
    End Property

    Public Property Cuexists() As Boolean
        Get
            Cuexists = Mvarexist
        End Get
        Set(ByVal value As Boolean)
            Mvarexist = value
        End Set
    End Property
    Public Property CuEDIT() As Int32
        Get
            CuEDIT = Mvareditdata
        End Get
        Set(ByVal value As Int32)
            Mvareditdata = value
        End Set
    End Property
    Public Property CuNM() As String
        Get
            CuNM = MvarNAME
        End Get
        Set(ByVal Value As String)
            MvarNAME = Value
        End Set
    End Property
    Public Property CuInsuranceProviderName() As String
        Get
            CuInsuranceProviderName = MvarINSPRVNM
        End Get
        Set(ByVal Value As String)
            MvarINSPRVNM = Value
        End Set
    End Property
    Public Property CuAc() As String
        Get
            CuAc = Mvarac
        End Get
        Set(ByVal Value As String)
            Mvarac = Value
        End Set
    End Property
    Public Property CuGc() As String
        Get
            CuGc = MvarGc
        End Get
        Set(ByVal Value As String)
            MvarGc = Value
        End Set
    End Property

    Public Property CuAD3() As String
        Get
            CuAD3 = Mvaradd3
        End Get
        Set(ByVal Value As String)
            Mvaradd3 = Value
        End Set
    End Property
    Public Property Cupobox() As String
        Get
            Cupobox = MvarPoBox
        End Get
        Set(ByVal Value As String)
            MvarPoBox = Value
        End Set
    End Property
    Public Property CuPHONE() As String
        Get
            CuPHONE = Mvarphone
        End Get
        Set(ByVal Value As String)
            Mvarphone = Value
        End Set
    End Property
    Public Property CuEMAIL() As String
        Get
            CuEMAIL = Mvaremail
        End Get
        Set(ByVal Value As String)
            Mvaremail = Value
        End Set
    End Property

    Public Property CuDISPER() As Double
        Get
            CuDISPER = Mvardisper
        End Get
        Set(ByVal Value As Double)
            Mvardisper = Value
        End Set
    End Property
    Public Property CuInvLimit() As Double
        Get
            CuInvLimit = MvarInvLimit
        End Get
        Set(ByVal Value As Double)
            MvarInvLimit = Value
        End Set
    End Property
    Public Property CuBankCharge() As Double
        Get
            CuBankCharge = MvarBankCharge

        End Get
        Set(ByVal Value As Double)
            MvarBankCharge = Value
        End Set
    End Property
    Public Property CuDisgross() As Int16
        Get
            CuDisgross = MvarDisgross
        End Get
        Set(ByVal Value As Int16)
            MvarDisgross = Value
        End Set
    End Property
    Public Property CuInsCardExpdt() As Date
        Get
            CuInsCardExpdt = MvarInsuCardExpdt
        End Get
        Set(ByVal Value As Date)
            MvarInsuCardExpdt = Value
        End Set
    End Property
    Public Property CuMob() As String
        Get
            CuMob = Mvarmob
        End Get
        Set(ByVal Value As String)
            Mvarmob = Value
        End Set
    End Property
    Public Property CuDisAfterCopay() As Int16
        Get
            CuDisAfterCopay = MvarDiscountafterCopay
        End Get
        Set(ByVal Value As Int16)
            MvarDiscountafterCopay = Value
        End Set
    End Property
    Public Property CuEclaimPayerId() As String
        Get
            CuEclaimPayerId = MvarEclmPairId
        End Get
        Set(ByVal Value As String)
            MvarEclmPairId = Value
        End Set
    End Property

    Public Property CuINsuranceCardNo() As String
        Get
            CuINsuranceCardNo = MvarInsuranceCardNo
        End Get
        Set(ByVal Value As String)
            MvarInsuranceCardNo = Value
        End Set
    End Property


End Class
