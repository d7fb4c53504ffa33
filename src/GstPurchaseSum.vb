' Windows form that builds and shows a GST purchase summary report for a chosen firm and date
' range. On load it fills the firm list, selects the first entry and sets both dates to today.
' Printing calls CreateGstPurchase, then fetches the grid table that becomes the data source of a
' report file under the startup path's Reports folder, shown in a viewer window.
Imports System.Data.OleDb
Imports System.Data
Public Class GstPurchaseSum
    Private Csrdata As New ClassSalesReport
    Private Csrdatafn As New ClassSalesReportfn

    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub
    ''' <summary>
    ''' Both pickers set to today give a single-day range.
    ''' </summary>
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    Private Sub GstPurchaseSum_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub Salesmanwise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetFirm(CmbFirm)
        ' Throws if GetFirm added no entries to the list.
        CmbFirm.SelectedIndex = 0
        Clearall()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Re-enabled when the report call finishes, whether or not it throws.
        Me.BtnPrint.Enabled = False
        Try
            Call View_SalesManWise()
        Finally
            Me.BtnPrint.Enabled = True
        End Try
    End Sub
    Sub View_SalesManWise()
        Dim objRpt As New Rpt_Viewer
        Dim rptD As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim dtgstbill As New DataTable
        Dim dtgstpur As New DataTable
        Dim dtgrid As New DataTable
        Dim dtrepgrid As New DataTable
        Dim dtto As New DataTable
        Dim myreportpath As String

        ' The firm code is the one character at position 52 of the combo text, while the name
        ' comes from its first 50 characters. The checkbox sends "B" when checked, otherwise "I".
        Csrdatafn.CreateGstPurchase(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), m_mthbase, IIf(ChkBdt.Checked = True, "B", "I"))
        Csrdatafn.GetRptGstPurchasegrid(Trim(DtpFr.Text), Trim(DtpTo.Text), Mid(CmbFirm.Text, 52, 1), dtrepgrid, IIf(ChkBdt.Checked = True, "B", "I"))

        myreportpath = System.Configuration.ConfigurationManager.AppSettings("Reportfolder")
        ' The myreportpath setting above is read but not used for this path.
        rptD.Load(System.Windows.Forms.Application.StartupPath & "/Reports/gstpurchasesum.rpt")
        rptD.SetDataSource(dtrepgrid)
        rptD.SetParameterValue("Firm", Trim(Mid(CmbFirm.Text, 1, 50)))
        rptD.SetParameterValue("Hdg", Trim("Purchase Summary from " & DtpFr.Text & " to " & DtpTo.Text))
        objRpt.CrptV.ReportSource = rptD
        objRpt.Show()
    End Sub


    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
