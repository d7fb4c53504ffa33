' Builds the designer-side half of the OpEntry Windows Forms window: its disposal logic, its
' control fields and the per-instance state that the rest of the partial class works with. Each
' entity appears as a pair of fields, a data object and a matching Fn object. All of them are
' created when the form instance is constructed, before InitializeComponent runs in New. Dispose
' releases the component container first and then always passes control to the base Form, even if
' that release throws.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OpEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on the finalizer path, so the container is only released on an
            ' explicit Dispose; components stays Nothing when the form has no container-hosted
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class bind with Handles clauses, and reassigning
    ''' one of these fields moves those bindings to the new control.
    ''' </summary>
    Friend WithEvents CmbSpac1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtSerate As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtGmrp As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtbyrate As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txtweight As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbDept As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BtnAddGm As System.Windows.Forms.Button
    Friend WithEvents Lblgeneric As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddcom As System.Windows.Forms.Button
    Friend WithEvents BtnAddsg As System.Windows.Forms.Button
    Friend WithEvents LblCompany As System.Windows.Forms.TextBox
    Friend WithEvents Lblcategory As System.Windows.Forms.TextBox
    Friend WithEvents Txtpac As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label

    '----------Company Sub Form Variables'
    Dim Nogroup As Boolean
    ''' <summary>
    ''' Each New initializer runs once per form instance, so separate OpEntry windows never share
    ''' these objects.
    ''' </summary>
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    '------Product Category Sub Form Variables---
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    '------Generic Sub Form Variables---
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    '-------Taxname & percentage variables
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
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
    ''' These DataTables start empty with no columns until code fills them.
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
    ''' Every control field is Nothing until InitializeComponent has run, so no code may touch the
    ''' controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
