' Builds and shows a GST summary report for one firm over a date range. Loading the form fills the
' firm list, selects the first firm and sets both dates to today. Print first runs four build
' calls on the report helper, for sales, sales returns, purchases and purchase returns. It then
' reads four grid tables with the same dates and firm code. These are bound to the main report and
' its three subreports, and the report opens in a new viewer window.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Public Class GstSummary
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint
     
    End Sub

    ''' <summary>
    ''' Both pickers set to today give a one-day range.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    Private Sub GstSummary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' Setting index 0 throws if GetFirm added no items.
        CmbFirm.SelectedIndex = 0
        Call Clearall()
    End Sub

    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        ' Disabled during the run to block repeat clicks. It is re-enabled even after an exception.
        BtnPrint.Enabled = False
        Try
            Call View_SalesManWise()
        Finally
            BtnPrint.Enabled = True
        End Try
    End Sub

    Public Sub View_SalesManWise()
        Dim rptdocsalesreturn As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rptname, sSql As String
        Dim dt1 As New DataTable
        Dim dtsale As New DataTable
        Dim dtsaleret As New DataTable
        Dim dtpur As New DataTable
        Dim dtpurret As New DataTable
        Dim Crptv As New Rpt_Viewer
        Call Csrdatafn.CreateGstSRET(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Call Csrdatafn.CreateGstSale(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase)
        Call Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked, "B", "I"))
        Call Csrdatafn.CreateGstPret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")

        Call Csrdatafn.GetRptGstsalesgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dt1, 0)
        Call Csrdatafn.GetRptGstSRETgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dtsaleret)
        Call Csrdatafn.GetRptGstPurchasegrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dtpur, IIf(ChkBdt.Checked, "B", "I"))
        Call Csrdatafn.GetRptGstPretgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dtpurret)

        rptname = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")

        rptdocsalesreturn.Load(Application.StartupPath & "/Reports/" & "gstsum.rpt")

        ' The sales table feeds the main report. The subreports are bound by position in
        ' gstsum.rpt: 0 takes purchase returns, 1 purchases, 2 sales returns.
        rptdocsalesreturn.SetDataSource(dt1)
        rptdocsalesreturn.Subreports(0).SetDataSource(dtpurret)
        rptdocsalesreturn.Subreports(1).SetDataSource(dtpur)
        rptdocsalesreturn.Subreports(2).SetDataSource((dtsaleret))

        rptdocsalesreturn.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        rptdocsalesreturn.SetParameterValue("Hdg", Trim("Gst Summary from " & DtpFr.Text & " to " & DtpTo.Text))


        ' Every subreport parameter gets a value, even an empty one, so the viewer has none left
        ' to prompt for.
        rptdocsalesreturn.SetParameterValue("FirmSRET", "")
        rptdocsalesreturn.SetParameterValue("HdgSRET", "")
        rptdocsalesreturn.SetParameterValue("FirmPRET", "")
        rptdocsalesreturn.SetParameterValue("HdgPRET", "")
        rptdocsalesreturn.SetParameterValue("FirmPUR", "")
        rptdocsalesreturn.SetParameterValue("HdgPUR", "")

        Crptv.CrptV.ReportSource = rptdocsalesreturn
        Crptv.Show()
    End Sub

    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
