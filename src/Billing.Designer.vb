Partial Class Billing
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Combodata As ClassCompopack = New ClassCompopack
    Private CombodataFn As ClassCombopackFn = New ClassCombopackFn
    Private Billdata As ClassBilling = New ClassBilling
    Private BilldataFn As ClassBillingFn = New ClassBillingFn
    Private RepData As ClassSalesMan = New ClassSalesMan
    Private M_SpRDt As DataTable = New DataTable
    Private M_SpRAcpostDt As DataTable = New DataTable
    Private SpDt As DataTable = New DataTable
    Private AcDt As DataTable = New DataTable
    Private ProData As ClassProduct = New ClassProduct
    Private ProDataFn As ClassProductFn = New ClassProductFn
    Private StockData As ClassStock = New ClassStock
    Private StockDataFn As ClassStockFn = New ClassStockFn
    Private Barcodedata As ClassBarcode = New ClassBarcode
    Private BarcodedataFn As ClassBarcodeFn = New ClassBarcodeFn
    Private Cusdata As ClassCustomer = New ClassCustomer
    Private CusdataFn As ClassCustomerFn = New ClassCustomerFn
    Private Userdata As ClassUser = New ClassUser
    Private UserdataFn As ClassUserFn = New ClassUserFn
    Private Repdatafn As ClassSalesManFn = New ClassSalesManFn
    Private Sysc As New ClassSettings
    Private syscFn As New ClassSettingFn
    Private Dt As DataTable = New DataTable
End Class
