Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Public Class StockStatement
    Dim Csrdatafn As New ClassStockReportfn
    Dim ListDt As New DataTable
    Dim RptDt As New DataTable
    ''' <summary>
    ''' One-letter grouping code chosen in cmbList. GetList and GetStockStatement both receive it,
    ''' so the ticked list and the report use the same grouping.
    ''' </summary>
    Dim Opt As String

    Private Sub StockStatement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DtpDt.Value = Date.Today
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
        ' Selecting the first item loads its list through cmbList_SelectedIndexChanged, which sets
        ' Opt before Generate is pressed.
        cmbList.SelectedIndex = 0
    End Sub
    Private Sub StockStatement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        End If
    End Sub
    ' The grouping codes follow the order of the cmbList items, as in StockSum.
    Private Sub cmbList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.SelectedIndexChanged
        ' Mid is 1-based, so the index is shifted by one; for example, index 2 gives Mid("CSTR",
        ' 3, 1) = "T".
        Opt = Mid("CSTR", cmbList.SelectedIndex + 1, 1)
        ListDt = New DataTable
        Csrdatafn.GetList(Opt, ListDt)
        ' Sel is added after GetList fills the table, so it exists for every grouping; ListString
        ' sends the ticks to the server.
        Dim clmsel As New DataColumn("Sel", GetType(Boolean))
        clmsel.DefaultValue = False
        ListDt.Columns.Add(clmsel)
        DgOrd.DataSource = ListDt
        DgOrd.EnableHeadersVisualStyles = False
        DgOrd.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgOrd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' The code column stays in ListDt, and so in the XML, while hidden from the grid.
        If ListDt.Columns.Contains("code") Then DgOrd.Columns("code").Visible = False
    End Sub
    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        ' Ticks or clears every loaded row at once.
        For Each ro As DataRow In ListDt.Rows
            ro("Sel") = ChkSel.Checked
        Next
    End Sub
    ' The ticked groups go to the server as the grid table's XML, rooted at DocumentElement.
    Private Function ListString() As String
        Dim output As New StringWriter
        ' EndEdit commits a tick still being edited, so the XML includes the last change.
        DgOrd.EndEdit()
        ListDt.WriteXml(output)
        ' Single quotes are stripped from the whole text, values included.
        Return Replace(Replace(output.ToString(), "'", ""), "NewDataSet", "DocumentElement")
    End Function
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        RptDt = New DataTable
        Csrdatafn.GetStockStatement(DtpDt.Value, DtpFr.Value, DtpTo.Value, Opt, ListString(), RptDt)
        DgvRpt.DataSource = RptDt
        DgvRpt.EnableHeadersVisualStyles = False
        DgvRpt.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvRpt.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
    End Sub
    Private Function Get_Report() As ReportDocument
        Dim Rpt As New ReportDocument
        ' When no report has been made yet, Generate runs first with the current dates and ticks.
        If RptDt.Columns.Count = 0 Then BtnGenerate_Click(Me, Nothing)
        Rpt.Load(Application.StartupPath & "/Reports/STOCKSTATEMENT.rpt")
        Rpt.SetDataSource(RptDt)
        Rpt.SetParameterValue("Firmnm", Trim(m_sFirm))
        Rpt.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        ' The heading shows only the From and To dates; DtpDt goes to GetStockStatement but not
        ' into the heading.
        Rpt.SetParameterValue("Hdg", "Stock And Sales Statement from " & Format(DtpFr.Value, "dd/MM/yyyy") & " to " & Format(DtpTo.Value, "dd/MM/yyyy"))
        Return Rpt
    End Function
    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        Dim F As New Rpt_Viewer
        F.CrptV.ReportSource = Get_Report()
        F.Show()
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Prints one uncollated copy of pages 1 to 999.
        Get_Report().PrintToPrinter(1, False, 1, 999)
    End Sub
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        ' Exports the grid as shown, so a report must be generated first; unlike View and Print,
        ' this does not call Get_Report.
        GpBil.ExportGrid(DgvRpt, "Stock And Sales Statement from " & Format(DtpFr.Value, "dd-MM-yyyy") & " to " & Format(DtpTo.Value, "dd-MM-yyyy"))
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
