Partial Class Mainform
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the MDI Form Designer
    'It can be modified using the MDI Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mainform))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.SalRptMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.Gst_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Return_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Return_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_B2B = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_B2CS = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_B2CL = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_HSN = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_CDNR = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1_CDNUR = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSN_Validate = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR2_Matching = New System.Windows.Forms.ToolStripMenuItem()
        Me.TRANS2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Documents = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSNInwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EINVREG = New System.Windows.Forms.ToolStripMenuItem()
        Me.KFCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSN_YEARLY = New System.Windows.Forms.ToolStripMenuItem()
        Me.ANNEXURE1B2BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ANNEXUREIB2CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.E_INVOICE = New System.Windows.Forms.ToolStripMenuItem()
        Me.E_CRNOTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.Prodsale = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Product_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.Company_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Supplier_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.Product_Sub_Group = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.Group_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.User_Admin = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Man_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Customer_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.Scrap_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.Firm_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tax_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurRptMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Return_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Return_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Register_Annexure_II = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseFromRegisterdSuppliersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrnMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.Billing = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Bar_Code = New System.Windows.Forms.ToolStripMenuItem()
        Me.Repack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sales_Return = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combo_Pack = New System.Windows.Forms.ToolStripMenuItem()
        Me.Counter_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.Exchange = New System.Windows.Forms.ToolStripMenuItem()
        Me.Update_Rate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Return = New System.Windows.Forms.ToolStripMenuItem()
        Me.Redeem_Point = New System.Windows.Forms.ToolStripMenuItem()
        Me.Opening_Entry = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stock_Adjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cashier = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasterListMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stock_Statement = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stock_Summary = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stock_And_Sales_Statement = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.Change_Password = New System.Windows.Forms.ToolStripMenuItem()
        Me.Patch = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ac_Posting = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransporterMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EWayBillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EInvoiceUploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EInvoiceCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ECreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ECreditNoteCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStore = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Entry = New System.Windows.Forms.ToolStripMenuItem()
        Me.Transfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.Order_Entry = New System.Windows.Forms.ToolStripMenuItem()
        Me.Order_Form = New System.Windows.Forms.ToolStripMenuItem()
        Me.Price_Updation = New System.Windows.Forms.ToolStripMenuItem()
        Me.Transfer_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Account_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.Account_Groups = New System.Windows.Forms.ToolStripMenuItem()
        Me.Profit_Centre = New System.Windows.Forms.ToolStripMenuItem()
        Me.Branch_Master = New System.Windows.Forms.ToolStripMenuItem()
        Me.Receipt_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Payment_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Journal_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Purchase_Return_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sales_Return_Voucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.Opening_Balance_Entry = New System.Windows.Forms.ToolStripMenuItem()
        Me.Closing_Stock_Entry = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Day_Book = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ledger = New System.Windows.Forms.ToolStripMenuItem()
        Me.Trial_Balance = New System.Windows.Forms.ToolStripMenuItem()
        Me.PNL = New System.Windows.Forms.ToolStripMenuItem()
        Me.Balance_Sheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.Accounts_Receivable = New System.Windows.Forms.ToolStripMenuItem()
        Me.Outstanding = New System.Windows.Forms.ToolStripMenuItem()
        Me.Unadjusted_Receipts = New System.Windows.Forms.ToolStripMenuItem()
        Me.Accounts_Payable = New System.Windows.Forms.ToolStripMenuItem()
        Me.Outstanding_Payment = New System.Windows.Forms.ToolStripMenuItem()
        Me.Unadjusted_Payment = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.AremasToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DbService1 = New BrideMex.DBService.DBService()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.ProductwisePurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalRptMenu, Me.FileMenu, Me.PurRptMenu, Me.TrnMenu, Me.MasterListMenu, Me.StockReports, Me.ToolsMenu, Me.MnuStore, Me.AccountsToolStripMenuItem, Me.AccountsReportsToolStripMenuItem, Me.WindowsMenu, Me.ToolStripMenuItem1})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(9, 3, 0, 3)
        Me.MenuStrip.Size = New System.Drawing.Size(1434, 35)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'SalRptMenu
        '
        Me.SalRptMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SalRptMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sales_Register, Me.Gst_Summary, Me.Sales_Summary, Me.Sales_Return_Summary, Me.Sales_Return_Register, Me.GSTR1_B2B, Me.GSTR1_B2CS, Me.GSTR1_B2CL, Me.GSTR1_HSN, Me.GSTR1_CDNR, Me.GSTR1_CDNUR, Me.HSN_Validate, Me.GSTR2_Matching, Me.TRANS2, Me.Documents, Me.HSNInwardToolStripMenuItem, Me.EINVREG, Me.KFCToolStripMenuItem, Me.HSN_YEARLY, Me.ANNEXURE1B2BToolStripMenuItem, Me.ANNEXUREIB2CToolStripMenuItem, Me.E_INVOICE, Me.E_CRNOTE, Me.Prodsale})
        Me.SalRptMenu.Name = "SalRptMenu"
        Me.SalRptMenu.Size = New System.Drawing.Size(122, 29)
        Me.SalRptMenu.Text = "Sales Report"
        '
        'Sales_Register
        '
        Me.Sales_Register.CheckOnClick = True
        Me.Sales_Register.Name = "Sales_Register"
        Me.Sales_Register.Size = New System.Drawing.Size(261, 30)
        Me.Sales_Register.Text = "Sales Register"
        '
        'Gst_Summary
        '
        Me.Gst_Summary.CheckOnClick = True
        Me.Gst_Summary.Name = "Gst_Summary"
        Me.Gst_Summary.Size = New System.Drawing.Size(261, 30)
        Me.Gst_Summary.Text = "Gst Summary"
        '
        'Sales_Summary
        '
        Me.Sales_Summary.Name = "Sales_Summary"
        Me.Sales_Summary.Size = New System.Drawing.Size(261, 30)
        Me.Sales_Summary.Text = "Sales Summary"
        '
        'Sales_Return_Summary
        '
        Me.Sales_Return_Summary.Name = "Sales_Return_Summary"
        Me.Sales_Return_Summary.Size = New System.Drawing.Size(261, 30)
        Me.Sales_Return_Summary.Text = "Sales Return Summary"
        '
        'Sales_Return_Register
        '
        Me.Sales_Return_Register.Name = "Sales_Return_Register"
        Me.Sales_Return_Register.Size = New System.Drawing.Size(261, 30)
        Me.Sales_Return_Register.Text = "Sales Return Register"
        '
        'GSTR1_B2B
        '
        Me.GSTR1_B2B.Name = "GSTR1_B2B"
        Me.GSTR1_B2B.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_B2B.Text = "GSTR1 B2B"
        '
        'GSTR1_B2CS
        '
        Me.GSTR1_B2CS.Name = "GSTR1_B2CS"
        Me.GSTR1_B2CS.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_B2CS.Text = "GSTR1 B2CS"
        '
        'GSTR1_B2CL
        '
        Me.GSTR1_B2CL.Name = "GSTR1_B2CL"
        Me.GSTR1_B2CL.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_B2CL.Text = "GSTR1 B2CL"
        '
        'GSTR1_HSN
        '
        Me.GSTR1_HSN.Name = "GSTR1_HSN"
        Me.GSTR1_HSN.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_HSN.Text = "GSTR1 HSN"
        '
        'GSTR1_CDNR
        '
        Me.GSTR1_CDNR.Name = "GSTR1_CDNR"
        Me.GSTR1_CDNR.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_CDNR.Text = "GSTR1 CDNR"
        '
        'GSTR1_CDNUR
        '
        Me.GSTR1_CDNUR.Name = "GSTR1_CDNUR"
        Me.GSTR1_CDNUR.Size = New System.Drawing.Size(261, 30)
        Me.GSTR1_CDNUR.Text = "GSTR1 CDNUR"
        '
        'HSN_Validate
        '
        Me.HSN_Validate.Checked = True
        Me.HSN_Validate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HSN_Validate.Name = "HSN_Validate"
        Me.HSN_Validate.Size = New System.Drawing.Size(261, 30)
        Me.HSN_Validate.Text = "HSN Validate"
        '
        'GSTR2_Matching
        '
        Me.GSTR2_Matching.Name = "GSTR2_Matching"
        Me.GSTR2_Matching.Size = New System.Drawing.Size(261, 30)
        Me.GSTR2_Matching.Text = "GSTR2 Matching"
        '
        'TRANS2
        '
        Me.TRANS2.Name = "TRANS2"
        Me.TRANS2.Size = New System.Drawing.Size(261, 30)
        Me.TRANS2.Text = "TRANS2"
        '
        'Documents
        '
        Me.Documents.Name = "Documents"
        Me.Documents.Size = New System.Drawing.Size(261, 30)
        Me.Documents.Text = "Documents"
        '
        'HSNInwardToolStripMenuItem
        '
        Me.HSNInwardToolStripMenuItem.Name = "HSNInwardToolStripMenuItem"
        Me.HSNInwardToolStripMenuItem.Size = New System.Drawing.Size(261, 30)
        Me.HSNInwardToolStripMenuItem.Text = "HSN Inward"
        '
        'EINVREG
        '
        Me.EINVREG.Name = "EINVREG"
        Me.EINVREG.Size = New System.Drawing.Size(261, 30)
        Me.EINVREG.Text = "E_Invoice Register"
        '
        'KFCToolStripMenuItem
        '
        Me.KFCToolStripMenuItem.Name = "KFCToolStripMenuItem"
        Me.KFCToolStripMenuItem.Size = New System.Drawing.Size(261, 30)
        Me.KFCToolStripMenuItem.Text = "KFC"
        '
        'HSN_YEARLY
        '
        Me.HSN_YEARLY.Name = "HSN_YEARLY"
        Me.HSN_YEARLY.Size = New System.Drawing.Size(261, 30)
        Me.HSN_YEARLY.Text = "HSN YEARLY"
        '
        'ANNEXURE1B2BToolStripMenuItem
        '
        Me.ANNEXURE1B2BToolStripMenuItem.Name = "ANNEXURE1B2BToolStripMenuItem"
        Me.ANNEXURE1B2BToolStripMenuItem.Size = New System.Drawing.Size(261, 30)
        Me.ANNEXURE1B2BToolStripMenuItem.Text = "ANNEXURE 1 B2B"
        '
        'ANNEXUREIB2CToolStripMenuItem
        '
        Me.ANNEXUREIB2CToolStripMenuItem.Name = "ANNEXUREIB2CToolStripMenuItem"
        Me.ANNEXUREIB2CToolStripMenuItem.Size = New System.Drawing.Size(261, 30)
        Me.ANNEXUREIB2CToolStripMenuItem.Text = "ANNEXURE I B2C"
        '
        'E_INVOICE
        '
        Me.E_INVOICE.Name = "E_INVOICE"
        Me.E_INVOICE.Size = New System.Drawing.Size(261, 30)
        Me.E_INVOICE.Text = "E_INVOICE"
        '
        'E_CRNOTE
        '
        Me.E_CRNOTE.Name = "E_CRNOTE"
        Me.E_CRNOTE.Size = New System.Drawing.Size(261, 30)
        Me.E_CRNOTE.Text = "E_CREDIT NOTE"
        '
        'Prodsale
        '
        Me.Prodsale.Name = "Prodsale"
        Me.Prodsale.Size = New System.Drawing.Size(261, 30)
        Me.Prodsale.Text = "Productwise Sales"
        '
        'FileMenu
        '
        Me.FileMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Product_Details, Me.Company_Details, Me.ToolStripSeparator3, Me.Supplier_Details, Me.Product_Sub_Group, Me.ToolStripSeparator4, Me.Settings, Me.Group_Master, Me.User_Admin, Me.Sales_Man_Master, Me.ToolStripSeparator5, Me.Customer_Master, Me.Scrap_Master, Me.Firm_Details, Me.Tax_File})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(50, 29)
        Me.FileMenu.Text = "File"
        Me.FileMenu.Visible = False
        '
        'Product_Details
        '
        Me.Product_Details.Image = CType(resources.GetObject("Product_Details.Image"), System.Drawing.Image)
        Me.Product_Details.ImageTransparentColor = System.Drawing.Color.Black
        Me.Product_Details.Name = "Product_Details"
        Me.Product_Details.Size = New System.Drawing.Size(268, 30)
        Me.Product_Details.Text = "&Product Details"
        '
        'Company_Details
        '
        Me.Company_Details.Image = CType(resources.GetObject("Company_Details.Image"), System.Drawing.Image)
        Me.Company_Details.ImageTransparentColor = System.Drawing.Color.Black
        Me.Company_Details.Name = "Company_Details"
        Me.Company_Details.Size = New System.Drawing.Size(268, 30)
        Me.Company_Details.Text = "&Company Details"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(265, 6)
        '
        'Supplier_Details
        '
        Me.Supplier_Details.Image = CType(resources.GetObject("Supplier_Details.Image"), System.Drawing.Image)
        Me.Supplier_Details.ImageTransparentColor = System.Drawing.Color.Black
        Me.Supplier_Details.Name = "Supplier_Details"
        Me.Supplier_Details.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Supplier_Details.Size = New System.Drawing.Size(268, 30)
        Me.Supplier_Details.Text = "&Supplier Details"
        '
        'Product_Sub_Group
        '
        Me.Product_Sub_Group.Name = "Product_Sub_Group"
        Me.Product_Sub_Group.Size = New System.Drawing.Size(268, 30)
        Me.Product_Sub_Group.Text = "Product Sub Group"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(265, 6)
        '
        'Settings
        '
        Me.Settings.Image = CType(resources.GetObject("Settings.Image"), System.Drawing.Image)
        Me.Settings.ImageTransparentColor = System.Drawing.Color.Black
        Me.Settings.Name = "Settings"
        Me.Settings.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.Settings.Size = New System.Drawing.Size(268, 30)
        Me.Settings.Text = "&Settings"
        '
        'Group_Master
        '
        Me.Group_Master.Image = CType(resources.GetObject("Group_Master.Image"), System.Drawing.Image)
        Me.Group_Master.ImageTransparentColor = System.Drawing.Color.Black
        Me.Group_Master.Name = "Group_Master"
        Me.Group_Master.Size = New System.Drawing.Size(268, 30)
        Me.Group_Master.Text = "&Group Master"
        '
        'User_Admin
        '
        Me.User_Admin.Name = "User_Admin"
        Me.User_Admin.Size = New System.Drawing.Size(268, 30)
        Me.User_Admin.Text = "User Admin"
        '
        'Sales_Man_Master
        '
        Me.Sales_Man_Master.Name = "Sales_Man_Master"
        Me.Sales_Man_Master.Size = New System.Drawing.Size(268, 30)
        Me.Sales_Man_Master.Text = "Sales &Man Master"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(265, 6)
        '
        'Customer_Master
        '
        Me.Customer_Master.Name = "Customer_Master"
        Me.Customer_Master.Size = New System.Drawing.Size(268, 30)
        Me.Customer_Master.Text = "Customer Master"
        '
        'Scrap_Master
        '
        Me.Scrap_Master.Name = "Scrap_Master"
        Me.Scrap_Master.Size = New System.Drawing.Size(268, 30)
        Me.Scrap_Master.Text = "Scrap Master"
        '
        'Firm_Details
        '
        Me.Firm_Details.Name = "Firm_Details"
        Me.Firm_Details.Size = New System.Drawing.Size(268, 30)
        Me.Firm_Details.Text = "Firm Details"
        '
        'Tax_File
        '
        Me.Tax_File.Name = "Tax_File"
        Me.Tax_File.Size = New System.Drawing.Size(268, 30)
        Me.Tax_File.Text = "Tax File"
        '
        'PurRptMenu
        '
        Me.PurRptMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Purchase_Register, Me.Purchase_Summary, Me.Purchase_Return_Summary, Me.Purchase_Return_Register, Me.Purchase_Register_Annexure_II, Me.PurchaseFromRegisterdSuppliersToolStripMenuItem, Me.ProductwisePurchaseToolStripMenuItem})
        Me.PurRptMenu.Name = "PurRptMenu"
        Me.PurRptMenu.Size = New System.Drawing.Size(160, 29)
        Me.PurRptMenu.Text = "Purchase Reports"
        '
        'Purchase_Register
        '
        Me.Purchase_Register.Name = "Purchase_Register"
        Me.Purchase_Register.Size = New System.Drawing.Size(358, 30)
        Me.Purchase_Register.Text = "Purchase Register"
        '
        'Purchase_Summary
        '
        Me.Purchase_Summary.Name = "Purchase_Summary"
        Me.Purchase_Summary.Size = New System.Drawing.Size(358, 30)
        Me.Purchase_Summary.Text = "Purchase Summary"
        '
        'Purchase_Return_Summary
        '
        Me.Purchase_Return_Summary.Name = "Purchase_Return_Summary"
        Me.Purchase_Return_Summary.Size = New System.Drawing.Size(358, 30)
        Me.Purchase_Return_Summary.Text = "Purchase Return Summary"
        '
        'Purchase_Return_Register
        '
        Me.Purchase_Return_Register.Name = "Purchase_Return_Register"
        Me.Purchase_Return_Register.Size = New System.Drawing.Size(358, 30)
        Me.Purchase_Return_Register.Text = "Purchase Return Register"
        '
        'Purchase_Register_Annexure_II
        '
        Me.Purchase_Register_Annexure_II.Name = "Purchase_Register_Annexure_II"
        Me.Purchase_Register_Annexure_II.Size = New System.Drawing.Size(358, 30)
        Me.Purchase_Register_Annexure_II.Text = "Purchase Register Annexure II"
        '
        'PurchaseFromRegisterdSuppliersToolStripMenuItem
        '
        Me.PurchaseFromRegisterdSuppliersToolStripMenuItem.Name = "PurchaseFromRegisterdSuppliersToolStripMenuItem"
        Me.PurchaseFromRegisterdSuppliersToolStripMenuItem.Size = New System.Drawing.Size(358, 30)
        Me.PurchaseFromRegisterdSuppliersToolStripMenuItem.Text = "Purchase From Registerd Suppliers"
        '
        'TrnMenu
        '
        Me.TrnMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TrnMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Purchase, Me.Billing, Me.ToolStripSeparator6, Me.Bar_Code, Me.Repack, Me.ToolStripSeparator7, Me.Sales_Return, Me.Combo_Pack, Me.Counter_Close, Me.Exchange, Me.Update_Rate, Me.Purchase_Return, Me.Redeem_Point, Me.Opening_Entry, Me.Stock_Adjustment, Me.Cashier})
        Me.TrnMenu.Name = "TrnMenu"
        Me.TrnMenu.Size = New System.Drawing.Size(112, 29)
        Me.TrnMenu.Text = "Transaction"
        Me.TrnMenu.Visible = False
        '
        'Purchase
        '
        Me.Purchase.ImageTransparentColor = System.Drawing.Color.Black
        Me.Purchase.Name = "Purchase"
        Me.Purchase.Size = New System.Drawing.Size(224, 30)
        Me.Purchase.Text = "&Purchase"
        '
        'Billing
        '
        Me.Billing.ImageTransparentColor = System.Drawing.Color.Black
        Me.Billing.Name = "Billing"
        Me.Billing.Size = New System.Drawing.Size(224, 30)
        Me.Billing.Text = "Billing"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(221, 6)
        '
        'Bar_Code
        '
        Me.Bar_Code.ImageTransparentColor = System.Drawing.Color.Black
        Me.Bar_Code.Name = "Bar_Code"
        Me.Bar_Code.Size = New System.Drawing.Size(224, 30)
        Me.Bar_Code.Text = "Bar Code "
        '
        'Repack
        '
        Me.Repack.Image = CType(resources.GetObject("Repack.Image"), System.Drawing.Image)
        Me.Repack.ImageTransparentColor = System.Drawing.Color.Black
        Me.Repack.Name = "Repack"
        Me.Repack.Size = New System.Drawing.Size(224, 30)
        Me.Repack.Text = "&Repack"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(221, 6)
        '
        'Sales_Return
        '
        Me.Sales_Return.Name = "Sales_Return"
        Me.Sales_Return.Size = New System.Drawing.Size(224, 30)
        Me.Sales_Return.Text = "Sales Return"
        '
        'Combo_Pack
        '
        Me.Combo_Pack.Name = "Combo_Pack"
        Me.Combo_Pack.Size = New System.Drawing.Size(224, 30)
        Me.Combo_Pack.Text = "Combo Pack"
        '
        'Counter_Close
        '
        Me.Counter_Close.Name = "Counter_Close"
        Me.Counter_Close.Size = New System.Drawing.Size(224, 30)
        Me.Counter_Close.Text = "Counter Close"
        '
        'Exchange
        '
        Me.Exchange.Name = "Exchange"
        Me.Exchange.Size = New System.Drawing.Size(224, 30)
        Me.Exchange.Text = "Exchange"
        '
        'Update_Rate
        '
        Me.Update_Rate.Name = "Update_Rate"
        Me.Update_Rate.Size = New System.Drawing.Size(224, 30)
        Me.Update_Rate.Text = "Update Rate"
        '
        'Purchase_Return
        '
        Me.Purchase_Return.Name = "Purchase_Return"
        Me.Purchase_Return.Size = New System.Drawing.Size(224, 30)
        Me.Purchase_Return.Text = "Purchase Return"
        '
        'Redeem_Point
        '
        Me.Redeem_Point.Name = "Redeem_Point"
        Me.Redeem_Point.Size = New System.Drawing.Size(224, 30)
        Me.Redeem_Point.Text = "Redeem Point"
        '
        'Opening_Entry
        '
        Me.Opening_Entry.Checked = True
        Me.Opening_Entry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opening_Entry.Name = "Opening_Entry"
        Me.Opening_Entry.Size = New System.Drawing.Size(224, 30)
        Me.Opening_Entry.Text = "Opening Entry"
        '
        'Stock_Adjustment
        '
        Me.Stock_Adjustment.Name = "Stock_Adjustment"
        Me.Stock_Adjustment.Size = New System.Drawing.Size(224, 30)
        Me.Stock_Adjustment.Text = "Stock Adjustment"
        '
        'Cashier
        '
        Me.Cashier.Name = "Cashier"
        Me.Cashier.Size = New System.Drawing.Size(224, 30)
        Me.Cashier.Text = "Cashier"
        '
        'MasterListMenu
        '
        Me.MasterListMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_List})
        Me.MasterListMenu.Name = "MasterListMenu"
        Me.MasterListMenu.Size = New System.Drawing.Size(109, 29)
        Me.MasterListMenu.Text = "Master List"
        Me.MasterListMenu.Visible = False
        '
        'Item_List
        '
        Me.Item_List.Name = "Item_List"
        Me.Item_List.Size = New System.Drawing.Size(151, 30)
        Me.Item_List.Text = "Item List"
        '
        'StockReports
        '
        Me.StockReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Stock_Statement, Me.Stock_Summary, Me.Stock_And_Sales_Statement})
        Me.StockReports.Name = "StockReports"
        Me.StockReports.Size = New System.Drawing.Size(133, 29)
        Me.StockReports.Text = "Stock Reports"
        Me.StockReports.Visible = False
        '
        'Stock_Statement
        '
        Me.Stock_Statement.Name = "Stock_Statement"
        Me.Stock_Statement.Size = New System.Drawing.Size(295, 30)
        Me.Stock_Statement.Text = "Stock Statement"
        '
        'Stock_Summary
        '
        Me.Stock_Summary.Name = "Stock_Summary"
        Me.Stock_Summary.Size = New System.Drawing.Size(295, 30)
        Me.Stock_Summary.Text = "Stock Summary"
        '
        'Stock_And_Sales_Statement
        '
        Me.Stock_And_Sales_Statement.Name = "Stock_And_Sales_Statement"
        Me.Stock_And_Sales_Statement.Size = New System.Drawing.Size(295, 30)
        Me.Stock_And_Sales_Statement.Text = "Stock And Sales Statement"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Backup, Me.Change_Password, Me.Patch, Me.Ac_Posting, Me.GSTR2ToolStripMenuItem, Me.TransporterMasterToolStripMenuItem, Me.EWayBillToolStripMenuItem, Me.EInvoiceUploadToolStripMenuItem, Me.EInvoiceCancelToolStripMenuItem, Me.ECreditNoteToolStripMenuItem, Me.ECreditNoteCancelToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(65, 29)
        Me.ToolsMenu.Text = "Tools"
        '
        'Backup
        '
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(247, 30)
        Me.Backup.Text = "Backup"
        Me.Backup.Visible = False
        '
        'Change_Password
        '
        Me.Change_Password.Name = "Change_Password"
        Me.Change_Password.Size = New System.Drawing.Size(247, 30)
        Me.Change_Password.Text = "Change Password"
        Me.Change_Password.Visible = False
        '
        'Patch
        '
        Me.Patch.Name = "Patch"
        Me.Patch.Size = New System.Drawing.Size(247, 30)
        Me.Patch.Text = "Patch"
        '
        'Ac_Posting
        '
        Me.Ac_Posting.Name = "Ac_Posting"
        Me.Ac_Posting.Size = New System.Drawing.Size(247, 30)
        Me.Ac_Posting.Text = "A/c Posting"
        Me.Ac_Posting.Visible = False
        '
        'GSTR2ToolStripMenuItem
        '
        Me.GSTR2ToolStripMenuItem.Name = "GSTR2ToolStripMenuItem"
        Me.GSTR2ToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.GSTR2ToolStripMenuItem.Text = "GSTR2"
        '
        'TransporterMasterToolStripMenuItem
        '
        Me.TransporterMasterToolStripMenuItem.Name = "TransporterMasterToolStripMenuItem"
        Me.TransporterMasterToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.TransporterMasterToolStripMenuItem.Text = "Transporter Master"
        '
        'EWayBillToolStripMenuItem
        '
        Me.EWayBillToolStripMenuItem.Name = "EWayBillToolStripMenuItem"
        Me.EWayBillToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.EWayBillToolStripMenuItem.Text = "E-Way Bill"
        '
        'EInvoiceUploadToolStripMenuItem
        '
        Me.EInvoiceUploadToolStripMenuItem.Name = "EInvoiceUploadToolStripMenuItem"
        Me.EInvoiceUploadToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.EInvoiceUploadToolStripMenuItem.Text = "E-Invoice Upload"
        '
        'EInvoiceCancelToolStripMenuItem
        '
        Me.EInvoiceCancelToolStripMenuItem.Name = "EInvoiceCancelToolStripMenuItem"
        Me.EInvoiceCancelToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.EInvoiceCancelToolStripMenuItem.Text = "E-Invoice Cancel"
        '
        'ECreditNoteToolStripMenuItem
        '
        Me.ECreditNoteToolStripMenuItem.Name = "ECreditNoteToolStripMenuItem"
        Me.ECreditNoteToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.ECreditNoteToolStripMenuItem.Text = "E-Credit Note"
        '
        'ECreditNoteCancelToolStripMenuItem
        '
        Me.ECreditNoteCancelToolStripMenuItem.Name = "ECreditNoteCancelToolStripMenuItem"
        Me.ECreditNoteCancelToolStripMenuItem.Size = New System.Drawing.Size(247, 30)
        Me.ECreditNoteCancelToolStripMenuItem.Text = "E-Credit Note Cancel"
        '
        'MnuStore
        '
        Me.MnuStore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Purchase_Entry, Me.Transfer, Me.Order_Entry, Me.Order_Form, Me.Price_Updation, Me.Transfer_Report})
        Me.MnuStore.Name = "MnuStore"
        Me.MnuStore.Size = New System.Drawing.Size(65, 29)
        Me.MnuStore.Text = "Store"
        Me.MnuStore.Visible = False
        '
        'Purchase_Entry
        '
        Me.Purchase_Entry.Name = "Purchase_Entry"
        Me.Purchase_Entry.Size = New System.Drawing.Size(203, 30)
        Me.Purchase_Entry.Text = "Purchase"
        '
        'Transfer
        '
        Me.Transfer.Name = "Transfer"
        Me.Transfer.Size = New System.Drawing.Size(203, 30)
        Me.Transfer.Text = "Transfer"
        '
        'Order_Entry
        '
        Me.Order_Entry.Name = "Order_Entry"
        Me.Order_Entry.Size = New System.Drawing.Size(203, 30)
        Me.Order_Entry.Text = "Order Entry"
        '
        'Order_Form
        '
        Me.Order_Form.Name = "Order_Form"
        Me.Order_Form.Size = New System.Drawing.Size(203, 30)
        Me.Order_Form.Text = "Order Form"
        '
        'Price_Updation
        '
        Me.Price_Updation.Name = "Price_Updation"
        Me.Price_Updation.Size = New System.Drawing.Size(203, 30)
        Me.Price_Updation.Text = "Price Updation"
        '
        'Transfer_Report
        '
        Me.Transfer_Report.Name = "Transfer_Report"
        Me.Transfer_Report.Size = New System.Drawing.Size(203, 30)
        Me.Transfer_Report.Text = "Transfer Report"
        '
        'AccountsToolStripMenuItem
        '
        Me.AccountsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Account_Master, Me.Account_Groups, Me.Profit_Centre, Me.Branch_Master, Me.Receipt_Voucher, Me.Payment_Voucher, Me.Journal_Voucher, Me.Sales_Voucher, Me.Purchase_Voucher, Me.Purchase_Return_Voucher, Me.Sales_Return_Voucher, Me.Opening_Balance_Entry, Me.Closing_Stock_Entry})
        Me.AccountsToolStripMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsToolStripMenuItem.Size = New System.Drawing.Size(97, 29)
        Me.AccountsToolStripMenuItem.Text = "Accounts"
        Me.AccountsToolStripMenuItem.Visible = False
        '
        'Account_Master
        '
        Me.Account_Master.Name = "Account_Master"
        Me.Account_Master.Size = New System.Drawing.Size(279, 30)
        Me.Account_Master.Text = "Account Master"
        '
        'Account_Groups
        '
        Me.Account_Groups.Name = "Account_Groups"
        Me.Account_Groups.Size = New System.Drawing.Size(279, 30)
        Me.Account_Groups.Text = "Account Groups"
        '
        'Profit_Centre
        '
        Me.Profit_Centre.Name = "Profit_Centre"
        Me.Profit_Centre.Size = New System.Drawing.Size(279, 30)
        Me.Profit_Centre.Text = "Profit Centre"
        '
        'Branch_Master
        '
        Me.Branch_Master.Name = "Branch_Master"
        Me.Branch_Master.Size = New System.Drawing.Size(279, 30)
        Me.Branch_Master.Text = "Branch Master"
        '
        'Receipt_Voucher
        '
        Me.Receipt_Voucher.Name = "Receipt_Voucher"
        Me.Receipt_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Receipt_Voucher.Text = "Receipt Voucher"
        '
        'Payment_Voucher
        '
        Me.Payment_Voucher.Name = "Payment_Voucher"
        Me.Payment_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Payment_Voucher.Text = "Payment Voucher"
        '
        'Journal_Voucher
        '
        Me.Journal_Voucher.Name = "Journal_Voucher"
        Me.Journal_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Journal_Voucher.Text = "Journal Voucher"
        '
        'Sales_Voucher
        '
        Me.Sales_Voucher.Name = "Sales_Voucher"
        Me.Sales_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Sales_Voucher.Text = "Sales Voucher"
        '
        'Purchase_Voucher
        '
        Me.Purchase_Voucher.Name = "Purchase_Voucher"
        Me.Purchase_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Purchase_Voucher.Text = "Purchase Voucher"
        '
        'Purchase_Return_Voucher
        '
        Me.Purchase_Return_Voucher.Name = "Purchase_Return_Voucher"
        Me.Purchase_Return_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Purchase_Return_Voucher.Text = "Purchase Return Voucher"
        '
        'Sales_Return_Voucher
        '
        Me.Sales_Return_Voucher.Name = "Sales_Return_Voucher"
        Me.Sales_Return_Voucher.Size = New System.Drawing.Size(279, 30)
        Me.Sales_Return_Voucher.Text = "Sales Return Voucher"
        '
        'Opening_Balance_Entry
        '
        Me.Opening_Balance_Entry.Checked = True
        Me.Opening_Balance_Entry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Opening_Balance_Entry.Name = "Opening_Balance_Entry"
        Me.Opening_Balance_Entry.Size = New System.Drawing.Size(279, 30)
        Me.Opening_Balance_Entry.Text = "Opening Balance Entry"
        '
        'Closing_Stock_Entry
        '
        Me.Closing_Stock_Entry.Name = "Closing_Stock_Entry"
        Me.Closing_Stock_Entry.Size = New System.Drawing.Size(279, 30)
        Me.Closing_Stock_Entry.Text = "Closing Stock Entry"
        '
        'AccountsReportsToolStripMenuItem
        '
        Me.AccountsReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Day_Book, Me.Ledger, Me.Trial_Balance, Me.PNL, Me.Balance_Sheet, Me.Accounts_Receivable, Me.Accounts_Payable})
        Me.AccountsReportsToolStripMenuItem.Name = "AccountsReportsToolStripMenuItem"
        Me.AccountsReportsToolStripMenuItem.Size = New System.Drawing.Size(163, 29)
        Me.AccountsReportsToolStripMenuItem.Text = "Accounts Reports"
        Me.AccountsReportsToolStripMenuItem.Visible = False
        '
        'Day_Book
        '
        Me.Day_Book.Name = "Day_Book"
        Me.Day_Book.Size = New System.Drawing.Size(244, 30)
        Me.Day_Book.Text = "Day Book"
        '
        'Ledger
        '
        Me.Ledger.Name = "Ledger"
        Me.Ledger.Size = New System.Drawing.Size(244, 30)
        Me.Ledger.Text = "Ledger"
        '
        'Trial_Balance
        '
        Me.Trial_Balance.Name = "Trial_Balance"
        Me.Trial_Balance.Size = New System.Drawing.Size(244, 30)
        Me.Trial_Balance.Text = "Trial Balance"
        '
        'PNL
        '
        Me.PNL.Name = "PNL"
        Me.PNL.Size = New System.Drawing.Size(244, 30)
        Me.PNL.Text = "P && L Account"
        '
        'Balance_Sheet
        '
        Me.Balance_Sheet.Name = "Balance_Sheet"
        Me.Balance_Sheet.Size = New System.Drawing.Size(244, 30)
        Me.Balance_Sheet.Text = "Balance Sheet"
        '
        'Accounts_Receivable
        '
        Me.Accounts_Receivable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Outstanding, Me.Unadjusted_Receipts})
        Me.Accounts_Receivable.Name = "Accounts_Receivable"
        Me.Accounts_Receivable.Size = New System.Drawing.Size(244, 30)
        Me.Accounts_Receivable.Text = "Accounts Receivable"
        '
        'Outstanding
        '
        Me.Outstanding.Name = "Outstanding"
        Me.Outstanding.Size = New System.Drawing.Size(244, 30)
        Me.Outstanding.Text = "Outstanding"
        '
        'Unadjusted_Receipts
        '
        Me.Unadjusted_Receipts.Name = "Unadjusted_Receipts"
        Me.Unadjusted_Receipts.Size = New System.Drawing.Size(244, 30)
        Me.Unadjusted_Receipts.Text = "Unadjusted Receipts"
        '
        'Accounts_Payable
        '
        Me.Accounts_Payable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Outstanding_Payment, Me.Unadjusted_Payment})
        Me.Accounts_Payable.Name = "Accounts_Payable"
        Me.Accounts_Payable.Size = New System.Drawing.Size(244, 30)
        Me.Accounts_Payable.Text = "Accounts Payable"
        '
        'Outstanding_Payment
        '
        Me.Outstanding_Payment.Name = "Outstanding_Payment"
        Me.Outstanding_Payment.Size = New System.Drawing.Size(256, 30)
        Me.Outstanding_Payment.Text = "Outstanding Payment"
        '
        'Unadjusted_Payment
        '
        Me.Unadjusted_Payment.Name = "Unadjusted_Payment"
        Me.Unadjusted_Payment.Size = New System.Drawing.Size(256, 30)
        Me.Unadjusted_Payment.Text = "Unadjusted Payment"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(213, 29)
        Me.WindowsMenu.Text = "Windows                       "
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(197, 30)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 29)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AremasToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 35)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1434, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'AremasToolStripButton
        '
        Me.AremasToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AremasToolStripButton.Image = CType(resources.GetObject("AremasToolStripButton.Image"), System.Drawing.Image)
        Me.AremasToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.AremasToolStripButton.Name = "AremasToolStripButton"
        Me.AremasToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AremasToolStripButton.Text = "New"
        Me.AremasToolStripButton.ToolTipText = "Area Master"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.ToolTipText = "Executive Master"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 667)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(1434, 30)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "test"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(35, 25)
        Me.ToolStripStatusLabel1.Text = "galnerel"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 25)
        '
        'DbService1
        '
        Me.DbService1.Credentials = Nothing
        Me.DbService1.Url = "http://203.0.113.10/biz_houpdater/HOUPDATER.ASMX"
        Me.DbService1.UseDefaultCredentials = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'AlteaPanel1
        '
        Me.AlteaPanel1.BackColor2 = System.Drawing.SystemColors.Control
        Me.AlteaPanel1.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel1.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel1.Location = New System.Drawing.Point(375, 69)
        Me.AlteaPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(12, 12)
        Me.AlteaPanel1.TabIndex = 9
        '
        'ProductwisePurchaseToolStripMenuItem
        '
        Me.ProductwisePurchaseToolStripMenuItem.Name = "ProductwisePurchaseToolStripMenuItem"
        Me.ProductwisePurchaseToolStripMenuItem.Size = New System.Drawing.Size(358, 30)
        Me.ProductwisePurchaseToolStripMenuItem.Text = "Productwise Purchase"
        '
        'Mainform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.gst
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1434, 697)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "Mainform"
        Me.Text = "BrideMex"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
