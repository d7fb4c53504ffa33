' Defines the designer half of a Windows Forms window. It declares the grid, label, text box,
' group box, button and check box controls that the form takes events from, plus per-instance data
' objects, data tables and flags. Each object created with New is built once when the form
' instance is made and lives as long as the form. The constructor runs InitializeComponent, and
' Dispose frees the component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is released only on an explicit Dispose call, not from
            ' finalization, and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its handle and child controls even
            ' if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and assigning a
    ''' new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents AcGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LblActot As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtExp As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtExpPer As System.Windows.Forms.TextBox
    Friend WithEvents FraBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents DgBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBarclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ChkFree As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBatch As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShort As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRepl As System.Windows.Forms.CheckBox
    Friend WithEvents Txtdisper As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ChkIncl As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LblCoin As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LblGrn As System.Windows.Forms.Label
    Friend WithEvents ChkBarcode As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These Dim fields are private to each form instance. The Booleans start False, the numbers
    ''' start at zero and the String starts as Nothing until code assigns them.
    ''' </summary>
    Dim Nogroup As Boolean
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    Dim NewProdText As String
    Dim NewProdRow As Integer
    Dim Stid As Double
    Dim sSrchFlg As String
    Dim Editing As Boolean
    Dim RctData As New ClassGRct
    Dim Supdata As New ClassSupplier
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim SupdataFn As New ClassSupplierFn
    ''' <summary>
    ''' Each DataTable starts with no columns or rows, so code reading one must fill it first.
    ''' </summary>
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim RctdataFn As New ClassGRctFn
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Dim Brdata As New ClassBranch
    Dim Proediting As Boolean
    Dim BrdataFn As New ClassBranchFn
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim LastCol As Integer
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    Dim NewProd As Boolean

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler or
    ''' later code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
