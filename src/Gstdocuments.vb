' Lets the user pick a firm and a date range, then shows a Crystal Reports document summary for
' them. Printing asks Csrdatafn to create GST sale and sales-return data for the range, then fills
' a table that becomes the report's data source.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Configuration

Public Class Gstdocuments
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub

    Sub Clearall()
        DtpFr.Value = Today
        DtpTo.Value = Today
    End Sub
    Private Sub GstSalesSum_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' Needs GetFirm to have added at least one firm, or setting index 0 throws.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report is built, so repeated clicks can't start a
        ' second run.
        BtnPrint.Enabled = False
        View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub
    Sub View_SalesManWise()
        Dim DtMain As New DataTable
        Dim Rp As New Rpt_Viewer
        Dim VStr As String
        Dim RptDocument As New ReportDocument
        ' The firm key is the one character at position 52 of the combo text, while the report's
        ' Firm parameter uses the trimmed first 50 characters.
        Csrdatafn.CreateGstSale(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.CreateGstSRET(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.GetRptdocuments(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), DtMain)
        VStr = ConfigurationManager.AppSettings.Item("Reportfolder")

        RptDocument.Load(Application.StartupPath & "/Reports/gstdocument.rpt")
        RptDocument.SetDataSource(DtMain)
        RptDocument.SetParameterValue("Firm", Trim(Mid(Me.CmbFirm.Text, 1, 50)))
        RptDocument.SetParameterValue("Hdg", Trim("Document Summary from " & DtpFr.Text & " to " & DtpTo.Text))
        Rp.CrptV.ReportSource = RptDocument
        Rp.Show()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
End Class
