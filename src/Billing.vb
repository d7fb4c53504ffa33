' Declares the controls and form-level state of the Billing window, a Windows Forms form. Each
' control field is Friend WithEvents, so event handlers in the class can attach to it with a
' Handles clause, and that binding moves to whatever instance is later assigned to the field. The
' other fields hold per-form working values that start at their type defaults (zero, False or
' Nothing) until code assigns them. The imports bring in Excel interop under the short alias
' Excel, SQL Server data access, file I/O, Crystal Reports and drawing types.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports System
Imports System.Resources
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The type comes from the BrideMex namespace rather than Windows Forms, so its layout and
    ''' painting behaviour are set by that class; the same type is reused for AltCash.
    ''' </summary>
    Friend WithEvents CyvivioPanel2 As BrideMex.CyvivioPanel
    ''' <summary>
    ''' The lettered command buttons run from CmdA to CmdV, with cmdM in lower case; because Visual
    ''' Basic names are case-insensitive, cmdM and CmdM refer to the same field.
    ''' </summary>
    Friend WithEvents CmdV As System.Windows.Forms.Button
    Friend WithEvents CmdU As System.Windows.Forms.Button
    Friend WithEvents CmdT As System.Windows.Forms.Button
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
    ''' <summary>
    ''' CmdOk, Cmdpoint, CmdClear and the digit buttons Cmd0 to Cmd9 form an on-screen keypad, with
    ''' CmdPlus and CmdMinus declared further down.
    ''' </summary>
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
    ''' <summary>
    ''' Like the other text boxes, TxtQty holds a String, so any number typed into it has to be
    ''' converted before it can go into the Double fields below.
    ''' </summary>
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnWeight As System.Windows.Forms.Button
    Friend WithEvents AltCash As BrideMex.CyvivioPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblColtot As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblBIllamt As System.Windows.Forms.Label
    ''' <summary>
    ''' The payment grid sits on the same form as the cash controls that follow, such as
    ''' CmbCurrency, TxtCashPaid and LblBalancetopay.
    ''' </summary>
    Friend WithEvents DgvPay As System.Windows.Forms.DataGridView
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCashOk As System.Windows.Forms.Button
    Friend WithEvents BtnCashExit As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblBalancetopay As System.Windows.Forms.Label
    Friend WithEvents TxtCashPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtSodqty As System.Windows.Forms.TextBox
    Friend WithEvents TxtSodrate As System.Windows.Forms.TextBox
    Friend WithEvents LblSod As System.Windows.Forms.Label
    Friend WithEvents TxtSod As System.Windows.Forms.TextBox
    Friend WithEvents LblSodamt As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox raises CheckedChanged both when a user clicks it and when code sets Checked, so
    ''' any handler bound through WithEvents also runs on programmatic changes.
    ''' </summary>
    Friend WithEvents ChkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblCacopayCap As System.Windows.Forms.Label
    Friend WithEvents TxtCoCashPer As System.Windows.Forms.TextBox
    Friend WithEvents BtnPaymentOk As System.Windows.Forms.Button
    Friend WithEvents BtnPayexit As System.Windows.Forms.Button
    ''' <summary>
    ''' A GroupBox acts as a container, so hiding or disabling it also hides or disables every
    ''' control placed inside it.
    ''' </summary>
    Friend WithEvents FraCredit As System.Windows.Forms.GroupBox
    Friend WithEvents LblRc As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtRc As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LblPoint As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbCopyFormat As System.Windows.Forms.ComboBox
    Friend WithEvents TxtShip4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtShip3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtShip2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtShip1 As System.Windows.Forms.TextBox
    Friend WithEvents CmbRtyp As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPrint As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Items in a ListBox are held as Object values, so code that reads them back has to convert
    ''' them to their actual type.
    ''' </summary>
    Friend WithEvents ListHold As System.Windows.Forms.ListBox
    Friend WithEvents BtnChageRate As System.Windows.Forms.Button

    ''' <summary>
    ''' In Visual Basic a class-level Dim means the same as Private, so this field and every Dim
    ''' field below it are visible only inside Billing.
    ''' </summary>
    Private TCess As Double
    Private Tcess2 As Double
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string, so they need a Nothing check, or
    ''' String.IsNullOrEmpty, before members are called on them.
    ''' </summary>
    Dim Hfil As String
    Dim Hd As String
    Dim ChangedRate As Double
    Dim ICardno As String
    Dim Multirate As Boolean
    Dim PayTot As Double
    Dim Tstock As Double
    Dim TUstock As Double
    ''' <summary>
    ''' A StreamWriter buffers what is written to it, so text may not reach the file until Flush,
    ''' Close or Dispose is called; whatever opens it is responsible for closing it.
    ''' </summary>
    Dim DiagSw As StreamWriter
    Dim Cunm As String
    ''' <summary>
    ''' Each name on this line gets its own type: NoPort and NoPoleDisp are Boolean and start as
    ''' False, while BaseCurIndx is an Integer and starts at 0.
    ''' </summary>
    Dim NoPort As Boolean, NoPoleDisp As Boolean, BaseCurIndx As Integer
    Dim sSrchFlg As String
    Dim PackId As Integer
    Dim Editing As Boolean

    ''' <summary>
    ''' Proediting is a separate field from Editing, and setting one has no effect on the other.
    ''' </summary>
    Private Proediting As Boolean

    ''' <summary>
    ''' Stid is declared as a Double, so it holds a floating-point value rather than an integer.
    ''' </summary>
    Dim Stid As Double
    Private PmUn As Double
    Private Qty As Double

    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    ''' <summary>
    ''' Paydt is Nothing until a DataTable is assigned, so reading its Rows or Columns before that
    ''' throws a NullReferenceException.
    ''' </summary>
    Private Paydt As DataTable
    Private Fbflg As Boolean
    ''' <summary>
    ''' Lastcol is an Integer with a default of 0, which is also a valid column index, so an unset
    ''' value cannot be told apart from a real first column.
    ''' </summary>
    Private Lastcol As Integer

End Class
