' Declares the fields and disposal logic of a Windows Forms form. The form holds a grid, buttons,
' check boxes, a text box, labels and a date picker, plus form-level data and helper objects,
' DataTables and edit flags. Every field initializer runs when the form is constructed, just
' before InitializeComponent builds the controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still disposes even if disposing the
        ' container throws.
        Try
            ' The container is Nothing when no component was registered. A false disposing means
            ' the call came from finalization, where managed objects must be left alone.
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
    ''' WithEvents lets methods attach to these controls' events with Handles clauses. Friend makes
    ''' them reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents DgBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBarclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ChkFree As CheckBox
    Friend WithEvents ChkBatch As CheckBox
    Friend WithEvents ChkShort As CheckBox
    Friend WithEvents ChkRepl As CheckBox
    Friend WithEvents Txtdisper As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ChkIncl As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LblCoin As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LblGrn As System.Windows.Forms.Label
    Friend WithEvents ChkBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAfterdis As CheckBox
    Friend WithEvents ChkMrp As CheckBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TxtDt As DateTimePicker

    Dim Nogroup As Boolean
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    Dim NewProdRow As Integer, Stid As Double
    Dim sSrchFlg As String
    ''' <summary>
    ''' The single As Boolean applies to all five names, so each one starts as False.
    ''' </summary>
    Dim Editing, Proediting, Qtyvalidate, Codevalidate, NewProd As Boolean
    Dim RctData As New ClassGRct
    Dim Supdata As New ClassSupplier
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim SupdataFn As New ClassSupplierFn
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim RctdataFn As New ClassGRctFn
    ''' <summary>
    ''' With As New, each name gets its own separate DataTable instance.
    ''' </summary>
    Dim SpDt, AcDt As New DataTable
    Dim Brdata As New ClassBranch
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

    ''' <summary>
    ''' Field initializers have already run here, so the data objects exist before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
