Imports System.Xml.Serialization
''' <summary>
''' Holds one purchase voucher header. VouExists and editdata are working flags kept beside the
''' stored fields.
''' </summary>
<Serializable()> _
Public Class ClassPUVou
    ''' <summary>
    ''' Because the class carries the Serializable attribute, runtime serializers copy these private
    ''' fields directly, so renaming or retyping a field can break voucher data saved that way.
    ''' </summary>
    Private mvarAccod As String
    ''' <summary>
    ''' Like every String field here, this one starts as Nothing until its setter runs, so callers
    ''' must handle Nothing from any string property of a voucher that was never filled.
    ''' </summary>
    Private mvarBrCod As String
    Private mvarRemark As String
    Private mvarNar As String
    ''' <summary>
    ''' Voucher numbers are held as Double. Whole numbers stay exact up to 2^53.
    ''' </summary>
    Private mvarVouno As Double
    Private mvarDet As String
    ''' <summary>
    ''' The field is Integer, but it is written only through the Short setter, so the narrowing in
    ''' Get cannot overflow.
    ''' </summary>
    Private mvareditdata As Integer
    Private mvarVouExists As Boolean
    Private mvarLern As String
    ''' <summary>
    ''' An unset Date holds Date.MinValue, not Nothing.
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
    ''' <summary>
    ''' Bdt is text and is kept separately from the Date properties.
    ''' </summary>
    Private mvarBdt As String


    ''' <summary>
    ''' Each property returns its value by assigning to its own name inside Get. No setter
    ''' validates, trims or converts its input, so whatever a caller stores is returned unchanged.
    ''' </summary>
    Property Bdt() As String
        Get
            Bdt = mvarBdt

        End Get
        Set(ByVal Value As String)
            mvarBdt = Value
        End Set
    End Property
    Property Rc() As String
        Get
            Rc = mvarRc

        End Get
        Set(ByVal Value As String)
            mvarRc = Value

        End Set
    End Property
    ''' <summary>
    ''' Ledt reads and writes mvarLeDt. Visual Basic names are case-insensitive, so the differing
    ''' capitals do not matter. It is separate from LeCldt, which uses its own field.
    ''' </summary>
    Property Ledt() As Date
        Get
            Ledt = mvarLeDt

        End Get
        Set(ByVal Value As Date)
            mvarLeDt = Value
        End Set
    End Property
    Property LeCldt() As Date
        Get
            LeCldt = mvarLeCldt

        End Get
        Set(ByVal Value As Date)
            mvarLeCldt = Value
        End Set
    End Property
    Property Coldet() As String
        Get
            Coldet = mvarColdet

        End Get
        Set(ByVal Value As String)
            mvarColdet = Value

        End Set
    End Property
    Property Acnm() As String
        Get
            Acnm = mvarAcnm

        End Get
        Set(ByVal Value As String)
            mvarAcnm = Value

        End Set
    End Property
    Property Acuntyp() As String
        Get
            Acuntyp = mvarAcuntyp

        End Get
        Set(ByVal Value As String)
            mvarAcuntyp = Value

        End Set
    End Property
    Property Brnm() As String
        Get
            Brnm = mvarBrnm

        End Get
        Set(ByVal Value As String)
            mvarBrnm = Value
        End Set
    End Property
    Property Lern() As String
        Get
            Lern = mvarLern

        End Get
        Set(ByVal Value As String)
            mvarLern = Value

        End Set
    End Property
    Property Leflg() As String
        Get
            Leflg = mvarLeFlg

        End Get
        Set(ByVal Value As String)
            mvarLeFlg = Value
        End Set
    End Property
    Property Leopc() As String
        Get
            Leopc = mvarLeOpc

        End Get
        Set(ByVal Value As String)
            mvarLeOpc = Value
        End Set
    End Property
    ''' <summary>
    ''' A Short such as 5 widens to Integer 5 on Set and narrows back to 5 on Get. A voucher whose
    ''' flag was never set reads 0.
    ''' </summary>
    Property editdata() As Short
        Get
            editdata = mvareditdata

        End Get
        Set(ByVal Value As Short)
            mvareditdata = Value
        End Set
    End Property

    Property Det() As String
        Get
            Det = mvarDet

        End Get
        Set(ByVal Value As String)
            mvarDet = Value

        End Set
    End Property
    Property Nar() As String
        Get
            Nar = mvarNar

        End Get
        Set(ByVal Value As String)
            mvarNar = Value
        End Set
    End Property
    ''' <summary>
    ''' LeAmt starts at 0 when not set, so an unset amount cannot be told apart from a stored zero.
    ''' </summary>
    Property LeAmt() As Double
        Get
            LeAmt = mvarLeAmt

        End Get
        Set(ByVal Value As Double)
            mvarLeAmt = Value
        End Set
    End Property
    ''' <summary>
    ''' Vouno also starts at 0. The setter stores fractional values as given, so 12.5 reads back as
    ''' 12.5, and keeping voucher numbers whole is left to callers.
    ''' </summary>
    Property Vouno() As Double
        Get
            Vouno = mvarVouno
        End Get
        Set(ByVal Value As Double)
            mvarVouno = Value
        End Set
    End Property
    Property Remark() As String
        Get
            Remark = mvarRemark

        End Get
        Set(ByVal Value As String)
            mvarRemark = Value
        End Set
    End Property

    ''' <summary>
    ''' Brcod and Brnm are separate fields with independent setters, so changing one leaves the
    ''' other as it was. The same holds for Accod and Acnm.
    ''' </summary>
    Property Brcod() As String
        Get
            Brcod = mvarBrCod
        End Get
        Set(ByVal Value As String)
            mvarBrCod = Value
        End Set
    End Property

    Property Accod() As String
        Get

            Accod = mvarAccod
        End Get
        Set(ByVal Value As String)
            mvarAccod = Value
        End Set
    End Property
    ''' <summary>
    ''' VouExists starts False and changes only through this setter. Nothing in the class derives it
    ''' from the other fields.
    ''' </summary>
    Property VouExists() As Boolean
        Get
            VouExists = mvarVouExists
        End Get
        Set(ByVal Value As Boolean)
            mvarVouExists = Value
        End Set
    End Property


End Class
