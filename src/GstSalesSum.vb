''' <summary>
''' Lets the user choose a firm and a date range, then shows a GST sales summary as a Crystal
''' report. On load, the firm list is filled, the first firm is selected and both dates are reset to
''' today. Print calls View_SalesManWise. That method calls CreateGstSale, then fills dsCustomers
''' through GetRptGstsalesgrid using the same dates and firm code, binds the table to gstsalesum.rpt
''' and opens it in the viewer.
''' </summary>
Public Class GstSalesSum

    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    Public Sub Clearall()
        DtpFr.Value = System.DateTime.Today
        DtpTo.Value = System.DateTime.Today
    End Sub
    Private Sub GstSalesSum_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GetFirm(CmbFirm)
        ' Index 0 needs GetFirm to have added at least one item, or this throws.
        CmbFirm.SelectedIndex = 0
        Call Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Disabled while the report is built, so repeated clicks can't start a second run.
        BtnPrint.Enabled = False
        Call View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub
    Public Sub View_SalesManWise()

        Dim rptCustomer As New Rpt_Viewer
        Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim dt1 As New DataTable
        Dim dt3 As New DataTable
        Dim strRptPath As String
        Dim dsCustomers As New DataTable


        Csrdatafn.CreateGstSale(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        Csrdatafn.GetRptGstsalesgrid(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), dsCustomers, 0)


        strRptPath = (System.Configuration.ConfigurationManager.AppSettings("Reportfolder"))
        Report.Load(Application.StartupPath & "/Reports/gstsalesum.rpt")
        Report.SetDataSource(dsCustomers)

        Report.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Report.SetParameterValue("Hdg", Trim("Sales Summary from " & DtpFr.Text & " to " & DtpTo.Text))
        rptCustomer.CrptV.ReportSource = Report
        rptCustomer.Show()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
