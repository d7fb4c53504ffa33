' Lets the user pick a firm and a date range, then builds a cess report in Crystal Reports and
' shows it in a separate viewer window. On load, the firm list is filled, the first firm is
' selected and both dates are set to today. Print builds the report data and opens the viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Configuration
Public Class Cessreport
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn

    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today

    End Sub

    Private Sub GstSalesSum_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' An empty firm list would make this index throw.
        CmbFirm.SelectedIndex = 0

        Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Disabling the button blocks a second click while the report is being built.
        BtnPrint.Enabled = False
        View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub
    Sub View_SalesManWise()
        Dim ObjView As New Rpt_Viewer
        Dim Report As ReportDocument
        Dim dt1 As New DataTable
        Dim dt2 As DataTable
        Dim dt3 As DataTable


        Report = New ReportDocument
        Dim CompReportPath As String
        Dim dtsales As New DataTable
        dt3 = New DataTable
        dt2 = New DataTable

        Dim DT As New DataTable
        ' The firm code is the single character at position 52 of the combo text. The firm's name
        ' is taken from its first 50 characters. CreateCESS runs first, then GetRptcess fills
        ' dtsales for the same dates and code.
        Csrdatafn.CreateCESS(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Csrdatafn.GetRptcess(CDate(Trim(DtpFr.Text)), CDate(Trim(DtpTo.Text)), Mid(CmbFirm.Text, 52, 1), dtsales, 0)


        CompReportPath = ConfigurationManager.AppSettings("Reportfolder")
        ' The report file is found relative to the application's startup folder.
        Report.Load(Application.StartupPath & "/Reports/cess.rpt")
        Report.SetDataSource(dtsales)

        Report.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Report.SetParameterValue("Hdg", Trim("KFC from " + DtpFr.Text + " to " + DtpTo.Text))
        ObjView.CrptV.ReportSource = Report
        ObjView.Show()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
