' Declares the fields and lifetime code of a designer-generated Windows Forms form: its text
' boxes, combo boxes, date pickers, radio buttons, a check box, buttons, panels, a picture box and
' a stock grid. It also holds private working state: two data tables, two flags, two numbers, and
' pairs of data classes each matched with a same-named class carrying an Fn suffix. The
' constructor calls InitializeComponent before anything else, and every WithEvents control field
' holds Nothing until that call assigns it. Dispose releases the components container only on an
' explicit dispose and always hands off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ProductMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class attach to these controls through Handles clauses, and
    ''' assigning a new instance to such a field moves those handlers onto the new object. Friend
    ''' makes each control reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtcompany As System.Windows.Forms.TextBox
    Friend WithEvents lblgeneric As System.Windows.Forms.Label
    Friend WithEvents txtgeneric As System.Windows.Forms.TextBox
    Friend WithEvents lblcompany As System.Windows.Forms.Label
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblcategory As System.Windows.Forms.Label
    Friend WithEvents txtcategory As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtplstrct As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtplstiss As System.Windows.Forms.DateTimePicker
    Friend WithEvents FraSave As System.Windows.Forms.GroupBox
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnstock As System.Windows.Forms.Button
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BtnComSearch As System.Windows.Forms.Button
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnCatSearch As System.Windows.Forms.Button
    Friend WithEvents Btngensrch As System.Windows.Forms.Button
    Friend WithEvents AlteaPanel3 As BrideMex.AlteaPanel
    Friend WithEvents CmbSpac1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtsalespack As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LblStock1 As System.Windows.Forms.Label
    Friend WithEvents LblMrp As System.Windows.Forms.Label
    Friend WithEvents CmbPack3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbPacak2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtqty2 As System.Windows.Forms.TextBox
    Friend WithEvents txtqty1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LblStock3 As System.Windows.Forms.Label
    Friend WithEvents LblStock2 As System.Windows.Forms.Label
    Friend WithEvents TxtRate3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtRate2 As System.Windows.Forms.TextBox
    Friend WithEvents AlteaPanel4 As BrideMex.AlteaPanel
    Friend WithEvents TxtNetRate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtmrp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtbyrate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtMarg As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtorderlevel As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxttfrLev As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtOqty As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BtnNewcode As System.Windows.Forms.Button
    Friend WithEvents AlpnlStock As BrideMex.AlteaPanel
    Friend WithEvents dgvstock As System.Windows.Forms.DataGridView
    Friend WithEvents BtnSsave As System.Windows.Forms.Button
    Friend WithEvents BtnSclose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtTfrQty As System.Windows.Forms.TextBox
    Friend WithEvents TxtSrt As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtStper As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtPtax As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Txtweight As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CmbDept As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtPac As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ChkQty As System.Windows.Forms.CheckBox
    Friend WithEvents OptNoninv As System.Windows.Forms.RadioButton
    Friend WithEvents OptStock As System.Windows.Forms.RadioButton
    Friend WithEvents OptCombo As System.Windows.Forms.RadioButton
    Friend WithEvents FraRate As System.Windows.Forms.GroupBox
    Friend WithEvents CmdCok As System.Windows.Forms.Button
    Friend WithEvents TxtCsrt As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtCMrp As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CmdCclose As System.Windows.Forms.Button
    Friend WithEvents CmdRate As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtWrt As System.Windows.Forms.TextBox
    Friend WithEvents TxtCrt As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtRwrt As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtRcrt As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtHsn As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtrackno As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim declares a private field, so Stid, like Prm below, starts at 0 until code
    ''' assigns it.
    ''' </summary>
    Dim Stid As Double
    ''' <summary>
    ''' DtStock and dtsstock are two separate DataTable instances, both created empty with the form.
    ''' Visual Basic names are case-insensitive, so they differ only by their extra letters, not by
    ''' casing.
    ''' </summary>
    Dim DtStock As New DataTable
    ''' <summary>
    ''' Both flags start False, so a newly constructed form has neither state set until code sets
    ''' it.
    ''' </summary>
    Dim Newcode, Editing As Boolean
    ''' <summary>
    ''' These instances are created by field initializers, which run inside New after the base
    ''' constructor and before InitializeComponent. Their constructors therefore cannot rely on any
    ''' control on this form existing yet.
    ''' </summary>
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim Procatdata As New ClassProcat
    Dim ProcatdataFn As New ClassProcatFn
    Dim prodata As New ClassProduct
    Dim prodatafn As New ClassProductFn
    Dim compdata As New ClassCompany
    Dim compdatafn As New ClassCompanyFn
    Dim gendata As New ClassGeneric
    Dim gendatafn As New ClassGenericFn
    Dim stodata As New ClassStock
    Dim stodatafn As New ClassStockFn
    ''' <summary>
    ''' dtsstock is independent of DtStock above. Filling or clearing one leaves the other
    ''' untouched.
    ''' </summary>
    Dim dtsstock As New DataTable
    Dim Sysc As New ClassSettings
    Dim SyscFn As New ClassSettingFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    ''' <summary>
    ''' Prm is a Double, so any value read from it before assignment is 0.
    ''' </summary>
    Dim Prm As Double

    ''' <summary>
    ''' InitializeComponent must stay the first statement of the body. Code placed before it would
    ''' find every control field still Nothing and would throw a NullReferenceException on first
    ''' use.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form dispose runs even if disposing the container
        ' throws.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the container is only touched on an explicit
            ' Dispose. The Nothing check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form implementation releases the window handle and child controls. Skipping
            ' it would leave them undisposed, so it has to run on both the explicit and the
            ' finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
