' Routes menu choices in the main MDI window to child forms: each active handler creates a new
' form instance, sets this form as its MDI parent and shows it. Drop-down menus are dispatched by
' the Name string of the clicked item, while other entries have their own Click handler, and many
' wired handlers have empty bodies. Only the store and master-list entries first call
' ChkForm_Loaded and stop when it returns True, so every other entry opens another instance on
' each click. A timer tick calls UpdateTrn, and Dispose releases the designer component container
' before the base form.
Partial Public Class Mainform
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Raised for items in the MnuStore drop-down, with the clicked item identified by its designer
    ''' Name, so renaming a menu item in the designer silently breaks its case here.
    ''' </summary>
    Private Sub MnuStore_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MnuStore.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "Purchase_Entry"
                ' ChkForm_Loaded is passed a form name string; when it returns True, Return leaves
                ' the handler without creating or showing another instance.
                If ChkForm_Loaded("VegGrct") Then Return
                ' A fresh instance is made each time the check lets the click through; the local
                ' variable is the only reference held in this class, so nothing here tracks the
                ' form after Show.
                Dim VegGrctmdi As New VegGRct
                ' MdiParent is set before Show so the form opens inside this window; WinForms
                ' throws ArgumentException when the assigned parent is not an MDI container.
                VegGrctmdi.MdiParent = Me
                VegGrctmdi.Show()
            Case "Transfer"
                If ChkForm_Loaded("Transfer") Then Return
                Dim go As New Transfer
                go.MdiParent = Me
                go.Show()
            Case "Order_Entry"
                If ChkForm_Loaded("Reord") Then Return
                Dim goi As New Reord
                goi.MdiParent = Me
                goi.Show()
            Case "Order_Form"
                If ChkForm_Loaded("VegOrderform") Then Return
                Dim VegOrderformmdi As New VegOrderform
                VegOrderformmdi.MdiParent = Me
                VegOrderformmdi.Show()
            Case "Price_Updation"
                If ChkForm_Loaded("VegPrice") Then Return
                Dim pu As New VegPrice
                pu.MdiParent = Me
                pu.Show()
            Case "Transfer_Report"
                If ChkForm_Loaded("Tfrreport") Then Return
                Dim Tfrreportmdi As New Tfrreport
                Tfrreportmdi.MdiParent = Me
                Tfrreportmdi.Show()
            ' Any item whose Name matches no case, such as a separator or a newly added entry,
            ' lands here and nothing happens, so each new menu entry needs its own Case with the
            ' exact Name.
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the top-level store entry only runs this empty body; opening forms is done per item
    ''' in the drop-down handler above.
    ''' </summary>
    Private Sub MnuStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStore.Click

    End Sub

    ''' <summary>
    ''' The method name does not match the item it serves; only the Handles clause decides which
    ''' event runs it, here Purchase_Summary.Click, and the body is empty.
    ''' </summary>
    Private Sub VatPurchaseRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase_Summary.Click


    End Sub

    Private Sub FileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click

    End Sub

    Private Sub Sales_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sales_Register.Click

    End Sub

    ''' <summary>
    ''' Wired to Gst_Summary.Click despite its method name; searching by item name finds it through
    ''' the Handles clause, not the method name.
    ''' </summary>
    Private Sub Sales_Summary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gst_Summary.Click

    End Sub

    ''' <summary>
    ''' An item named Purchase_Entry is also dispatched in MnuStore_DropDownItemClicked; if this is
    ''' that item, opening a form here as well would run both paths on one click and show two
    ''' windows.
    ''' </summary>
    Private Sub Purchase_Entry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase_Entry.Click

    End Sub

    ''' <summary>
    ''' Each tick calls UpdateTrn, so whatever it does repeats at the timer's interval for as long
    ''' as the timer stays enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateTrn()
    End Sub

    ''' <summary>
    ''' Handles Redeem_Point.Click even though the method is named for another item; the body is
    ''' empty.
    ''' </summary>
    Private Sub RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Redeem_Point.Click

    End Sub

    Private Sub Order_Entry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Order_Entry.Click

    End Sub

    Private Sub AccountsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Unlike the store menu, no case here calls ChkForm_Loaded, so repeated clicks open several
    ''' independent MDI children of the same form class.
    ''' </summary>
    Private Sub AccountsToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles AccountsToolStripMenuItem.DropDownItemClicked
        ' Select Case compares strings under Option Compare, which is Binary by default, so each
        ' case must match the item's Name exactly, letter case included.
        Select Case e.ClickedItem.Name
            Case "Account_Master"
                Dim Account_Mastermdi As New AccountMaster
                Account_Mastermdi.MdiParent = Me
                Account_Mastermdi.Show()
            Case "Account_Groups"
                Dim Account_Groupsmdi As New Groupmaster
                Account_Groupsmdi.MdiParent = Me
                Account_Groupsmdi.Show()
            Case "Profit_Centre"
                Dim Profit_Centremdi As New ProfitCentre
                Profit_Centremdi.MdiParent = Me
                Profit_Centremdi.Show()
            Case "Branch_Master"
                Dim Branch_Mastermdi As New BranchMaster
                Branch_Mastermdi.MdiParent = Me
                Branch_Mastermdi.Show()
            Case "Receipt_Voucher"
                Dim Receipt_Vouchermdi As New RctVou
                Receipt_Vouchermdi.MdiParent = Me
                Receipt_Vouchermdi.Show()
            Case "Sales_Voucher"
                Dim Sales_Vouchermdi As New SV
                Sales_Vouchermdi.MdiParent = Me
                Sales_Vouchermdi.Show()
            Case "Payment_Voucher"
                Dim Payment_Vouchermdi As New PayVou
                Payment_Vouchermdi.MdiParent = Me
                Payment_Vouchermdi.Show()
            Case "Purchase_Voucher"
                Dim Purchase_Vouchermdi As New PuVou
                Purchase_Vouchermdi.MdiParent = Me
                Purchase_Vouchermdi.Show()
            Case "Journal_Voucher"
                Dim Journal_Vouchermdi As New JV
                Journal_Vouchermdi.MdiParent = Me
                Journal_Vouchermdi.Show()
            Case "Purchase_Return_Voucher"
                Dim Purchase_Return_Vouchermdi As New PRVou
                Purchase_Return_Vouchermdi.MdiParent = Me
                Purchase_Return_Vouchermdi.Show()
            Case "Sales_Return_Voucher"
                Dim Sales_Return_Vouchermdi As New Srv
                Sales_Return_Vouchermdi.MdiParent = Me
                Sales_Return_Vouchermdi.Show()
            Case "Opening_Balance_Entry"
                Dim Opening_Balance_Entrymdi As New OpVou
                Opening_Balance_Entrymdi.MdiParent = Me
                Opening_Balance_Entrymdi.Show()
            Case "Closing_Stock_Entry"
                Dim Closing_Stock_EntryMdi As New CLVou
                Closing_Stock_EntryMdi.MdiParent = Me
                Closing_Stock_EntryMdi.Show()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Opened from the item's own Click rather than a drop-down dispatcher, with no loaded check,
    ''' so every click adds another instance.
    ''' </summary>
    Private Sub Outstanding_Payment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Outstanding_Payment.Click
        Dim Outstanding_Paymentmdi As New OUTPAY
        Outstanding_Paymentmdi.MdiParent = Me
        Outstanding_Paymentmdi.Show()
    End Sub

    Private Sub Unadjusted_Payment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unadjusted_Payment.Click
        Dim Unadjusted_Paymentmdi As New UnAdjPay
        Unadjusted_Paymentmdi.MdiParent = Me
        Unadjusted_Paymentmdi.Show()
    End Sub

    Private Sub Outstanding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Outstanding.Click
        Dim Outstandingmdi As New OUT
        Outstandingmdi.MdiParent = Me
        Outstandingmdi.Show()
    End Sub

    Private Sub Unadjusted_Receipts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Unadjusted_Receipts.Click
        Dim Unadjusted_Receiptsmdi As New UnAdjRct
        Unadjusted_Receiptsmdi.MdiParent = Me
        Unadjusted_Receiptsmdi.Show()
    End Sub

    Private Sub AccountsReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountsReportsToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Dispatches the accounts reports drop-down like the other menus; only direct children of this
    ''' drop-down raise the event, so an entry moved into a nested submenu needs a handler on its
    ''' new parent.
    ''' </summary>
    Private Sub AccountsReportsToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles AccountsReportsToolStripMenuItem.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "Day_Book"
                Dim Day_Bookmdi As New DayBook
                Day_Bookmdi.MdiParent = Me
                Day_Bookmdi.Show()
            Case "Ledger"
                Dim Ledgermdi As New Ledger
                Ledgermdi.MdiParent = Me
                Ledgermdi.Show()
            Case "Trial_Balance"
                Dim Trial_Balancemdi As New Tb
                Trial_Balancemdi.MdiParent = Me
                Trial_Balancemdi.Show()
            Case "PNL"
                Dim PNLmdi As New Pnl
                PNLmdi.MdiParent = Me
                PNLmdi.Show()
            Case "Balance_Sheet"
                Dim Balance_Sheetmdi As New Bsheet
                Balance_Sheetmdi.MdiParent = Me
                Balance_Sheetmdi.Show()
            Case Else
        End Select
    End Sub

    Private Sub ToolsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsMenu.Click

    End Sub

    Private Sub MasterListMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterListMenu.Click

    End Sub

    ''' <summary>
    ''' Item_List is the only routed entry; its case guards against duplicates the same way the
    ''' store menu does.
    ''' </summary>
    Private Sub MasterListMenu_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MasterListMenu.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "Item_List"
                ' A second click on Item_List while ChkForm_Loaded("Productlist") returns True
                ' reaches Return and leaves the handler with no new form.
                If ChkForm_Loaded("Productlist") Then Return
                Dim Item_Listmdi As New Productlist
                Item_Listmdi.MdiParent = Me
                Item_Listmdi.Show()
            Case Else
        End Select
    End Sub

    Private Sub StockReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockReports.Click

    End Sub

    ''' <summary>
    ''' Stock report entries are created without a loaded check, one new form per click.
    ''' </summary>
    Private Sub StockReports_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StockReports.DropDownItemClicked
        Select Case e.ClickedItem.Name
            Case "Stock_And_Sales_Statement"
                Dim Stock_And_Sales_Statementmdi As New StockStatement
                Stock_And_Sales_Statementmdi.MdiParent = Me
                Stock_And_Sales_Statementmdi.Show()
            Case "Stock_Statement"
                Dim Stock_Statementmdi As New SpStksta
                Stock_Statementmdi.MdiParent = Me
                Stock_Statementmdi.Show()
            Case "Stock_Summary"
                Dim Stock_Summarymdi As New StockSum
                Stock_Summarymdi.MdiParent = Me
                Stock_Summarymdi.Show()
            Case Else
        End Select
    End Sub

    Private Sub Tax_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tax_File.Click

    End Sub

    Private Sub Ac_Posting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ac_Posting.Click

    End Sub

    ''' <summary>
    ''' This and the GST and e-invoice entries that follow use a dedicated Click handler with the
    ''' same create, set parent, show steps.
    ''' </summary>
    Private Sub GSTR2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSTR2ToolStripMenuItem.Click
        Dim GSTR2mdi As New GSTR2
        GSTR2mdi.MdiParent = Me
        GSTR2mdi.Show()
    End Sub

    Private Sub HSNInwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSNInwardToolStripMenuItem.Click
        Dim HSNInwardmdi As New HSNInward
        HSNInwardmdi.MdiParent = Me
        HSNInwardmdi.Show()
    End Sub


    ''' <summary>
    ''' The menu item and the form class have unrelated names, so trace this entry through the class
    ''' Cessreport rather than the item name.
    ''' </summary>
    Private Sub KFCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KFCToolStripMenuItem.Click
        Dim Cessreportmdi As New Cessreport
        Cessreportmdi.MdiParent = Me
        Cessreportmdi.Show()
    End Sub

    Private Sub GSTR1_HSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSTR1_HSN.Click

    End Sub

    Private Sub HSN_YEARLY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HSN_YEARLY.Click

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click

    End Sub

    Private Sub Purchase_Register_Annexure_II_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase_Register_Annexure_II.Click
        Dim PurchaseGstRega2mdi As New PurchaseGstRega2
        PurchaseGstRega2mdi.MdiParent = Me
        PurchaseGstRega2mdi.Show()
    End Sub

    Private Sub ANNEXURE1B2BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANNEXURE1B2BToolStripMenuItem.Click
        Dim ANX1B2Bmdi As New ANX1B2B
        ANX1B2Bmdi.MdiParent = Me
        ANX1B2Bmdi.Show()
    End Sub

    Private Sub ANNEXUREIB2CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANNEXUREIB2CToolStripMenuItem.Click
        Dim ANX1B2CSmdi As New ANX1B2CS
        ANX1B2CSmdi.MdiParent = Me
        ANX1B2CSmdi.Show()
    End Sub

    Private Sub SalRptMenu_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalRptMenu.DropDownOpening

    End Sub

    Private Sub PurchaseFromRegisterdSuppliersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseFromRegisterdSuppliersToolStripMenuItem.Click
        Dim PURCHASEB2Bmdi As New PURCHASEB2B
        PURCHASEB2Bmdi.MdiParent = Me
        PURCHASEB2Bmdi.Show()
    End Sub

    ''' <summary>
    ''' ItemClicked on the MenuStrip is raised for its top-level items; entries inside a drop-down
    ''' report to that drop-down's DropDownItemClicked, which is why routing lives in those
    ''' handlers.
    ''' </summary>
    Private Sub MenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    Private Sub E_INVOICE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles E_INVOICE.Click
        Dim EINVmdi As New EINV
        EINVmdi.MdiParent = Me
        EINVmdi.Show()
    End Sub

    Private Sub Documents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Documents.Click

    End Sub

    Private Sub E_CRNOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles E_CRNOTE.Click
        Dim ECRNOTEMDI As New ECRNOTE
        ECRNOTEMDI.MdiParent = Me
        ECRNOTEMDI.Show()
    End Sub

    Private Sub Purchase_Return_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Purchase_Return_Register.Click

    End Sub

    Private Sub EINVREG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EINVREG.Click
        Dim EinvRegMDI As New EinvReg
        EinvRegMDI.MdiParent = Me
        EinvRegMDI.Show()
    End Sub

    Private Sub TransporterMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransporterMasterToolStripMenuItem.Click
        Dim Transportmdi As New TRANSPORT
        Transportmdi.MdiParent = Me
        Transportmdi.Show()
    End Sub

    Private Sub EWayBillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EWayBillToolStripMenuItem.Click
        Dim EWaymdi As New EWAYBILL
        EWaymdi.MdiParent = Me
        EWaymdi.Show()
    End Sub

    Private Sub EInvoiceUploadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EInvoiceUploadToolStripMenuItem.Click
        Dim EinvUploadmdi As New EINVUpload
        EinvUploadmdi.MdiParent = Me
        EinvUploadmdi.Show()
    End Sub

    Private Sub EInvoiceCancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EInvoiceCancelToolStripMenuItem.Click
        Dim EINVCANCELMDI As New EINVCancel
        EINVCANCELMDI.MdiParent = Me
        EINVCANCELMDI.Show()
    End Sub

    Private Sub ECreditNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECreditNoteToolStripMenuItem.Click
        Dim ECreditNotemdi As New ECRNUpload
        ECreditNotemdi.MdiParent = Me
        ECreditNotemdi.Show()
    End Sub

    Private Sub ECreditNoteCancelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECreditNoteCancelToolStripMenuItem.Click
        Dim ECRNCancelMDI As New ECRNCancel
        ECRNCancelMDI.MdiParent = Me
        ECRNCancelMDI.Show()
    End Sub

    Private Sub GSTR2_Matching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSTR2_Matching.Click

    End Sub

    Private Sub Prodsale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prodsale.Click
        Dim GSTProdsalemdi As New GSTProdSale
        GSTProdsalemdi.MdiParent = Me
        GSTProdsalemdi.Show()
    End Sub

    Private Sub ProductwisePurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductwisePurchaseToolStripMenuItem.Click
        Dim GSTProdPurchasemdi As New GSTProdPurchase
        GSTProdPurchasemdi.MdiParent = Me
        GSTProdPurchasemdi.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when reached through Dispose() and False from the finalizer; only in
        ' the first case may managed objects such as the component container be touched.
        Try
            ' components can be Nothing when the designer created no components for this form,
            ' hence the check before disposing it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form and its controls are released even when disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
