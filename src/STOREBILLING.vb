' Partial Windows Forms class holding the designer-managed half of the store billing form: it
' declares the form's buttons, text boxes, labels, combo boxes, check box, picture box and group
' box, plus form-level state shared by the form's handlers. Fields declared with New are created
' once per form instance during construction, before InitializeComponent runs. The constructor
' must call InitializeComponent before any control field is used, and Dispose releases the
' designer component container before the base form cleans up.
Imports System.IO
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Convert
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StoreBilling
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True),
            ' and the Nothing check covers forms whose container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and child controls, so it must run on
            ' every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a different control to a
    ''' field moves its handlers to the new control. Friend exposes each control to other code in
    ''' the same assembly.
    ''' </summary>
    Friend WithEvents CmdS As System.Windows.Forms.Button
    Friend WithEvents CmdR As System.Windows.Forms.Button
    Friend WithEvents CmdQ As System.Windows.Forms.Button
    Friend WithEvents CmdP As System.Windows.Forms.Button
    Friend WithEvents CmdO As System.Windows.Forms.Button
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
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnWeight As System.Windows.Forms.Button
    Friend WithEvents ChkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblDnet As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FraCredit As System.Windows.Forms.GroupBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranchCap As System.Windows.Forms.Label
    Friend WithEvents BtnFinal As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbBtyp As System.Windows.Forms.ComboBox
    Friend WithEvents LblCrcode As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtCrCode As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Plain Dim fields are Private to this form; numeric fields start at 0 and Boolean fields
    ''' start False until code sets them.
    ''' </summary>
    Dim PayTot As Double
    Dim Tstock As Double
    Dim TUstock As Double
    ''' <summary>
    ''' DiagSw is Nothing until something assigns a StreamWriter, so any write must happen after
    ''' that assignment.
    ''' </summary>
    Dim DiagSw As StreamWriter
    Dim NoPort As Boolean
    Dim NoPoleDisp As Boolean
    Dim BaseCurIndx As Integer
    Dim sSrchFlg As String
    Dim PackId As Integer
    Dim Editing As Boolean
    ''' <summary>
    ''' Each helper object here is created fresh per form instance, so opening a second billing form
    ''' does not share these objects with the first.
    ''' </summary>
    Dim Billdata As New ClassBilling
    Dim BilldataFn As New ClassBillingFn
    Dim RepData As New ClassSalesMan
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable

    Dim Proediting As Boolean
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn

    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn


    Dim Cusdata As New ClassCustomer
    Dim CusdataFn As New ClassCustomerFn

    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    Dim Brdata As New ClassBranch
    Dim BrdataFn As New ClassBranchFn

    Dim Stid As Double
    Dim PmUn As Double
    Dim Qty As Double

    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn

    ''' <summary>
    ''' Dt is an empty DataTable from construction, while Paydt below has no New and stays Nothing
    ''' until assigned.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    Dim Paydt As DataTable
    Dim Fbflg As Boolean

    ''' <summary>
    ''' Field initializers run before this body, and InitializeComponent then builds the controls
    ''' the WithEvents fields refer to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
