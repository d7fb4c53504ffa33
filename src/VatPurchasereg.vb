' Builds a tax-rate-wise purchase register for the date range in DtpFr and DtpTo and shows it in
' RptView, with one row per purchase bill and a closing total row. Load_Details first reads the
' tax rates to create a pair of amount and tax columns per rate, then reads the bill lines and
' folds them into bill rows by rh_id. Pressing Enter on a bill row opens its item lines in DgvItem
' through the hidden s_id column, and Escape hides them again. The Excel export reads back the
' grid and relies on Totcols from the last Load_Details, while the two report buttons query the
' data afresh and hand it to Crystal Reports viewers.
Imports Newtonsoft.Json

Imports Microsoft.Office.Interop

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Configuration

Public Class VatPurchaseReg
    Dim Csrdata As ClassPurchaseReport
    ''' <summary>
    ''' Data access object behind the register, item and print queries in this form.
    ''' </summary>
    Dim Csrdatafn As ClassPurchaseReportfn
    ''' <summary>
    ''' Table bound to RptView; Load_Details replaces it on each run, and the row being filled sits
    ''' at index Slno - 1.
    ''' </summary>
    Dim m_Dt As DataTable
    ''' <summary>
    ''' Tadd, Tless and Tcoi are running totals of the Add, Less and Coin columns across all bills,
    ''' written into the total row.
    ''' </summary>
    Dim Tadd As Double
    Dim Tless As Double
    ''' <summary>
    ''' Number of rows added to m_Dt so far; the row just added sits at index Slno - 1.
    ''' </summary>
    Dim Slno As Double
    Dim Tadj As Double
    ''' <summary>
    ''' Count of m_Dt columns other than s_id, set by Load_Details; the grid styling and the Excel
    ''' export both use it, so an export before any Generate sees zero and writes no grid columns.
    ''' </summary>
    Dim Totcols As Integer
    Dim Tcoi As Double
    Sub New()
        Csrdata = New ClassPurchaseReport
        Csrdatafn = New ClassPurchaseReportfn
        m_Dt = New DataTable()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Resets both range pickers to today; it runs on form load, so a fresh form reports a single
    ''' day.
    ''' </summary>
    Public Sub Clearall()
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
    End Sub

    Private Sub SalesJournal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
    End Sub
    ''' <summary>
    ''' Rebuilds m_Dt from two queries over the chosen range and binds it to RptView. The first
    ''' query decides the columns: each row returned adds a Pu_&lt;rate&gt; column for the taxable
    ''' amount and, when the rate is nonzero, a Gst_&lt;rate&gt; column for the tax. The second
    ''' query returns bill lines, which are folded into one grid row per bill, followed by a Total
    ''' row flagged with "*" in s_flg.
    ''' </summary>
    Public Sub Load_Details()

        Dim vX As Integer
        Dim Vtax() As String
        Dim Vinv As String = ""
        Dim VCname As String = ""
        Dim VDt As String = ""
        Dim Vbillno As String = ""
        Dim Vexpr As String = ""
        Dim VHdrId As Double

        Dim VAdd, VLess, VAmt As Double
        Dim VRate1(), VRate2(), VSTax1(), VStax2() As Double
        Dim Vbranchnm As String = ""
        Dim VTinno As String = ""
        Dim HdrVw As DataTable = New DataTable
        Totcols = 0
        Dim Vheads() As Double
        Vheads = New Double(0) {}
        Dim VTaxString() As String
        VTaxString = New String(0) {}

        Dim VPTaxCols As Double
        VExpr = "" : Vinv = "" : VDt = "" : Vbillno = "" : VCname = "" : VTinno = ""

        m_Dt = New DataTable
        m_Dt.Clear()
        Csrdatafn.GetvatPurhead(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), HdrVw)
        ' With no tax rates for the range nothing is built, and RptView keeps whatever it last
        ' showed.
        If HdrVw.Rows.Count < 1 Then
            MsgBox("No records found")
            Exit Sub
        End If
        ' Arrays are sized one past the rate count because slots 1 to vX are used and slot 0 stays
        ' empty.
        ReDim VTaxString(HdrVw.Rows.Count)
        ReDim Vheads(HdrVw.Rows.Count)
        ReDim VTax(HdrVw.Rows.Count)
        m_Dt.Columns.Add(New DataColumn("Slno", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Date", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("GRNo", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("BillNo", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("BillDate", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Supplier", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("TIN", GetType(String)))

        ' Per rate, VTaxString(vX) names its amount column, Vheads(vX) holds the rate for matching
        ' bill lines, and VTax(vX) names its tax column. Each rd_txper is expected once, since
        ' DataTable column names must be unique. Example: rates 0, 5 and 12 give Pu_0, Pu_5,
        ' Gst_5, Pu_12, Gst_12 and a Totcols of 5.
        For Each hdr As DataRow In HdrVw.Rows
            VExpr = "Pu_" & Trim(rnull(hdr("rd_txper")))
            m_Dt.Columns.Add(New DataColumn(VExpr, GetType(String)))
            Totcols = Totcols + 1
            vX = vX + 1
            VTaxString(vX) = VExpr
            Vheads(vX) = rnull(hdr("rd_txper"))
            If rnull(hdr("rd_txper")) <> 0 Then

                VExpr = "Gst_" & Trim(rnull(hdr("rd_txper")))
                Totcols = Totcols + 1
                VTax(vX) = VExpr
                m_Dt.Columns.Add(New DataColumn(VExpr, GetType(String)))
            End If

        Next
        ' Per-rate accumulators indexed like Vheads: VRate1 and VSTax1 hold the current bill's
        ' amount and tax, and VRate2 and VStax2 hold the grand totals. New Double arrays start at
        ' zero.
        VSTax1 = New Double(vX) {}
        VStax2 = New Double(vX) {}


        VRate1 = New Double(vX) {}
        VRate2 = New Double(vX) {}
        For I = 1 To vX
            VRate1(vX) = 0
            VRate2(vX) = 0
            VStax2(vX) = 0
            VStax1(vX) = 0
        Next


        m_Dt.Columns.Add(New DataColumn("Add", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Less", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Coin", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("Net", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
        m_Dt.Columns.Add(New DataColumn("s_id", GetType(String)))
        ' Adds the 7 leading and 5 trailing fixed columns, so Totcols - 1 is the index of s_flg; the
        ' bill's id (s_id, hidden, which Enter reads) follows it and is not exported.
        Totcols = Totcols + 12
        Tadd = 0
        Tless = 0
        Slno = 0
        Tcoi = 0
        Tadj = 0
        VHdrId = 0


        ' HdrVw is refilled with bill lines; the lines of one bill must arrive next to each other,
        ' because a bill row is written each time rh_id changes.
        Csrdatafn.GetvatPurchasereg(Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), HdrVw)

        ' Control break on rh_id: when the id differs from the one held in VHdrId, the held bill
        ' is written out before the current line is read. VHdrId 0 means nothing is held yet, so
        ' the first line only starts a bill.
        For Each hdr As DataRow In HdrVw.Rows
            If VHdrId <> rnull(hdr("rh_id")) And VHdrId <> 0 Then
                Slno = Slno + 1
                ' VCname carries the bill date and Vbranchnm the supplier name, matching the
                ' BillDate and Supplier columns they land in.
                m_Dt.Rows.Add(Slno, VDt, Vinv, Vbillno, VCname, Vbranchnm, VTinno)
                ' Stores the bill id in the hidden column so Load_ItemDetails can fetch this
                ' bill's items.
                m_Dt.Rows(Slno - 1)("s_id") = VHdrId
                Vexpr = ""
                VPTaxCols = 0
                ' Writes this bill's amount and tax per rate, adds them to the grand totals and
                ' clears the bill slots, so a rate absent from the next bill shows zero instead of
                ' carrying over.
                For I = 1 To vX
                    m_Dt.Rows(Slno - 1)(VTaxString(I)) = TransformN(VRate1(I), 12, m_IDecpos, False, "")
                    If Vheads(I) <> 0 Then
                        m_Dt.Rows(Slno - 1)(VTax(I)) = TransformN(VStax1(I), 12, m_IDecpos, False, "")
                    End If
                    VPTaxCols = VPTaxCols + VStax1(I)
                    VPTaxCols = VPTaxCols + VRate1(I)
                    VStax2(I) = VStax2(I) + VStax1(I)
                    VRate2(I) = VRate2(I) + VRate1(I)
                    VStax1(I) = 0
                    VRate1(I) = 0
                Next
                m_Dt.Rows(Slno - 1)("Add") = TransformN(VAdd, 12, m_IDecpos, False, "")
                m_Dt.Rows(Slno - 1)("Less") = TransformN(Vless, 12, m_IDecpos, False, "")
                m_Dt.Rows(Slno - 1)("Coin") = TransformN(VAmt, 12, m_IDecpos, False, "")
                ' Net sums every rate's amount and tax, plus Add, minus Less, plus Coin. Example:
                ' 1000 at 5% with tax 50 and 200 at 12% with tax 24, with Add 10, Less 5 and Coin
                ' 0.40, gives 1279.40.
                m_Dt.Rows(Slno - 1)("Net") = TransformN(VPTaxCols + VAdd - Vless + VAmt, 12, m_IDecpos, False, "")
                m_Dt.AcceptChanges()
                Tadd = Tadd + VAdd
                Tless = Tless + Vless
                Tcoi = Tcoi + VAmt

            End If
            ' The header fields are read from every line, so the bill row takes the values from
            ' its last line.
            VHdrId = (rnull(hdr("rh_id")))
            VDt = Format(hdr("rh_dt"), "dd/MM/yyyy")
            Vinv = RnullS(hdr("rh_grn"))
            Vbillno = RnullS(hdr("rh_rn"))
            VCname = Format(hdr("rh_bdt"), "dd/MM/yyyy")
            Vbranchnm = RnullS(hdr("su_nm"))
            VTinno = RnullS(hdr("su_tin"))
            ' Each line's amount and tax go to the slot with the same rate. They replace rather
            ' than add to the slot, so a bill is expected to bring at most one line per rate.
            For I = 1 To vX
                If Vheads(I) = rnull(hdr("rd_txper")) Then
                    VRate1(I) = (rnull(hdr("rd_amt")))
                    VStax1(I) = rnull(hdr("rd_tax"))
                End If
            Next
            VAdd = rnull(hdr("rh_add"))
            Vless = rnull(hdr("rh_less"))
            VAmt = rnull(hdr("rh_coi"))
        Next
        ' The loop writes a bill only when the next one starts, so the last bill is written here
        ' with the same steps. If the second query returned no lines, this still adds one row with
        ' empty text and zeros.
        Slno = Slno + 1
        m_Dt.Rows.Add(Slno, VDt, Vinv, Vbillno, VCname, Vbranchnm, VTinno)
        m_Dt.Rows(Slno - 1)("s_id") = VHdrId
        Vexpr = ""
        VPTaxCols = 0
        For I = 1 To vX
            m_Dt.Rows(Slno - 1)(VTaxString(I)) = TransformN(VRate1(I), 12, m_IDecpos, False, "")
            If Vheads(I) <> 0 Then
                m_Dt.Rows(Slno - 1)(VTax(I)) = TransformN(VStax1(I), 12, m_IDecpos, False, "")
            End If
            VPTaxCols = VPTaxCols + VStax1(I)
            VPTaxCols = VPTaxCols + VRate1(I)
            VStax2(I) = VStax2(I) + VStax1(I)
            VRate2(I) = VRate2(I) + VRate1(I)
            VStax1(I) = 0
            VRate1(I) = 0
        Next
        m_Dt.Rows(Slno - 1)("Add") = TransformN(VAdd, 12, m_IDecpos, False, "")
        m_Dt.Rows(Slno - 1)("Less") = TransformN(Vless, 12, m_IDecpos, False, "")
        m_Dt.Rows(Slno - 1)("Coin") = TransformN(VAmt, 12, m_IDecpos, False, "")
        m_Dt.Rows(Slno - 1)("Net") = TransformN(VPTaxCols + VAdd - Vless + VAmt, 12, m_IDecpos, False, "")
        m_Dt.AcceptChanges()
        Tadd = Tadd + VAdd
        Tless = Tless + Vless
        Tcoi = Tcoi + VAmt


        ' Total row: its first cell is blank and its Date cell reads "Total". Slno is stepped
        ' after the add, so Slno - 1 still points at it.
        m_Dt.Rows.Add("", "Total", "", "", "", "", "")
        Slno = Slno + 1

        VPTaxCols = 0
        ' Grand totals per rate come from VRate2 and VStax2, which by now include every bill, the
        ' last one flushed above among them.
        For I = 1 To vX
            m_Dt.Rows(Slno - 1)(VTaxString(I)) = TransformN(VRate2(I), 12, m_IDecpos, False, "")
            If Vheads(I) <> 0 Then
                m_Dt.Rows(Slno - 1)(VTax(I)) = TransformN(VStax2(I), 12, m_IDecpos, False, "")
            End If
            VPTaxCols = VPTaxCols + VStax2(I)
            VPTaxCols = VPTaxCols + VRate2(I)
            VStax2(I) = 0
            VRate2(I) = 0

        Next
        m_Dt.Rows(Slno - 1)("Add") = TransformN(Tadd, 12, m_IDecpos, False, "")
        m_Dt.Rows(Slno - 1)("Less") = TransformN(Tless, 12, m_IDecpos, False, "")
        m_Dt.Rows(Slno - 1)("Coin") = TransformN(Tcoi, 12, m_IDecpos, False, "")
        ' Net is computed the same way as for a bill, using the summed Add, Less and Coin.
        m_Dt.Rows(Slno - 1)("Net") = TransformN(VPTaxCols + Tadd - Tless + Tcoi, 12, m_IDecpos, False, "")
        ' The "*" marks the total row so the Excel export can bold it.
        m_Dt.Rows(Slno - 1)("s_flg") = "*"
        m_Dt.AcceptChanges()
        Tadd = Tadd + VAdd
        Tless = Tless + Vless
        Tcoi = Tcoi + VAmt
        ' Binding happens after all rows are filled; the hidden s_flg and s_id columns stay in the
        ' data for the export and the item lookup.
        RptView.DataSource = m_Dt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.Columns.Item("s_flg").Visible = False
        RptView.Columns.Item("s_id").Visible = False
        ' Styles cells 1 to Totcols - 2 of the total row, that is Date through Net; the serial
        ' number cell keeps the default style and the hidden columns are left out. The outer loop
        ' runs once.
        For i1 = 1 To 1
            For I = 1 To Totcols - 2
                RptView.Rows(Slno - 1).Cells(I).Style.BackColor = Color.SteelBlue
                RptView.Rows(Slno - 1).Cells(I).Style.ForeColor = Color.White
                RptView.Rows(Slno - 1).Cells(I).Style.Font = New Font(RptView.Font, FontStyle.Bold)
            Next I
        Next

    End Sub
    ''' <summary>
    ''' Loads the item lines of the bill under RptView's current row, found by its hidden s_id, into
    ''' a fresh table bound to DgvItem. Quantities keep three decimals, free, replacement and short
    ''' counts none, purchase tax percent two, and money fields m_IDecpos.
    ''' </summary>
    Public Sub Load_ItemDetails()
        Dim DetVw As DataTable = New DataTable
        Dim DetSales As DataTable = New DataTable
        Dim Vslno As Integer = 0

        DetSales = New DataTable
        DetSales.Columns.Add(New DataColumn("s_slno", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_code", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_pmnm", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_prt", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_srt", GetType(String)))

        DetSales.Columns.Add(New DataColumn("s_mrp", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_nrt", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_qty", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_amt", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_dis", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_tax", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_frq", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_repl", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_sho", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_bn", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_ptax", GetType(String)))
        DetSales.Columns.Add(New DataColumn("s_stax", GetType(String)))

        Csrdatafn.GetPurchaseregdet(rnull(RptView.CurrentRow.Cells("s_id").Value), DetVw)


        For Each det As DataRow In DetVw.Rows
            Vslno = Vslno + 1
            ' Values are added in column order, so the last one, read from rd_tpsp, lands in
            ' s_stax.
            DetSales.Rows.Add(Vslno, RnullS(det("rd_pc")), _
                              RnullS(det("pm_nm")), _
                              TransformN(rnull(det("rd_prt")), 10, m_IDecpos, False, ""), _
                              TransformN(rnull(det("rd_srt")), 10, m_IDecpos, False, ""), _
                              TransformN(rnull(det("rd_mrp")), 10, m_IDecpos, False, ""), _
                              TransformN(rnull(det("rd_nrt")), 10, m_IDecpos, False, ""), _
                             TransformN(rnull(det("rd_qty")), 10, 3, False, ""), _
                             TransformN(rnull(det("rd_amt")), 12, m_IDecpos, False, ""), _
                               TransformN(rnull(det("rd_disamt")), 10, m_IDecpos, False, ""), _
                               TransformN(rnull(det("rd_taxamt")), 10, m_IDecpos, False, ""), _
                             TransformN(rnull(det("rd_frq")), 5, 0, False, ""), _
                             TransformN(rnull(det("rd_repl")), 6, 0, False, ""), _
                             TransformN(rnull(det("rd_sho")), 6, 0, False, ""), _
                            RnullS(det("rd_bn")), _
                            TransformN(rnull(det("rd_ptax")), 6, 2, False, ""), _
                            TransformN(rnull(det("rd_tpsp")), 10, m_IDecpos, False, ""))

        Next

        DgvItem.DataSource = DetSales
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' DisplayIndex fixes the on-screen order to match the add order. Numeric columns are
        ' right-aligned, most are read-only, and Batch is hidden.
        With DgvItem.Columns
            .Item("s_slno").Width = 30
            .Item("s_slno").HeaderText = "No"
            .Item("s_slno").DisplayIndex = 0
            .Item("s_slno").ReadOnly = True

            .Item("s_code").Width = 100
            .Item("s_code").HeaderText = "Code"
            .Item("s_code").DisplayIndex = 1
            .Item("s_code").ReadOnly = True

            .Item("s_pmnm").Width = 250
            .Item("s_pmnm").HeaderText = "Item"
            .Item("s_pmnm").DisplayIndex = 2
            .Item("s_pmnm").ReadOnly = True


            .Item("s_prt").Width = 100
            .Item("s_prt").HeaderText = "By.rate"
            .Item("s_prt").DisplayIndex = 3
            .Item("s_prt").ReadOnly = True

            .Item("s_srt").HeaderText = "Se.Rate"
            .Item("s_srt").Width = 100
            .Item("s_srt").DisplayIndex = 4
            .Item("s_srt").ReadOnly = True

            .Item("s_mrp").HeaderText = "M.R.P"
            .Item("s_mrp").Width = 100
            .Item("s_mrp").DisplayIndex = 5
            .Item("s_mrp").Visible = True

            .Item("s_nrt").HeaderText = "Net.Rate"
            .Item("s_nrt").Width = 100
            .Item("s_nrt").DisplayIndex = 6
            .Item("s_nrt").Visible = True
            .Item("s_nrt").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_nrt").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight


            .Item("s_qty").HeaderText = "Qty"
            .Item("s_qty").Width = 100
            .Item("s_qty").DisplayIndex = 7
            .Item("s_qty").Visible = True
            .Item("s_qty").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_qty").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight


            .Item("s_amt").HeaderText = "Amount"
            .Item("s_amt").Width = 100
            .Item("s_amt").DisplayIndex = 8
            .Item("s_amt").ReadOnly = True
            .Item("s_amt").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight


            .Item("s_dis").HeaderText = "Dis"
            .Item("s_dis").Width = 100
            .Item("s_dis").DisplayIndex = 9
            .Item("s_dis").ReadOnly = True
            .Item("s_dis").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_dis").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight


            .Item("s_tax").HeaderText = "Tax"
            .Item("s_tax").Width = 100
            .Item("s_tax").DisplayIndex = 10
            .Item("s_tax").ReadOnly = True
            .Item("s_tax").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_tax").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight

            .Item("s_frq").HeaderText = "Free"
            .Item("s_frq").Width = 100
            .Item("s_frq").DisplayIndex = 11
            .Item("s_frq").ReadOnly = True
            .Item("s_frq").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_frq").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight

            .Item("s_repl").HeaderText = "Repl"
            .Item("s_repl").Width = 100
            .Item("s_repl").DisplayIndex = 12
            .Item("s_repl").ReadOnly = True
            .Item("s_repl").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_repl").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight

            .Item("s_sho").HeaderText = "Short"
            .Item("s_sho").Width = 100
            .Item("s_sho").DisplayIndex = 13
            .Item("s_sho").ReadOnly = True
            .Item("s_sho").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_sho").DefaultCellStyle.Alignment = _
            DataGridViewContentAlignment.BottomRight

            .Item("s_bn").HeaderText = "Batch"
            .Item("s_bn").Width = 100
            .Item("s_bn").DisplayIndex = 14
            .Item("s_bn").Visible = False

            .Item("s_ptax").HeaderText = "Pu.Tax%"
            .Item("s_ptax").Width = 100
            .Item("s_ptax").DisplayIndex = 15
            .Item("s_ptax").ReadOnly = True
            .Item("s_ptax").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_ptax").DefaultCellStyle.Alignment = _
                 DataGridViewContentAlignment.BottomRight


            .Item("s_stax").HeaderText = "S.Tax%"
            .Item("s_stax").Width = 100
            .Item("s_stax").DisplayIndex = 16
            .Item("s_stax").ReadOnly = True
            .Item("s_stax").HeaderCell.Style.Alignment = _
                  DataGridViewContentAlignment.BottomRight
            .Item("s_stax").DefaultCellStyle.Alignment = _
                  DataGridViewContentAlignment.BottomRight


        End With
        ' Giving DgvItem focus lets its Escape handler fire without a click.
        DgvItem.Focus()
    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        ' The button stays disabled until Load_Details returns.
        BtnGenerate.Enabled = False
        Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        View_SalesJournal()
        BtnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' Sends the register for the range to SalesJournal.rpt under the folder named by the
    ''' Reportfolder app setting and shows it in a new Rpt_Viewer. Unlike the grid, the query and
    ''' the DateFrom and Dateto parameters use the pickers' displayed text rather than yyyy-MM-dd.
    ''' </summary>
    Public Sub View_SalesJournal()

        Dim CrptV As Rpt_Viewer = New Rpt_Viewer()
        Dim ReportDoc As ReportDocument = New ReportDocument()
        Dim dtpSearch As DataTable = New DataTable()
        Dim CompDt As DataTable = New DataTable()
        Csrdatafn.GetPurchasereg(Trim(DtpFr.Text), Trim(DtpTo.Text), dtpSearch)
        Dim Vfilpath As String = ConfigurationManager.AppSettings("Reportfolder")
        ReportDoc.Load(ConfigurationManager.AppSettings("Reportfolder") + "/Reports/SalesJournal.rpt")
        ReportDoc.SetDataSource(dtpSearch)
        ReportDoc.SetParameterValue("DateFrom", Trim(DtpFr.Text))
        ReportDoc.SetParameterValue("Dateto", Trim(DtpTo.Text))
        CrptV.CrptV.ReportSource = ReportDoc
        CrptV.Show()

    End Sub

    Private Sub AlteaPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel2.Paint

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        ' Escape hides the items and hands focus back to the register.
        If e.KeyCode = Keys.Escape Then
            DgvItem.Visible = False
            RptView.Focus()
        End If
    End Sub

    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Enter opens the item panel for the selected bill; DgvItem is made visible first and then
        ' filled.
        If e.KeyCode = Keys.Enter Then
            DgvItem.Visible = True
            Load_ItemDetails()
        End If
    End Sub

    ''' <summary>
    ''' Copies the register grid into a new, visible Excel workbook. The firm name, firm address and
    ''' a title with the range go on rows 1 to 3, headers on row 4, and grid rows from row 5 on.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim NewApp As New Excel.Application
        Dim NewWorkBook As Excel.Workbook
        Dim NewWorkSheet As Excel.Worksheet
        Dim Cols As Integer
        Dim Tlrows As Short
        Dim Tlcols As Short
        Try
            NewWorkBook = NewApp.Workbooks.Add
            NewWorkSheet = NewWorkBook.Worksheets(1)
            NewApp.Visible = True
            Tlrows = RptView.RowCount - 1
            Tlcols = Totcols - 1
            With NewWorkSheet
                .Cells.Select()
                .Cells.Delete()

                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                .Cells(3, 1).value = "Taxwise Purchase Registere" & " From " & Format(DtpFr.Value, "dd-MM-yyyy") & " To " & Format(DtpTo.Value, "dd-MM-yyyy")
                ' Columns 0 to Totcols - 1 are read. The last of these is s_flg, which is skipped,
                ' and s_id beyond it is never read.
                For Cols = 0 To Tlcols
                    If Cols <> Totcols - 1 Then
                        .Cells(4, Cols + 1).Value = RptView.Columns(Cols).HeaderText
                    End If
                Next
                For Row = 0 To Tlrows
                    For Cols = 0 To Tlcols Step 1
                        If Cols <> Totcols - 1 Then
                            .Cells(Row + 5, Cols + 1).value = RptView.Rows(Row).Cells(Cols).Value
                        End If
                    Next
                    ' Only the row flagged "*", which is the total row, is made bold.
                    If Not RnullS(RptView.Rows(Row).Cells(Totcols - 1).Value) = "*" Then
                    Else
                        .Rows(Row + 5, ).Font.FontStyle = "Bold"
                    End If
                Next
                ' A range such as "3:1" covers rows 1 to 3, so these lines together leave the
                ' first four rows bold at size 10.
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()

                .Cells(1, 1).Select()
            End With
        Catch ex As Exception

            ' Any Excel failure is reported in a message box and the export stops.
            MsgBox(Err.Description)
            Exit Sub
        Finally
            ' Only the local reference is dropped; the workbook stays open in Excel for the user.
            NewApp = Nothing
        End Try


    End Sub

    ''' <summary>
    ''' Prints the GST purchase register. The data comes from ClassServer.fvGetVatPurregcry for the
    ''' range in yyyy-MM-dd form and the current branch, and its first table feeds VATPURREGBILL.rpt
    ''' under the application's startup folder, with the firm name and a heading passed as
    ''' parameters.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CrptV As Rpt_Viewer = New Rpt_Viewer()
        Dim ReportDoc As ReportDocument = New ReportDocument()
        Dim dts As DataTable = New DataTable()
        Dim cs As New ClassServer

        Dim dst As DataSet
        dst = cs.fvGetVatPurregcry(m_Constring, Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), m_BranchCode)
        dts = dst.Tables(0)
        ReportDoc.Load(Application.StartupPath & "/Reports/VATPURREGBILL.rpt")
        ReportDoc.SetDataSource(dts)
        ReportDoc.SetParameterValue("firm", Trim(m_sFirm))
        ReportDoc.SetParameterValue("Hdg", "Gst Purchase Register" & " from " & Trim(DtpFr.Text) & " To " & Trim(DtpTo.Text))
        CrptV.CrptV.ReportSource = ReportDoc
        CrptV.Show()
    End Sub
End Class
