''' <summary>
''' Builds a GST sales return summary for a chosen date range and firm and shows it in a Crystal
''' Reports viewer. On load the firm list is filled and both dates reset to today. Print calls
''' View_SalesManWise, which first calls CreateGstSRET and then reads a grid table through
''' GetRptGstSRETgrid, using the same dates and firm code for both. That table becomes the report's
''' data source, and the firm name and a heading are passed as report parameters.
''' </summary>
Public Class GstSretSum
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    Private Sub GstSretSum_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal

    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' GetFirm must have added at least one entry, because index 0 on an empty list throws.
        CmbFirm.SelectedIndex = 0
        Call Clearall()

    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The button stays disabled while the report builds, which blocks repeat clicks, and
        ' Finally turns it back on even if building fails.
        BtnPrint.Enabled = False
        Try
            View_SalesManWise()
        Finally
            BtnPrint.Enabled = True
        End Try
    End Sub
    Public Sub View_SalesManWise()
        Dim Rvr As New Rpt_Viewer
        Dim Dts As DataTable
        Dim Dts_det As DataTable
        Dim Dts_tot As DataTable
        Dim ReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dts = New DataTable

        Dim rpth As String
        Dim Dts_sum As DataTable
        Dim Dts_grid As New DataTable
        Dts_det = New DataTable

        Dts_sum = New DataTable
        Dts_tot = New DataTable


        Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)

        Call Csrdatafn.GetRptGstSRETgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Dts_grid)

        rpth = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")
        ReportDocument.Load(Application.StartupPath & "/Reports/gstsalereturnsum.rpt")
        ReportDocument.SetDataSource(Dts_grid)
        ReportDocument.SetParameterValue("Firm", (Trim(Mid(CmbFirm.Text, 1, 50))))
        ' The heading uses the pickers' displayed text, so the dates appear in their on-screen
        ' format.
        ReportDocument.SetParameterValue("Hdg", (Trim("Sales Return Summary from " & DtpFr.Text & " to " & DtpTo.Text)))
        Rvr.CrptV.ReportSource = ReportDocument
        Rvr.Show()

    End Sub
    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
