' Declares the form's panels, grid, label and two buttons, plus the per-instance state its other
' code shares: five-slot Double arrays, single Double totals, Boolean flags, DataTables and one
' instance each of many data and helper classes. Every field with New is created when the form is
' constructed, so each form instance has its own objects.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields receive their events, and
    ''' reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents CyvivioPanel1 As BrideMex.CyvivioPanel
    Friend WithEvents CyvivioPanel2 As BrideMex.CyvivioPanel
    Friend WithEvents CyvivioPanel5 As BrideMex.CyvivioPanel
    Friend WithEvents CyvivioPanel6 As BrideMex.CyvivioPanel
    Friend WithEvents Lblacposttotal As System.Windows.Forms.Label
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdUexit As System.Windows.Forms.Button
    Friend WithEvents DgvAcpost As System.Windows.Forms.DataGridView

    Dim sMyScanner As String = String.Empty
    ''' <summary>
    ''' Each array has five elements, indexes 0 through 4, all starting at 0.0; using index 5 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim Tsgstamt(0 To 4) As Double, Tcgstamt(0 To 4) As Double, Tigstamt(0 To 4) As Double, Tcess(0 To 4) As Double, Tcess2(0 To 4) As Double
    Dim Ttaxble(0 To 4) As Double
    Dim Sgstamt As Double, Cgstamt As Double, Igstamt As Double, Cess As Double, Cess2 As Double
    ''' <summary>
    ''' Class-level Dim fields are Private, and these Booleans start as False until code sets them.
    ''' </summary>
    Dim Akdumfirst As Boolean
    Dim Nogroup As Boolean
    ''' <summary>
    ''' Each DataTable starts empty, with no columns or rows.
    ''' </summary>
    Dim AcpostDt As New DataTable
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String, NewProdRow As Integer
    Dim Stid As Double
    Dim sSrchFlg As String
    Dim Editing As Boolean
    Dim RctData As New ClassGRct
    Dim Supdata As New ClassSupplier
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim SupdataFn As New ClassSupplierFn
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
    Dim Billdata As New ClassBilling
    Dim BilldataFn As New ClassBillingFn
    Dim LastCol As Integer
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean, NewProd As Boolean

    ''' <summary>
    ''' Field initializers above run before InitializeComponent, so the data objects and tables
    ''' already exist when the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
