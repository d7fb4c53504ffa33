' Builds a sales return register for the date range chosen on the form, with one amount column and
' one tax column per tax rate, and shows it in a grid. Load_Details first reads the distinct rates
' to build the columns. It then walks the detail rows, sums each bill into per-rate slots and
' writes one grid row per bill, followed by a grand total row. The Excel export copies that grid
' and relies on Totcols set by Load_Details, so Generate must run first. Print fetches its own
' data through ClassServer and does not use the grid.
Imports Microsoft.Office.Interop
Public Class SalesRetReg
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    ''' <summary>
    ''' Rebuilt on every Load_Details call and bound to the grid as its data source.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim Tadd As Double
    Dim Tless As Double
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Once built, this equals the column count of m_Dt: five fixed columns, one or two per rate,
    ''' then Net and s_flg. Grid styling and the Excel export index columns by it.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double

    ''' <summary>
    ''' Resets both date pickers to today; the form's Load event calls it.
    ''' </summary>
    Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    Private Sub SalesJournal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clearall()
    End Sub
    ''' <summary>
    ''' Makes two passes: one over the rate list to shape the table, one over the detail rows to
    ''' fill it. A grid row is written only when the bill id changes, and once more after the loop
    ''' for the last bill.
    ''' </summary>
    Sub Load_Details()
        Dim dtab As New DataTable
        Dim seridet As Double
        Dim Gstsid As String
        Dim NetAmt As Double
        Dim cnt As Double
        Dim m_sBilldt As String = ""
        Dim m_sBillNo As String = ""
        Dim m_bgotData As Boolean
        Dim m_dCurId As Double
        Dim m_sParty As String = ""
        Dim m_SalNet As Double
        Dim m_lAmt() As Double
        Dim m_lTax() As Double
        Dim m_SalCol() As String
        Dim m_GstCOL() As String
        Dim m_lAmtT() As Double
        Dim m_lTaxT() As Double
        Dim m_sTIN As String = ""
        Dim m_lPer() As Double
        Dim m_LoopNo As Integer
        m_Dt = New DataTable
        m_Dt.Clear()
        Dim i As Integer = 0, k As Integer = 0
        ' Each returned row supplies one tax rate in sd_txper. Rates must be distinct, since a
        ' repeated rate gives a repeated column name and Columns.Add would throw.
        Csrdatafn.GetvatSalrethead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), dtab)
        If dtab.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If
        Totcols = 0
        ' The rate arrays are used from index 1, so slot 0 stays empty. Sizing them by the row
        ' count leaves room for every rate.
        ReDim m_lPer(dtab.Rows.Count)
        ReDim m_SalCol(dtab.Rows.Count)
        ReDim m_GstCOL(dtab.Rows.Count)
        m_Dt.Columns.Add(New DataColumn("Slno", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Date", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("BillNo", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Party", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("TIN", GetType(String)))
        For Each DRR As DataRow In dtab.Rows
            ' A rate of 12 gives the columns "Sale_12" and "Gst_12". A zero rate gets only a Sale
            ' column and leaves its m_GstCOL slot empty, which is why every later loop checks
            ' m_lPer before writing a Gst cell.
            Gstsid = "Sale_" & Trim(rnull(DRR.Item("sd_txper")))
            m_Dt.Columns.Add(New DataColumn(Gstsid, GetType(String)))
            Totcols = Totcols + 1
            m_LoopNo = m_LoopNo + 1
            m_SalCol(m_LoopNo) = Gstsid
            m_lPer(m_LoopNo) = rnull(DRR.Item("sd_txper"))
            If rnull(DRR.Item("sd_txper")) <> 0 Then
                Gstsid = "Gst_" & Trim(rnull(DRR.Item("sd_txper")))

                Totcols = Totcols + 1
                m_GstCOL(m_LoopNo) = Gstsid
                m_Dt.Columns.Add(New DataColumn(Gstsid, GetType(String)))
            End If
        Next
        ' m_lAmt and m_lTax hold the bill being collected; m_lAmtT and m_lTaxT hold the running
        ' grand totals per rate.
        ReDim m_lAmt(m_LoopNo)
        ReDim m_lTax(m_LoopNo)
        ReDim m_lAmtT(m_LoopNo)
        ReDim m_lTaxT(m_LoopNo)
        For i = 1 To m_LoopNo
            m_lAmt(m_LoopNo) = 0
            m_lAmtT(m_LoopNo) = 0
            m_lTaxT(m_LoopNo) = 0
            m_lTax(m_LoopNo) = 0
        Next
        m_Dt.Columns.Add(New DataColumn("Net", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
        ' The 7 covers the five leading text columns plus Net and s_flg.
        Totcols = Totcols + 7
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        m_dCurId = 0
        m_sBilldt = ""
        m_sBillNo = ""
        m_bgotData = False

        ' Grouping works only if all rows of one sh_id arrive next to each other. If a bill's rows
        ' were split, that bill would appear as two grid rows.
        Csrdatafn.GetvatSalretregDet(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), dtab)
        For Each DR As DataRow In dtab.Rows
            ' m_bgotData stops the very first detail row from flushing an empty bill, because no
            ' bill has been collected yet.
            If m_dCurId <> rnull(DR.Item("sh_id")) And m_bgotData = True Then
                Slno = Slno + 1
                ' Each bill adds exactly one row, so the new row sits at index Slno - 1.
                m_Dt.Rows.Add(Slno, m_sBilldt, m_sBillNo, m_sParty, m_sTIN)
                Gstsid = ""
                m_SalNet = 0
                ' A bill with 100 at 5% (tax 5) and 200 at 12% (tax 24) gets Net = 329. Each slot
                ' is then added to the grand totals and cleared for the next bill.
                For l As Integer = 1 To m_LoopNo
                    m_Dt.Rows(Slno - 1).Item(m_SalCol(l)) = TransformN(m_lAmt(l), 12, m_IDecpos)
                    If m_lPer(l) <> 0 Then
                        m_Dt.Rows(Slno - 1).Item(m_GstCOL(l)) = TransformN(m_lTax(l), 12, m_IDecpos)
                    End If
                    m_SalNet = m_SalNet + m_lTax(l)
                    m_SalNet = m_SalNet + m_lAmt(l)
                    m_lTaxT(l) = m_lTaxT(l) + m_lTax(l)
                    m_lAmtT(l) = m_lAmtT(l) + m_lAmt(l)
                    m_lTax(l) = 0
                    m_lAmt(l) = 0
                Next
                m_Dt.Rows(Slno - 1).Item("Net") = TransformN(m_SalNet, 12, m_IDecpos)
                m_Dt.AcceptChanges()
                Tadd = Tadd + NetAmt
                Tless = Tless + cnt
                Tcoi = Tcoi + seridet
                m_sBillNo = ""
                m_sParty = ""
            End If
            m_dCurId = rnull(DR.Item("sh_id"))
            m_bgotData = True
            m_sBilldt = Format(rNullD(DR.Item("sh_dt")), "dd/MM/yyyy")
            m_sBillNo = Trim(RnullS(DR.Item("sh_no")))
            m_sTIN = Trim(RnullS(DR.Item("cu_tin")))
            m_sParty = Trim(RnullS(DR.Item("sh_name")))
            ' A "*" flag only replaces the party name with a cancelled marker. The bill's amounts
            ' still count in the totals.
            If Trim(RnullS(DR.Item("sh_flg"))) = "*" Then m_sParty = "***Cancelled***"
            For j As Integer = 1 To m_LoopNo
                ' A row's amount and tax go to the slot whose rate matches. They are assigned, not
                ' added, so a second row of the same rate in the same bill replaces the first.
                If m_lPer(j) = rnull(DR.Item("sd_txper")) Then
                    m_lAmt(j) = rnull(DR.Item("sd_amt"))
                    m_lTax(j) = rnull(DR.Item("sd_tax"))
                End If
            Next
            seridet = rnull(DR.Item("sh_coi"))
        Next
        ' Flushes the last bill, which the loop never writes because no later id change follows
        ' it.
        Slno = Slno + 1
        m_Dt.Rows.Add(Slno, m_sBilldt, m_sBillNo, m_sParty, m_sTIN)
        Gstsid = ""
        m_SalNet = 0
        For l As Integer = 1 To m_LoopNo
            m_Dt.Rows(Slno - 1).Item(m_SalCol(l)) = TransformN(m_lAmt(l), 12, m_IDecpos)
            If m_lPer(l) <> 0 Then
                m_Dt.Rows(Slno - 1).Item(m_GstCOL(l)) = TransformN(m_lTax(l), 12, m_IDecpos)
            End If
            m_SalNet = m_SalNet + m_lTax(l)
            m_SalNet = m_SalNet + m_lAmt(l)
            m_lTaxT(l) = m_lTaxT(l) + m_lTax(l)
            m_lAmtT(l) = m_lAmtT(l) + m_lAmt(l)
            m_lTax(l) = 0
            m_lAmt(l) = 0
        Next
        m_Dt.Rows(Slno - 1).Item("Net") = TransformN(m_SalNet, 12, m_IDecpos)
        m_Dt.AcceptChanges()
        Tadd = Tadd + NetAmt
        Tless = Tless + cnt
        Tcoi = Tcoi + seridet
        ' The total row is added without a serial number. Slno is still increased so that Slno - 1
        ' points at this row.
        m_Dt.Rows.Add("", "Total", "", "", "")
        Slno = Slno + 1
        m_SalNet = 0
        For l As Integer = 1 To m_LoopNo
            m_Dt.Rows(Slno - 1).Item(m_SalCol(l)) = TransformN(m_lAmtT(l), 12, m_IDecpos)
            If m_lPer(l) <> 0 Then
                m_Dt.Rows(Slno - 1).Item(m_GstCOL(l)) = TransformN(m_lTaxT(l), 12, m_IDecpos)
            End If
            m_SalNet = m_SalNet + m_lTaxT(l)
            m_SalNet = m_SalNet + m_lAmtT(l)
            m_lTaxT(l) = 0
            m_lAmtT(l) = 0
        Next
        m_Dt.Rows(Slno - 1).Item("Net") = TransformN(m_SalNet, 12, m_IDecpos)
        ' The "*" in the hidden s_flg column marks this as the total row, so the Excel export can
        ' make it bold.
        m_Dt.Rows(Slno - 1).Item("s_flg") = "*"
        m_Dt.AcceptChanges()
        Tadd = Tadd + NetAmt
        Tless = Tless + cnt
        Tcoi = Tcoi + seridet
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns("s_flg").Visible = False
        With RptView.Columns
            ' Columns 0 to 4 are text. The loop runs from the first Sale column up to Net at
            ' Totcols - 2 and stops before the hidden s_flg. With m_IDecpos = 2 the format becomes
            ' "N2".
            For i = 5 To Totcols - 2
                .Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item(i).DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))
            Next
        End With

        ' Styles only the total row, the last row at index Slno - 1, from the second column
        ' through Net.
        For rowscount As Integer = 1 To 1
            For cellcount As Integer = 1 To Totcols - 2
                RptView.Rows(Slno - 1).Cells(cellcount).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(cellcount).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(cellcount).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next
        Next
    End Sub
    Private Sub BtnGenerate_Click(sender As Object, e As EventArgs) Handles BtnGenerate.Click
        ' The button stays disabled while the report is built, so a second click cannot start
        ' another build.
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs)
        Clearall()
    End Sub

    ''' <summary>
    ''' Writes the title lines to rows 1 to 3, the headers to row 4 and the grid rows from row 5 on.
    ''' It skips the s_flg column but reads it to make the total row bold.
    ''' </summary>
    Private Sub CmdExcel_Click(sender As Object, e As EventArgs) Handles CmdExcel.Click
        Dim rowscount, cellcount As Integer
        Dim xlApp As New Excel.Application
        Try
            Dim xlWB As Excel.Workbook
            Dim xlWS As Excel.Worksheet
            xlWB = xlApp.Workbooks.Add
            xlWS = xlWB.Worksheets(1)
            xlApp.Visible = True
            ' These counts are Int16, so a grid with more than 32,767 rows would overflow here.
            Dim rowcount, ColCount As Int16
            rowcount = RptView.RowCount - 1
            ' With Totcols columns the last index is Totcols - 1, which is s_flg; the loops below
            ' write every column except that one.
            ColCount = Totcols - 1
            With xlWS
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Sales Register From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                For colaloop As Integer = 0 To ColCount
                    If colaloop <> Totcols - 1 Then
                        .Cells(4, colaloop + 1).Value = RptView.Columns(colaloop).HeaderText
                    End If
                Next
                For rowsloop As Integer = 0 To rowcount
                    For colloop As Integer = 0 To ColCount
                        If colloop <> Totcols - 1 Then
                            .Cells(rowsloop + 5, colloop + 1).value = RptView.Rows(rowsloop).Cells(colloop).Value
                        End If
                    Next
                    If RnullS(RptView.Rows(rowsloop).Cells(Totcols - 1).Value) = "*" Then
                        .Rows(rowsloop + 5, Type.Missing).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("1:1", Type.Missing).Font.Size = 10
                .Rows("2:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("2:1", Type.Missing).Font.Size = 10
                .Rows("3:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("3:1", Type.Missing).Font.Size = 10
                .Rows("4:1", Type.Missing).Font.FontStyle = "Bold"
                .Rows("4:1", Type.Missing).Font.Size = 10
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            ' Any COM or interop error ends the export and is shown in a message box.
            MsgBox(Err.Description)
        Finally
            ' This only drops the reference. The workbook stays open in Excel because the
            ' application was made visible.
            xlApp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Queries its own dataset with the connection string and branch code for the picked dates. It
    ''' then loads the report file from the Reports folder under the startup path and passes the
    ''' firm name and a heading as parameters.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim doc As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim dt As DataTable
        Dim ds As DataSet
        Dim Cn As ClassServer = New ClassServer
        Dim Info As New Rpt_Viewer
        ds = New DataSet
        doc = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        dt = New DataTable
        ds = Cn.fvGetVatSalretregDetCRY(m_Constring, Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), m_BranchCode)
        dt = ds.Tables(0)
        doc.Load(Application.StartupPath & "/Reports/VATSALESREGBILL.rpt")
        doc.SetDataSource(dt)
        doc.SetParameterValue("firm", Trim(m_sFirm))
        doc.SetParameterValue("Hdg", "Sales Return Register from " & Trim(DtpFr.Text) & " To " & Trim(DtpTo.Text))
        Info.CrptV.ReportSource = doc
        Info.Show()
    End Sub

End Class
