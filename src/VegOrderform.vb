' Fetches order-form rows for the chosen date through Csrdatafn.GetORDERFORM and shows them in a
' Crystal report inside a new Rpt_Viewer window. The ChkDet checkbox drives both the query flag
' and the report layout.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Public Class VegOrderform
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn

    Private Sub AlteaPanel1_Paint(sender As Object, e As PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub

    Public Sub Clearall()
        ' Called from Load, so the form opens on today's date.
        DtpFr.Value = Date.Today
    End Sub

    Private Sub Salesmanwise_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clearall()
    End Sub


    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        ' Disabling the button until the viewer is shown stops repeated clicks from opening
        ' duplicate reports.
        BtnPrint.Enabled = False
        View_SalesManWise()
        BtnPrint.Enabled = True
    End Sub

    Public Sub View_SalesManWise()
        Dim View As New Rpt_Viewer
        Dim crDoc As New ReportDocument
        Dim mtable As New DataTable
        Dim CrptPath As String
        Dim dstRcpt As New DataTable

        ' Ticked sends 1 and unticked sends 0, and dstRcpt then becomes the report's data source.
        Csrdatafn.GetORDERFORM(CDate(Trim(DtpFr.Text)), dstRcpt, CInt(IIf(ChkDet.Checked, 1, 0)))
        CrptPath = Configuration.ConfigurationManager.AppSettings("Reportfolder")


        If ChkDet.Checked = True Then
            ' Both layouts load from the Reports folder under the program's start folder.
            crDoc.Load(Application.StartupPath & "/Reports/vegorderformTBL.rpt")
        Else
            crDoc.Load(Application.StartupPath & "/Reports/vegorderform.rpt")
        End If

        crDoc.SetDataSource(dstRcpt)
        View.CrptV.ReportSource = crDoc
        View.Show()

    End Sub


    Private Sub btnexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
End Class
