' Declares the controls, working fields and data objects of a Windows Forms form, and handles its
' construction and disposal. On construction, the field initializers run first, so every helper
' object and DataTable created with New exists before the constructor calls InitializeComponent.
' Disposal goes the other way: the component container is released first, and then the base Form
' tears down its window and child controls. System.IO is imported so that the StreamWriter field
' can be typed without qualification.
Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SalesReturn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is still disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched. components is Nothing when the form never created a container,
            ' and the check avoids a NullReferenceException in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so that the base class releases the window handle and child controls only
            ' after this form's own components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events. Friend makes
    ''' each control reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents CmdN As System.Windows.Forms.Button
    Friend WithEvents cmdM As System.Windows.Forms.Button
    Friend WithEvents CmdG As System.Windows.Forms.Button
    Friend WithEvents CmdF As System.Windows.Forms.Button
    Friend WithEvents CmdL As System.Windows.Forms.Button
    Friend WithEvents CmdK As System.Windows.Forms.Button
    Friend WithEvents CmdJ As System.Windows.Forms.Button
    Friend WithEvents CmdI As System.Windows.Forms.Button
    Friend WithEvents CmdH As System.Windows.Forms.Button
    Friend WithEvents CmdE As System.Windows.Forms.Button
    Friend WithEvents CmdD As System.Windows.Forms.Button
    Friend WithEvents CmdC As System.Windows.Forms.Button
    Friend WithEvents CmdB As System.Windows.Forms.Button
    Friend WithEvents CmdA As System.Windows.Forms.Button
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents Cmdpoint As System.Windows.Forms.Button
    Friend WithEvents CmdClear As System.Windows.Forms.Button
    Friend WithEvents Cmd0 As System.Windows.Forms.Button
    Friend WithEvents Cmd9 As System.Windows.Forms.Button
    Friend WithEvents Cmd8 As System.Windows.Forms.Button
    Friend WithEvents Cmd7 As System.Windows.Forms.Button
    Friend WithEvents Cmd6 As System.Windows.Forms.Button
    Friend WithEvents Cmd5 As System.Windows.Forms.Button
    Friend WithEvents Cmd4 As System.Windows.Forms.Button
    Friend WithEvents Cmd3 As System.Windows.Forms.Button
    Friend WithEvents Cmd2 As System.Windows.Forms.Button
    Friend WithEvents Cmd1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdMinus As System.Windows.Forms.Button
    Friend WithEvents CmdPlus As System.Windows.Forms.Button
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents ChkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtRate As System.Windows.Forms.TextBox
    Friend WithEvents FrSrpay As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSrpayExit As System.Windows.Forms.Button
    Friend WithEvents CmdSrpayPrint As System.Windows.Forms.Button
    Friend WithEvents TxtSrpaycardno As System.Windows.Forms.TextBox
    Friend WithEvents OptPrint As System.Windows.Forms.RadioButton
    Friend WithEvents OptScreen As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtDes As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' This panel's type comes from the BrideMex namespace rather than System.Windows.Forms, so its
    ''' behaviour is defined outside the framework.
    ''' </summary>
    Friend WithEvents AltPayment As BrideMex.AlteaPanel
    Friend WithEvents FraPartCash As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtCashPartpay As System.Windows.Forms.TextBox
    Friend WithEvents LblCacopayCap As System.Windows.Forms.Label
    Friend WithEvents TxtCoCashPer As System.Windows.Forms.TextBox
    Friend WithEvents BtnPayexit As System.Windows.Forms.Button
    Friend WithEvents FraCredit As System.Windows.Forms.GroupBox
    Friend WithEvents LblRc As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtRc As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtMob As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblCrcode As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtCrCode As System.Windows.Forms.TextBox
    Friend WithEvents TxtFrq As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LblSlno As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Txtamt As System.Windows.Forms.TextBox
    Friend WithEvents TxtTax As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TxtIdisper As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtMrp As System.Windows.Forms.TextBox
    Friend WithEvents LblDnet As System.Windows.Forms.Label
    Friend WithEvents ChkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents CmbRtyp As System.Windows.Forms.ComboBox
    Friend WithEvents ListHold As System.Windows.Forms.ListBox
    Friend WithEvents BtnUpdate As System.Windows.Forms.Button
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents TxtBillno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpBdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkTax As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These plain fields hold no value until code assigns one. Strings start as Nothing, numbers
    ''' as 0 and Booleans as False, so code that reads them must not expect an empty string or a
    ''' prior setting.
    ''' </summary>
    Private Hfil As String
    Private Hd As String
    Private ChangedRate As Double
    Private ICardno As String
    Private Multirate As Boolean
    Private PayTot As Double
    Private Tstock As Double
    Private TUstock As Double
    ''' <summary>
    ''' The writer starts as Nothing, and any Write call made before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private DiagSw As StreamWriter
    Private Cunm As String
    Private NoPort As Boolean
    Private NoPoleDisp As Boolean
    Private BaseCurIndx As Integer
    Private sSrchFlg As String
    Private PackId As Integer
    Private Editing As Boolean
    'data Declaration
    Private Combodata As New ClassCompopack
    Private CombodataFn As New ClassCombopackFn
    Private Billdata As New ClassBilling
    Private BilldataFn As New ClassBillingFn
    Private RepData As New ClassSalesMan
    ''' <summary>
    ''' At class level, Dim declares a Private field, so these tables have the same visibility as
    ''' the Private fields around them. Each starts empty, with no columns or rows.
    ''' </summary>
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Private Proediting As Boolean
    Private ProData As New ClassProduct
    Private ProDataFn As New ClassProductFn
    Private StockData As New ClassStock
    Private StockDataFn As New ClassStockFn
    Private Barcodedata As New ClassBarcode
    Private BarcodedataFn As New ClassBarcodeFn
    Private Cusdata As New ClassCustomer
    Private CusdataFn As New ClassCustomerFn
    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    Private Repdatafn As New ClassSalesManFn
    Private Stid As Double
    ''' <summary>
    ''' Both fields are Double and start at 0.
    ''' </summary>
    Private PmUn As Double, Qty As Double
    Private Sysc As New ClassSettings
    Private syscFn As New ClassSettingFn
    Dim Dt As New DataTable
    Private Qtyvalidate As Boolean
    Private Codevalidate As Boolean
    ''' <summary>
    ''' Unlike the other DataTable fields, this one is not created with New. It stays Nothing until
    ''' assigned, so reading its rows first would throw.
    ''' </summary>
    Private Paydt As DataTable
    Private Fbflg As Boolean

    Private Lastcol As Integer

    ''' <summary>
    ''' The constructor body runs after the base constructor and after every field initializer
    ''' above. Code that touches the declared controls must come after the InitializeComponent call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
