Imports Microsoft.VisualBasic
Imports System
''' <summary>
''' The Serializable attribute makes the runtime's formatters write every private field below, not
''' the public properties, so renaming, retyping or removing an mvar field changes the stored shape
''' and can stop instances serialized earlier from loading back.
''' </summary>
<Serializable()> _
Public Class Classsetmas
''' <summary>
''' Each field only backs one property, and no constructor sets them, so strings start as Nothing,
''' Booleans as False, numbers as 0 and dates as DateTime.MinValue until a caller assigns them.
''' </summary>
Private mvarCashGroup As String
Private mvarChargesCode As String
Private mvarDiscountCode As String
''' <summary>
''' Held as a 16-bit Short, so only values from -32768 to 32767 fit; a larger Integer converted into
''' it raises an overflow error at the caller's conversion.
''' </summary>
Private mvarMrpColumn As Short
Private mvarTopMargin As Integer
Private mvarTemPdir As String
Private mvarTemDbase As String
Private mvarPrintStyle As Short
Private mvarMultiVoucher As Boolean
''' <summary>
''' Linestobeprinted and TotalLines are independent integers, and nothing here ties one to the other
''' or rejects zero or negative counts, so any relation between them is kept only by the code that
''' sets them.
''' </summary>
Private mvarLinestobeprinted As Integer
Private mvarTotalLines As Integer
Private mvarSkipafterGrou As Boolean
Private mvarSkipafterAc As Boolean
Private mvarCustomcolor As Boolean
''' <summary>
''' LineSpace is kept as text rather than a number, so any numeric meaning must be parsed by whoever
''' reads the property.
''' </summary>
Private mvarLineSpace As String
Private mvarVouRef As String
Private mvarSalesSummary As Boolean
Private mvarCollectionsummary As Boolean
''' <summary>
''' DateTime is a value type and cannot hold Nothing, so an unset date reads back as
''' DateTime.MinValue rather than empty, and a test for "not configured" has to compare against that
''' value.
''' </summary>
Private mvarAcStartDate As DateTime
Private mvarAcEndDate As DateTime
Private mvarAcEntryStartDate As DateTime
Private mvarAcEntryEndDate As DateTime
Private mvarprofitcentre As Boolean
Private mvarBranchAccounting As Boolean
Private mvarDefaultBranch As String
Private mvarBoutstanding As Boolean
Private mvarBPayment As Boolean
Private mvarCashCode As String
Private mvarPurchaseGroup As String
Private mvarSalesGroup As String
Private mvarSundryDebtorsGroup As String
Private mvarSundryCreditorsGroup As String
Private mvarBankGroup As String
Private mvarPrinterName As String
Private mvareditdata As Short
Private mvarExists As Boolean
''' <summary>
''' Exists is a plain flag with no logic of its own; it is False on a new instance and changes only
''' when a caller assigns it.
''' </summary>
Public Property Exists() As Boolean
    Get
        ' Assigning to the property name inside Get is the Visual Basic way of setting the return
        ' value; the getter hands back the field with no default substituted.
        Exists = mvarExists
    End Get
    Set(ByVal Value As Boolean)
        ' Setters store the incoming value without validation, trimming or change notification, so
        ' an empty string or Nothing is kept exactly as given.
        mvarExists = Value
    End Set
End Property
''' <summary>
''' editdata has no range check, and a new instance reports 0 until a caller sets it.
''' </summary>
Public Property editdata() As Short
    Get
        editdata = mvareditdata
    End Get
    Set(ByVal Value As Short)
        mvareditdata = Value
    End Set
End Property
Public Property TempDbase() As String
    Get
        TempDbase = mvarTemDbase
    End Get
    Set(ByVal Value As String)
        mvarTemDbase = Value
    End Set
End Property
Public Property CashGroup() As String
    Get
        CashGroup = mvarCashGroup
    End Get
    Set(ByVal Value As String)
        mvarCashGroup = Value
    End Set
End Property
Public Property ChargesCode() As String
    Get
        ChargesCode = mvarChargesCode
    End Get
    Set(ByVal Value As String)
        mvarChargesCode = Value
    End Set
End Property
Public Property DiscountCode() As String
    Get
        DiscountCode = mvarDiscountCode
    End Get
    Set(ByVal Value As String)
        mvarDiscountCode = Value
    End Set
End Property
Public Property MrpColumn() As Short
    Get
        MrpColumn = mvarMrpColumn
    End Get
    Set(ByVal Value As Short)
        mvarMrpColumn = Value
    End Set
End Property

