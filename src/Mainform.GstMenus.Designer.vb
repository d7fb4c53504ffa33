Partial Class Mainform
    Inherits System.Windows.Forms.Form

    Friend WithEvents Sales_Return_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Purchase_Return_Register As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_B2B As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_B2CS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_B2CL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_HSN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_CDNR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR1_CDNUR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSN_Validate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GSTR2_Matching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TRANS2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Documents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSNInwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KFCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSN_YEARLY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Purchase_Register_Annexure_II As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ANNEXURE1B2BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ANNEXUREIB2CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents PurchaseFromRegisterdSuppliersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents E_INVOICE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents E_CRNOTE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EINVREG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransporterMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EWayBillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EInvoiceUploadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EInvoiceCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ECreditNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ECreditNoteCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Prodsale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductwisePurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
