' Lets the user pick a firm and a date range, then on Print builds purchase-return summary data
' through Csrdatafn and shows it in a Crystal Report viewer.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Configuration

Public Class GstPretSum
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn

    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub
    Private Sub GstPretSum_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        With Me
            .WindowState = FormWindowState.Normal
        End With
    End Sub
    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' Selects the first firm so the print code has text to slice; an empty list would throw
        ' here.
        CmbFirm.SelectedIndex = 0
        Clearall()

    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Blocks repeat clicks while the report builds; it is re-enabled only if View_SalesManWise
        ' returns without throwing.
        BtnPrint.Enabled = False
        View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub
    Sub View_SalesManWise()
        Dim RptV As New Rpt_Viewer
        Dim Rptdoc As New ReportDocument()
        Dim Dtb1 As New DataTable
        Dim Dtb As New DataTable
        Dim Dt As New DataTable
        Dim Dta As New DataTable
        Dim Dtr As New DataTable
        Dim rptfile As String

        ' The firm code passed here is the single character at position 52 of the combo text,
        ' while characters 1 to 50 give the firm name parameter.
        Csrdatafn.CreateGstPret(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, "")
        Csrdatafn.GetRptGstPretgrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), Dtb)
        rptfile = ConfigurationManager.AppSettings("Reportfolder")
        Rptdoc.Load(Application.StartupPath & "/Reports/gstpretsum.rpt")
        Rptdoc.SetDataSource(Dtb)

        Rptdoc.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        Rptdoc.SetParameterValue("Hdg", Trim("Purchase Return Summary from " & DtpFr.Text & " to " & DtpTo.Text))

        RptV.CrptV.ReportSource = Rptdoc
        RptV.Show()
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

End Class