''' <summary>
''' TopMargin accepts any Integer, negative values included, since the setter applies no bounds.
''' </summary>
Public Property TopMargin() As Integer
    Get
        TopMargin = mvarTopMargin
    End Get
    Set(ByVal Value As Integer)
        mvarTopMargin = Value
    End Set
End Property
Public Property TemPdir() As String
    Get
        TemPdir = mvarTemPdir
    End Get
    Set(ByVal Value As String)
        mvarTemPdir = Value
    End Set
End Property
Public Property PrintStyle() As Short
    Get
        PrintStyle = mvarPrintStyle
    End Get
    Set(ByVal Value As Short)
        mvarPrintStyle = Value
    End Set
End Property
Public Property MultiVoucher() As Boolean
    Get
        MultiVoucher = mvarMultiVoucher
    End Get
    Set(ByVal Value As Boolean)
        mvarMultiVoucher = Value
    End Set
End Property
Public Property Linestobeprinted() As Integer
    Get
        Linestobeprinted = mvarLinestobeprinted
    End Get
    Set(ByVal Value As Integer)
        mvarLinestobeprinted = Value
    End Set
End Property
Public Property TotalLines() As Integer
    Get
        TotalLines = mvarTotalLines
    End Get
    Set(ByVal Value As Integer)
        mvarTotalLines = Value
    End Set
End Property
Public Property SkipafterGrou() As Boolean
    Get
        SkipafterGrou = mvarSkipafterGrou
    End Get
    Set(ByVal Value As Boolean)
        mvarSkipafterGrou = Value
    End Set
End Property
Public Property SkipafterAc() As Boolean
    Get
        SkipafterAc = mvarSkipafterAc
    End Get
    Set(ByVal Value As Boolean)
        mvarSkipafterAc = Value
    End Set
End Property
Public Property Customcolor() As Boolean
    Get
        Customcolor = mvarCustomcolor
    End Get
    Set(ByVal Value As Boolean)
        mvarCustomcolor = Value
    End Set
End Property
Public Property LineSpace() As String
    Get
        LineSpace = mvarLineSpace
    End Get
    Set(ByVal Value As String)
        mvarLineSpace = Value
    End Set
End Property
Public Property VouRef() As String
    Get
        VouRef = mvarVouRef
    End Get
    Set(ByVal Value As String)
        mvarVouRef = Value
    End Set
End Property
Public Property SalesSummary() As Boolean
    Get
        SalesSummary = mvarSalesSummary
    End Get
    Set(ByVal Value As Boolean)
        mvarSalesSummary = Value
    End Set
End Property
Public Property Collectionsummary() As Boolean
    Get
        Collectionsummary = mvarCollectionsummary
    End Get
    Set(ByVal Value As Boolean)
        mvarCollectionsummary = Value
    End Set
End Property
''' <summary>
''' AcStartDate and AcEndDate are set independently, so the class itself does not keep the start on
''' or before the end; a range read from here holds whatever order callers assigned.
''' </summary>
Public Property AcStartDate() As DateTime
    Get
        AcStartDate = mvarAcStartDate
    End Get
    Set(ByVal Value As DateTime)
        mvarAcStartDate = Value
    End Set
End Property
Public Property AcEndDate() As DateTime
    Get
        AcEndDate = mvarAcEndDate
    End Get
    Set(ByVal Value As DateTime)
        mvarAcEndDate = Value
    End Set
End Property
''' <summary>
''' The entry date pair is separate storage from the AcStartDate and AcEndDate pair, so setting one
''' pair never changes the other.
''' </summary>
Public Property AcEntryEndDate() As DateTime
    Get
        AcEntryEndDate = mvarAcEntryEndDate
    End Get
    Set(ByVal Value As DateTime)
        mvarAcEntryEndDate = Value
    End Set
End Property
Public Property AcEntryStartDate() As DateTime
    Get
        AcEntryStartDate = mvarAcEntryStartDate
    End Get
    Set(ByVal Value As DateTime)
        mvarAcEntryStartDate = Value
    End Set
End Property
Public Property Profitcentre() As Boolean
    Get
        Profitcentre = mvarprofitcentre
    End Get
    Set(ByVal Value As Boolean)
        mvarprofitcentre = Value
    End Set
End Property
Public Property BranchAccounting() As Boolean
    Get
        BranchAccounting = mvarBranchAccounting
    End Get
    Set(ByVal Value As Boolean)
        mvarBranchAccounting = Value
    End Set
End Property
''' <summary>
''' DefaultBranch is stored whether or not BranchAccounting is True; the flag neither clears nor
''' gates this value inside the class.
''' </summary>
Public Property DefaultBranch() As String
    Get
        DefaultBranch = mvarDefaultBranch
    End Get
    Set(ByVal Value As String)
        mvarDefaultBranch = Value
    End Set
End Property
Public Property Boutstanding() As Boolean
    Get
        Boutstanding = mvarBoutstanding
    End Get
    Set(ByVal Value As Boolean)
        mvarBoutstanding = Value
    End Set
End Property
Public Property BPayment() As Boolean
    Get
        BPayment = mvarBPayment
    End Get
    Set(ByVal Value As Boolean)
        mvarBPayment = Value
    End Set
End Property
Public Property CashCode() As String
    Get
        CashCode = mvarCashCode
    End Get
    Set(ByVal Value As String)
        mvarCashCode = Value
    End Set
End Property
Public Property PurchaseGroup() As String
    Get
        PurchaseGroup = mvarPurchaseGroup
    End Get
    Set(ByVal Value As String)
        mvarPurchaseGroup = Value
    End Set
End Property
Public Property SalesGroup() As String
    Get
        SalesGroup = mvarSalesGroup
    End Get
    Set(ByVal Value As String)
        mvarSalesGroup = Value
    End Set
End Property
Public Property SundryDebtorsGroup() As String
    Get
        SundryDebtorsGroup = mvarSundryDebtorsGroup
    End Get
    Set(ByVal Value As String)
        mvarSundryDebtorsGroup = Value
    End Set
End Property
Public Property SundryCreditorsGroup() As String
    Get
        SundryCreditorsGroup = mvarSundryCreditorsGroup
    End Get
    Set(ByVal Value As String)
        mvarSundryCreditorsGroup = Value
    End Set
End Property
Public Property BankGroup() As String
    Get
        BankGroup = mvarBankGroup
    End Get
    Set(ByVal Value As String)
        mvarBankGroup = Value
    End Set
End Property
''' <summary>
''' PrinterName is only a string; nothing here checks that a printer by that name exists, and
''' Nothing is kept if assigned.
''' </summary>
Public Property PrinterName() As String
    Get
        PrinterName = mvarPrinterName
    End Get
    Set(ByVal Value As String)
        mvarPrinterName = Value
    End Set
End Property

End Class
