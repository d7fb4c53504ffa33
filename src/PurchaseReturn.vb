' Runs a purchase return voucher form. A supplier, branch and bill number head a grid of returned
' items, and each line is priced, discounted, taxed and saved through ClassPretFn. Typing a
' voucher number loads that voucher through GetTRct into RctData and Dt, and Scatter rebuilds the
' grid table SpDt from Dt. Each grid edit runs Calc_Total, which rewrites every line's amount,
' discount, tax and net cells and the footer labels; ending a quantity edit opens the stock panel,
' where Showstock lists the product's batches and DgStock_KeyDown copies the chosen batch back
' into the line. Saving runs Calc_Total, then Setdata serializes the filled grid lines to XML into
' RctData, then Insertdata is called; the update button also prints the return as a Crystal
' Reports document.
Imports System.io
Imports System.Data
Imports System.Drawing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class PurchaseReturn
    Dim Nogroup As Boolean
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    Dim NewProdRow As Integer
    Dim Stid As Double
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the voucher number typed in txtVouNo already exists; Scatter then fills the header
    ''' fields from RctData and puts the caret on the last grid row.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Header record of the voucher: filled by GetTRct when a voucher is loaded, and by Setdata
    ''' before Insertdata or UpdatePurchaseReurn.
    ''' </summary>
    Dim RctData As New ClassPret
    Dim Supdata As New ClassSupplier
    Dim SupdataFn As New ClassSupplierFn
    ''' <summary>
    ''' Copy of the grid's filled lines, serialized to XML by Setdata.
    ''' </summary>
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim RctdataFn As New ClassPretFn
    ''' <summary>
    ''' Table bound to DgvItem. Scatter builds its columns, and their order fixes the numeric column
    ''' indices used throughout: 3 quantity, 5 purchase tax %, 7 rate, 13 discount %, 14 discount
    ''' amount, 16 amount, 17 last validated code, 19 tax, 21 net.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Dim Brdata As New ClassBranch
    Dim Proediting As Boolean
    Dim BrdataFn As New ClassBranchFn

    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    ''' <summary>
    ''' Index of the last column reached by Enter navigation; Scatter sets it to 14, the TRD_DIS2
    ''' discount amount column, and Enter or an edit there sends the caret home.
    ''' </summary>
    Dim LastCol As Integer
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    ''' <summary>
    ''' Voucher lines from GetTRct, read by Scatter; Calc_Total then points it at the grid's own
    ''' table.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    Dim NewProd As Boolean
    ''' <summary>
    ''' Sum of ST_QTY over all batches listed by the last Showstock call.
    ''' </summary>
    Dim Tustock As Double
#Region "SHOWSTOCK"
    ''' <summary>
    ''' Lists the stock batches of the current line's product for the chosen supplier in DgStock,
    ''' totals their quantity into LblStock, and opens FraStock so a batch can be picked. It returns
    ''' at once while txtVouNo.Tag is Y, that is, while txtVouNo_Validating is loading a voucher.
    ''' </summary>
    Private Sub Showstock()
        If txtVouNo.Tag = "Y" Then Exit Sub

        Dim dt1 As New DataTable
        Dim dt2 As New DataTable

        DgStock.Refresh()
        Dim dr5 As DataRow
        dt2 = New DataTable

        Tustock = 0
        ' Batches are looked up for the current row's product code and the selected supplier. Both
        ' are trimmed first. The row is kept in the tag for the batch chosen in DgStock_KeyDown.
        DgStock.Tag = DgvItem.CurrentRow.Index
        RctdataFn.GetStockshow(Trim(RnullS(DgvItem.Rows(DgvItem.CurrentRow.Index).Cells("TRD_PC").Value)), Trim(txtSupCode.Text), dt1)

        ' dt2 holds the batches as text columns for display only; the source ST_RN value goes into
        ' the ST_BN column.
        dt2.Columns.Add(New DataColumn("ST_BN", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_BDT", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_PRT", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_MRP", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_QTY", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_NRT", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_ID", GetType(System.String)))
        dt2.Columns.Add(New DataColumn("ST_BARCODE", GetType(System.String)))

        DgStock.DataSource = dt2
        For Each dr5 In dt1.Rows
            ' Example: batches of 4, 6 and 10 give Tustock 20, shown formatted in LblStock and
            ' kept as a number in its Tag.
            Tustock = Tustock + rnull(dr5("ST_QTY"))
            dt2.Rows.Add(RnullS(dr5("ST_RN")), RnullS(dr5("ST_BDT")), rnull(dr5("ST_PRT")), rnull(dr5("ST_MRP")), rnull(dr5("ST_QTY")), rnull(dr5("ST_NRT")), rnull(dr5("ST_ID")), RnullS(dr5("ST_BARCODE")))
        Next
        LblStock.Text = TransformN(Tustock, 15, 3, False, "")
        LblStock.Tag = Tustock

        DgStock.EnableHeadersVisualStyles = False
        DgStock.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgStock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        DgStock.ReadOnly = True
        With DgStock.Columns
            .Item("ST_BN").Width = 70
            .Item("ST_BN").HeaderText = "Billno"
            .Item("ST_BN").DisplayIndex = 0
            .Item("ST_BN").ReadOnly = True

            .Item("ST_BDT").Width = 70
            .Item("ST_BDT").HeaderText = "Date"
            .Item("ST_BDT").DisplayIndex = 1
            .Item("ST_BDT").ReadOnly = True

            .Item("ST_PRT").Width = 60
            .Item("ST_PRT").HeaderText = "By.Rate"
            .Item("ST_PRT").DisplayIndex = 2
            .Item("ST_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a positive number, so Trim is needed: with m_IDecpos
            ' 2 the format becomes N2, and rates show two decimals.
            .Item("ST_PRT").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))


            .Item("ST_MRP").Width = 100
            .Item("ST_MRP").HeaderText = "M.R.P"
            .Item("ST_MRP").DisplayIndex = 3
            .Item("ST_MRP").ReadOnly = True
            .Item("ST_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

            .Item("ST_QTY").Width = 50
            .Item("ST_QTY").HeaderText = "Qty"
            .Item("ST_QTY").DisplayIndex = 4
            .Item("ST_QTY").ReadOnly = True
            .Item("ST_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Format = "N0"

            .Item("ST_NRT").Width = 100
            .Item("ST_NRT").HeaderText = "Net.Rate"
            .Item("ST_NRT").DisplayIndex = 5
            .Item("ST_NRT").ReadOnly = True
            .Item("ST_NRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_NRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_NRT").DefaultCellStyle.Format = "N" + Trim(Str(m_IDecpos))

            .Item("ST_ID").Width = 100
            .Item("ST_ID").HeaderText = "ID"
            .Item("ST_ID").DisplayIndex = 6
            .Item("ST_ID").ReadOnly = True
            ' ST_ID stays hidden but remains in each row, so the batch id can still be read when a
            ' batch is accepted.
            .Item("ST_ID").Visible = False
            .Item("ST_BARCODE").Width = 70
            .Item("ST_BARCODE").HeaderText = "Barcode"
            .Item("ST_BARCODE").DisplayIndex = 7
            .Item("ST_BARCODE").Visible = False

        End With

        ' The stock panel stays open until a batch is accepted with Enter in DgStock_KeyDown. It
        ' takes the focus once the item grid's edit has ended: Mono's grid takes the focus back
        ' after CellEndEdit. Mono gives rows added after binding no current cell, so the first
        ' batch is made current.
        FraStock.Visible = True
        If DgStock.Rows.Count > 0 Then DgStock.CurrentCell = DgStock(0, 0)
        BeginInvoke(New MethodInvoker(AddressOf DgStock.Select))
    End Sub
#End Region

#Region "SCATTER"
    ''' <summary>
    ''' Rebuilds the grid table SpDt from the voucher lines in Dt, fills the header fields from
    ''' RctData when an existing voucher is being edited, lays out the grid columns and recomputes
    ''' totals. Under On Error Resume Next, a failing step is skipped and the rest still runs.
    ''' </summary>
    Private Sub Scatter()
        On Error Resume Next
        Dim dr4 As DataRow
        If Editing = True Then
            With RctData
                DtpBdt.Text = .Trhbilldt
                Txtdisper.Text = TransformN(RctData.Odisper, 6, 2)
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .Trhbc
                txtBillNo.Text = .Trhbillno
                TxtAdd.Text = TransformN(rnull(.TrhAdd), 12, m_IDecpos)
                TxtLess.Text = TransformN(rnull(.Trhless), 12, m_IDecpos)
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm
            End With
        End If
        ' A new table is made on each call because the columns below are added afresh; adding them
        ' again to the same table would fail on duplicate column names.
        SpDt = New Data.DataTable
        SpDt.Clear()

        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_BATCH", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_PTAX", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_TPS", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_PRT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_GOD", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_FRQ", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_REPL", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS2", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_SHO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_DISAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAXAMT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_STID", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_NET", GetType(System.String)))


        For Each dr4 In Dt.Rows
           ' TRD_NET is derived as amount plus tax minus discount, for example 500 + 51 - 75 =
           ' 476; Calc_Total later recomputes these cells from the raw inputs anyway.
           SpDt.Rows.Add(rnull(dr4("TRD_SNO")), RnullS(dr4("TRD_PC")), RnullS(dr4("PM_NM")), rnull(dr4("TRD_QTY")), RnullS(dr4("TRD_BATCH")), TransformN(rnull(dr4("TRD_PTAX")), 6, 2), TransformN(rnull(dr4("TRD_TPS")), 6, 2), TransformN(rnull(dr4("TRD_PRT")), 9, m_IDecpos), TransformN(rnull(dr4("TRD_MRP")), 9, m_IDecpos), TransformN(rnull(dr4("TRD_SRT")), 9, m_IDecpos), RnullS(dr4("TRD_GOD")), rnull(dr4("TRD_FRQ")), rnull(dr4("TRD_REPL")), TransformN(rnull(dr4("TRD_DIS")), 6, 2), TransformN(rnull(dr4("TRD_DIS2")), 10, 2), rnull(dr4("TRD_SHO")), TransformN(rnull(dr4("TRD_TOT")), 12, m_IDecpos), RnullS(dr4("TRD_OCOD")), rnull(dr4("TRD_DISAMT")), TransformN(rnull(dr4("TRD_TAXAMT")), 12, m_IDecpos), RnullS(dr4("TRD_STID")), TransformN(rnull(dr4("TRD_TOT")) + rnull(dr4("TRD_TAXAMT")) - rnull(dr4("TRD_DISAMT")), 12, m_IDecpos))
        Next

        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)

        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        Dim Col As DataGridViewColumn
        ' Sorting is turned off so row positions keep matching the serial numbers that Calc_Total
        ' and RowEnter write into column 0.
        For Each Col In DgvItem.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True
            ' The code cell accepts at most 15 characters while typing.
            CType(DgvItem.Columns("TRD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("TRD_PC").Width = 110
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1
            .Item("PM_NM").Width = 310
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2
            .Item("TRD_BATCH").Width = 100
            .Item("TRD_BATCH").HeaderText = "Batch No."
            .Item("TRD_BATCH").DisplayIndex = 4
            CType(DgvItem.Columns("TRD_BATCH"),  DataGridViewTextBoxColumn).MaxInputLength = 10
            .Item("TRD_BATCH").Visible = False
            .Item("TRD_QTY").Width = 58
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 3
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Format = "N0"
            .Item("TRD_PTAX").Width = 52
            .Item("TRD_PTAX").HeaderText = "PTx%"
            .Item("TRD_PTAX").DisplayIndex = 5
            .Item("TRD_PTAX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PTAX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PTAX").DefaultCellStyle.Format = "N2"
            .Item("TRD_TPS").Width = 52
            .Item("TRD_TPS").Visible = False
            .Item("TRD_TPS").HeaderText = "ST%"
            .Item("TRD_TPS").DisplayIndex = 6

            .Item("TRD_TPS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPS").DefaultCellStyle.Format = "N2"
            .Item("TRD_PRT").Width = 79
            .Item("TRD_PRT").HeaderText = "By.Rate"
            .Item("TRD_PRT").DisplayIndex = 7
            .Item("TRD_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").ReadOnly = True
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 8
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").Visible = False
            .Item("TRD_SRT").HeaderText = "Se.Rate"
            .Item("TRD_SRT").DisplayIndex = 9
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_GOD").Width = 79
            .Item("TRD_GOD").HeaderText = "Net Rate"
            .Item("TRD_GOD").DisplayIndex = 10
            .Item("TRD_GOD").Visible = False
            .Item("TRD_GOD").ReadOnly = True
            .Item("TRD_FRQ").Width = 55
            .Item("TRD_FRQ").HeaderText = "Free"
            .Item("TRD_FRQ").DisplayIndex = 11
            .Item("TRD_FRQ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Format = "N0"
            .Item("TRD_FRQ").Visible = False
            .Item("TRD_REPL").Width = 55
            .Item("TRD_REPL").HeaderText = "Repl"
            .Item("TRD_REPL").DisplayIndex = 12
            .Item("TRD_REPL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Format = "N0"
            .Item("TRD_REPL").Visible = False
            .Item("TRD_DIS").Width = 55
            .Item("TRD_DIS").HeaderText = "Disc%"
            .Item("TRD_DIS").DisplayIndex = 13
            .Item("TRD_DIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Format = "N2"
            .Item("TRD_DIS2").Width = 80
            .Item("TRD_DIS2").HeaderText = "Disc.Amt"
            .Item("TRD_DIS2").DisplayIndex = 14
            .Item("TRD_DIS2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS2").DefaultCellStyle.Format = "N2"
            .Item("TRD_SHO").Width = 55
            .Item("TRD_SHO").HeaderText = "Short"
            .Item("TRD_SHO").DisplayIndex = 15
            .Item("TRD_SHO").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SHO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SHO").DefaultCellStyle.Format = "N0"
            .Item("TRD_SHO").Visible = False
            .Item("TRD_TOT").Width = 95
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 16
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_TOT").ReadOnly = True

            LastCol = 14

            ' TRD_OCOD is hidden; CellValidating keeps in it the last code validated on the line.
            .Item("TRD_OCOD").Width = 0
            .Item("TRD_OCOD").Visible = False
            .Item("TRD_OCOD").DisplayIndex = 17
            .Item("TRD_DISAMT").DisplayIndex = 18
            .Item("TRD_DISAMT").HeaderText = "Dis.Amt"
            .Item("TRD_DISAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_DISAMT").Visible = False
            .Item("TRD_TAXAMT").ReadOnly = True
            .Item("TRD_TAXAMT").Width = 80
            .Item("TRD_TAXAMT").HeaderText = "Tax"
            .Item("TRD_TAXAMT").DisplayIndex = 19
            .Item("TRD_TAXAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAXAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAXAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_STID").Width = 100
            .Item("TRD_STID").HeaderText = "STID"
            .Item("TRD_STID").DisplayIndex = 20
            .Item("TRD_STID").Visible = False

            .Item("TRD_NET").Width = 95
            .Item("TRD_NET").HeaderText = "NET"
            .Item("TRD_NET").DisplayIndex = 21
            .Item("TRD_NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_NET").ReadOnly = True
        End With
        ' Totals are recomputed so the footer labels match the loaded lines.
        Call Calc_Total()
        DgvItem.Tag = ""
        ' For an existing voucher the caret is moved to column 1 of the last grid row, ready for a
        ' further item; DoEvents lets the queued keys be processed before the current cell is set.
        If Editing = True Then
            System.Windows.Forms.SendKeys.Send("{PGDN}")
            System.Windows.Forms.SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        End If
    End Sub
#End Region

#Region "ClearItems"
    Private Sub ClearItems()
        On Error Resume Next
    End Sub
#End Region

#Region "SAVEDATA"
    ''' <summary>
    ''' Recomputes totals, then copies the form into RctData through Setdata and passes it to
    ''' Insertdata. Setdata's only return statement gives True, so Insertdata runs after every call.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next
        DgvItem.Tag = "Y"
        Call Calc_Total()
        If Setdata() = True Then
            RctdataFn.Insertdata(RctData)
        End If
    End Sub
#End Region

#Region "SETDATA"
    ''' <summary>
    ''' Copies the header fields and footer totals into RctData and stores the filled grid lines as
    ''' XML in both Tdet and Adjdet.
    ''' </summary>
    Private Function Setdata() As Boolean
        On Error Resume Next
        Dim stwrT As New IO.StringWriter
        Dim stwrA As New IO.StringWriter

        ' The grid's own lines are serialized, so the saved detail is exactly what Calc_Total just
        ' wrote into the cells, without the blank line kept at the end of the grid.
        M_SpRDt = FilledLines(CType(DgvItem.DataSource, DataTable))
        ' DataTable.WriteXml needs a table name, so the copy is named Table before each write;
        ' both writers receive the same XML.
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(stwrT)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(stwrA)
        With RctData
            .Odisper = Val(Txtdisper.Text)
            .Trhtyp = 0
            ' CDate parses the date picker's text using the current culture's date format.
            .Trhbilldt = CDate(DtpBdt.Text)
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            .Trhbillno = txtBillNo.Text
            .Trhvn = txtVouNo.Text
            .Tdet = stwrT.ToString
            .Adjdet = stwrA.ToString
            .TrhAdd = Val(TxtAdd.Text)
            .Trhless = Val(TxtLess.Text)
            ' The totals are read back from the labels that Calc_Total formatted, so Calc_Total
            ' must run first, as SaveData does.
            .TrhDisamt = Val(LblDis.Text)
            .TrhTaxamt = Val(LblTax.Text)
            .TrhFri = 0
            .TrhTot = Val(LblTot.Text)
            .TrhOrdNo = ""
            .TrhCrp = 0
            .TrhExp = 0
            .Coi = Val(LblCoin.Text)
        End With
        Return True
    End Function
#End Region

#Region "CLEARALL"
    ''' <summary>
    ''' Empties the header fields and footer labels, asks RctdataFn for the next voucher number, and
    ''' empties the grid table while keeping its columns, so the layout set by Scatter stays.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        LblTax.Text = ""
        LblCoin.Text = ""
        Txtdisper.Text = ""
        Nogroup = False
        NewProd = False
        ' The bill date resets to the current date and time.
        DtpBdt.Text = Now
        txtSupCode.Text = ""
        txtBillNo.Text = ""
        lblSuplier.Text = ""
        TxtAdd.Text = ""
        TxtLess.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""
        txtVouNo.Text = RctdataFn.GetVouno()
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
    End Sub
#End Region

#Region "DGGVITEM Events"
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        ' Totals follow each edit: under Mono RowValidating does not come when a line is typed.
        Call Calc_Total()
        With DgvItem
            ' Indices are SpDt column positions. Ending a quantity edit opens the batch list
            ' instead of moving on.
            If e.ColumnIndex = 3 Then ' QTY
                Call Showstock()
                Exit Sub
            ElseIf e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
                SendKeys.Send("{TAB}")
                SendKeys.Send("{UP}")
            ElseIf e.ColumnIndex = LastCol Then
                SendKeys.Send("{home}")
            ElseIf e.ColumnIndex = 1 Then
                SendKeys.Send("{Up}")
                SendKeys.Send("{RIGHT}")
            End If
        End With
    End Sub
#End Region

#Region "Dgv_item cellenter"
    ''' <summary>
    ''' Read-only cells such as the serial number, description and amount are skipped by sending
    ''' TAB, unless DgvItem_KeyDown flagged a Left arrow in txtBillNo.Tag. The flag is cleared on
    ''' every entry, so it covers one move only.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        With DgvItem
            If .CurrentCell.ReadOnly = True Then
                If txtBillNo.Tag <> "Y" Then
                    SendKeys.Send("{Tab}")
                End If
            End If
            txtBillNo.Tag = ""
        End With
    End Sub
#End Region

#Region "CELL VALIDATING"
    ''' <summary>
    ''' Validates the typed product code in column 1 and the tax percentages in columns 5 and 6;
    ''' setting e.Cancel keeps the editor open on the rejected value.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next

        If e.ColumnIndex = 1 Then
            ' A single dot ends item entry and jumps to the save button.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            ' An empty code is accepted so a blank line can be left.
            If Len(Trim(e.FormattedValue)) = 0 Then
                Exit Sub
            End If
            Dim BarC As String
            ' The typed text is turned into a product code through GetBarcode, and the product
            ' master is read for that code.
            BarC = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(BarC, ProData)
            If ProData.CPM_EXIST = False Then
                ' For an unknown code, the text is handed to the product search through LblError.
                ' The code picked there is written back into the cell, Enter is sent so it is
                ' validated again, and the current validation is cancelled.
                LblError.Text = e.FormattedValue
                Call m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                DgvItem.RefreshEdit()
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
                e.Cancel = True
            Else
                DgvItem.Item(1, e.RowIndex).Value = BarC
                DgvItem.RefreshEdit()
                DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                ' Column 17 holds the code last validated on this line. Tax and rates are reloaded
                ' from the product master only when the code changes, so rates already edited on
                ' the line survive revalidation of the same code.
                If Trim(RnullS(DgvItem.Item(17, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then
                    DgvItem.Item(5, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Ptax), 6, 2)
                    DgvItem.Item(6, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2)
                    DgvItem.Item(7, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos)
                    DgvItem.Item(9, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos)
                    DgvItem.Item(8, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos)
                End If
                DgvItem.Item(17, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
            End If
        ElseIf e.ColumnIndex = 5 Or e.ColumnIndex = 6 Then

            ' A tax percentage must exist in the tax file; a rate not listed there keeps the cell
            ' in edit.
            TxdataFn.Gettaxper(Val(e.FormattedValue), Txdata)
            If Txdata.CExist = False Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "TXTVOUNO EVENTS"
    ''' <summary>
    ''' Each time the voucher box takes the focus, the form is cleared and the next voucher number
    ''' is proposed; a zero number becomes 1.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll()
        ClearItems()
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = 1
    End Sub

    ''' <summary>
    ''' Loads the voucher typed in txtVouNo: an empty box is refused, zero becomes 1, and GetTRct
    ''' fills RctData and Dt. An existing voucher is opened for editing, but when a default branch
    ''' is set the voucher must belong to it.
    ''' </summary>
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = "1"
        End If
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        If RctData.TrhExists = False Then
            Editing = False
        Else
            Editing = True
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                    MessageBox.Show("This voucher does not belongs to Default Branch")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' The Y tag makes Showstock return at once while Scatter rebuilds the grid, so grid events
        ' raised during the load do not open the stock panel.
        txtVouNo.Tag = "Y"
        Call Scatter()
        txtVouNo.Tag = ""
    End Sub
#End Region

#Region "Sp_Rct Formclosing"
    ''' <summary>
    ''' Validation is switched off before disposing, so a control that fails validation does not
    ''' hold back the close.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        Me.AutoValidate = AutoValidate.Disable
        Me.Dispose()
    End Sub
#End Region

#Region "FORM KEYDOWN"
    ''' <summary>
    ''' Handles form-wide keys: Escape asks to exit and saves first when lines exist, Enter acts as
    ''' Tab outside buttons and grids, and F1 turns a discount amount into the bill discount
    ''' percentage.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Rows.Count includes the grid's empty new row, so this saves when at least
                ' one item row exists.
                If DgvItem.Rows.Count > 1 Then SaveData()
                Me.Close()
                Exit Sub
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons and grids keep their own Enter handling.
            If TypeOf Me.ActiveControl Is System.Windows.Forms.Button Or TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then

            Dim DiscText As String = InputBox("Enter Discount Amount")
            If Not IsNumeric(DiscText) Then Exit Sub
            Dim FDisamt As Double = CDbl(DiscText)
            ' Example: a discount of 50 on a total of 500 gives 10 in Txtdisper. With a zero total
            ' the divisor is 1, so the amount times 100 becomes the percentage.
            Txtdisper.Text = (FDisamt / IIf(Val(LblTot.Text) = 0, 1, Val(LblTot.Text))) * 100
            Call Calc_Total()
        End If
    End Sub
#End Region

#Region "FORMKEYPRESS"
    ''' <summary>
    ''' A typed semicolon is replaced in the key event, so it is not entered as typed.
    ''' </summary>
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        On Error Resume Next
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub
#End Region

#Region "FORM LOAD"
    ''' <summary>
    ''' When branch accounting is off, the branch fields are hidden and the default branch is used.
    ''' When a default branch exists in the branch master, its name is shown and the field is
    ''' locked. Settings are then read and the form is cleared for a new voucher.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
         On Error Resume Next
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist = True Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If
        syscFn.GetSysc(Sysc)
        Call ClearAll()
    End Sub
#End Region

#Region "DGVITEM ROWENTER"
    ''' <summary>
    ''' Numbers a row as soon as it is entered, including the new line; for example, the fourth row
    ''' shows 4.
    ''' </summary>
    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub
#End Region

#Region "DTPBILLdate VALIDATING event"
    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating
        On Error Resume Next
        Dim SDate As String = Format(m_Date, "yyyy-MM-dd").ToString
        Dim ADate As String = Format(DtpBdt.Value, "yyyy-MM-dd").ToString
    End Sub
#End Region

#Region "TXTBRANCH EVENTS"

    ''' <summary>
    ''' F3 opens the branch search, which fills the branch box.
    ''' </summary>
    Private Sub txtBranch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            m_srchBrMas(txtBranch)
        End If
    End Sub

    ''' <summary>
    ''' The branch must exist in the branch master; its name is then shown beside the field.
    ''' </summary>
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Brdata.Cbrexist = False Then
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

#End Region

#Region "TXTSUPCODE EVENTS"
    ''' <summary>
    ''' F3 opens the supplier search, which fills the supplier code box.
    ''' </summary>
    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            m_srchSupMas(txtSupCode)
        End If
    End Sub

    ''' <summary>
    ''' The supplier must exist in the supplier master; its name is then shown beside the code.
    ''' </summary>
    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        On Error Resume Next
        SupdataFn.GetSupMas(txtSupCode.Text, Supdata)
        If Supdata.CSUEXIST = False Then
            e.Cancel = True
        Else
            lblSuplier.Text = RnullS(Supdata.CSU_NM)
        End If
    End Sub
#End Region

#Region "TXTBILLNO  EVENTS"
    Private Sub txtBillNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillNo.GotFocus
        On Error Resume Next
        ' The whole bill number is selected so typing replaces it.
        SelectAll(txtBillNo)
    End Sub

    ''' <summary>
    ''' A blank bill number is refused, and the error provider marks the field until it is filled.
    ''' </summary>
    Private Sub txtBillNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBillNo.Validating
        On Error Resume Next
        If Len(Trim(txtBillNo.Text)) = 0 Then
            ErrMsg.SetError(txtBillNo, "Bill No. cannot be blank")
            e.Cancel = True
        Else
            ErrMsg.Clear()
        End If
    End Sub
#End Region

#Region "DGVITEM KEY DOWN"
    ''' <summary>
    ''' Grid keys handled outside cell editing: navigation flags, row delete, product search and
    ''' Enter movement.
    ''' </summary>
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next
        With DgvItem
            ' Left arrow sets the flag that lets DgvItem_CellEnter stop on a read-only cell
            ' instead of tabbing past it.
            If e.KeyCode = Keys.Left Then
                txtBillNo.Tag = "Y"
            End If
            ' Delete removes the current line after confirmation and recomputes totals, so the
            ' removed line's amounts leave the footer.
            If e.KeyCode = Keys.Delete Then
                If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                    .Rows.Remove(DgvItem.CurrentRow)
                    Call Calc_Total()
                    Exit Sub
                End If

            ElseIf e.KeyCode = Keys.F3 Then
                ' F3 in the code column opens the product search with the cell's text; a picked
                ' code is submitted with Enter.
                If DgvItem.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                    Call m_srchpromas(LblError)
                    DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""

                End If


            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter in columns 3 to 13 moves one cell right. UP is sent only when a row exists
                ' below, since Enter cannot move down from the last row.
                If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                    SendKeys.Send("{TAB}")
                    If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If

                ElseIf DgvItem.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
                    ' In the code column, the same row check applies before RIGHT moves on to the
                    ' next column.
                    If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                    SendKeys.Send("{RIGHT}")
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Attached to the code and name editors by DgvItem_EditingControlShowing. While sSrchFlg is I,
    ''' F3 copies the editor's text into the code cell; the flag is then cleared.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then   'Inventory Masters Search
                LblError.Text = sender.text
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
    End Sub
#End Region

#Region "CALAC TOTAL"
    ''' <summary>
    ''' Recomputes every line that has a product code, then the footer. Each line's amount,
    ''' discount, tax and net cells are rewritten, and LblTot, LblDis, LblTax, LblNet and LblCoin
    ''' are set from their sums. Rows with an empty code, including the grid's new line, are left
    ''' out.
    ''' </summary>
    Private Sub Calc_Total()
        On Error Resume Next
        Dim AdDis As Double
        Dim PBSno As Integer
        Dim ADamt As Double
        Dim Tdamt As Double
        Dim Txamt As Double
        Dim Tamt As Double
        Dim NetAmt As Double
        Tamt = 0
        Tdamt = 0
        NetAmt = 0
        ' Dt is pointed at the grid's table, so later readers of Dt see the current lines.
        Dt = DgvItem.DataSource
        For PBSno = 0 To DgvItem.Rows.Count - 1
            With DgvItem
                If Len(Trim(RnullS(.Item(1, PBSno).Value))) <> 0 Then
                    ' Each numeric input cell is passed through rnull and written back before the
                    ' arithmetic reads it.
                    .Item(3, PBSno).Value = rnull(.Item(3, PBSno).Value)
                    'txt qty
                    .Item(5, PBSno).Value = rnull(.Item(5, PBSno).Value)
                    'Taxper
                    .Item(6, PBSno).Value = rnull(.Item(6, PBSno).Value)
                    .Item(7, PBSno).Value = rnull(.Item(7, PBSno).Value)
                    .Item(8, PBSno).Value = rnull(.Item(8, PBSno).Value)
                    .Item(9, PBSno).Value = rnull(.Item(9, PBSno).Value)


                    .Item(11, PBSno).Value = rnull(.Item(11, PBSno).Value)

                    .Item(12, PBSno).Value = rnull(.Item(12, PBSno).Value)
                    .Item(13, PBSno).Value = rnull(.Item(13, PBSno).Value)
                    .Item(14, PBSno).Value = rnull(.Item(14, PBSno).Value)
                    .Item(15, PBSno).Value = rnull(.Item(15, PBSno).Value)


                    ' The gross amount is quantity times rate, for example 10 × 50 = 500.
                    ADamt = rnull(.Item(3, PBSno).Value) * rnull(.Item(7, PBSno).Value)
                    .Item(16, PBSno).Value = TransformN(ADamt, 12, m_IDecpos)

                    AdDis = 0
                    If ChkAfterdis.Checked = False Then
                        AdDis = (ADamt * Val(Txtdisper.Text)) / 100
                    End If
                    AdDis = AdDis + (ADamt - AdDis) * rnull(.Item(13, PBSno).Value) / 100
                    AdDis = AdDis + rnull(.Item(14, PBSno).Value)
                    ' With ChkAfterdis checked, the bill % applies last: 25 + 2.5 = 27.5, then 10%
                    ' of 472.5 adds 47.25, for a total of 74.75.
                    If ChkAfterdis.Checked = True Then
                        AdDis = AdDis + ((ADamt - AdDis) * Val(Txtdisper.Text) / 100)
                    End If
                    Tdamt = Tdamt + AdDis
                    ' For inclusive tax, the tax is taken out of the discounted value and the
                    ' amount is reduced by it. At 12%: 425 / 112 × 100 = 379.46, so tax is 45.54,
                    ' amount is 500 - 45.54 = 454.46, and net is 454.46 + 45.54 - 75 = 425.
                    If ChkIncl.Checked = True Then
                        Txamt = (ADamt - AdDis) / (100 + rnull(.Item(5, PBSno).Value)) * 100
                        Txamt = ADamt - AdDis - Txamt
                        ADamt = ADamt - Txamt
                    Else
                        ' Exclusive tax is added on the discounted value: (500 - 75) × 12 / 100 =
                        ' 51, so net is 476.
                        Txamt = ((ADamt - AdDis) * rnull(.Item(5, PBSno).Value)) / 100
                    End If
                    .Item(16, PBSno).Value = TransformN(ADamt, 12, m_IDecpos)

                    Tamt = Tamt + Txamt 'Txamt
                    ' NetAmt sums the line amounts before discount and tax and becomes LblTot.
                    NetAmt = NetAmt + ADamt
                    .Item(0, PBSno).Value = PBSno + 1

                    .Item(18, PBSno).Value = AdDis 'Dic amt
                    .Item(19, PBSno).Value = TransformN(Txamt, 10, m_IDecpos) 'Tx amt
                    .Item(21, PBSno).Value = TransformN(ADamt + Txamt - AdDis, 10, m_IDecpos)

                End If
            End With
        Next
        LblTot.Text = TransformN(NetAmt, 12, m_IDecpos)
        LblDis.Text = TransformN(Tdamt, 12, m_IDecpos)
        LblTax.Text = TransformN(Tamt, 12, m_IDecpos)
        ' The footer net is additions minus less, plus LblTot, minus discount, plus tax.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + NetAmt - Tdamt + Tamt, 12, m_IDecpos)
        ' The net is rounded to a whole number and LblCoin keeps the difference: 476.40 becomes
        ' 476 with LblCoin -0.40. Math.Round sends a half to the even whole number, so 476.5 gives
        ' 476.
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
        DgvItem.Tag = ""
    End Sub
#End Region

#Region "DGVITEM EDITINGCONTROLSHOWING"
    ''' <summary>
    ''' The grid reuses its editing TextBox, so each handler is removed before it is added. This
    ''' keeps exactly one CellKeyPress and one CellKeyDown attached however often the editor is
    ''' shown.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) AndAlso TypeOf e.Control Is TextBox Then
            sSrchFlg = "I"
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
    End Sub
#End Region

#Region "SKIPSLNO"
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
#End Region

#Region "TXTADD TXTCHANGED"
    Private Sub TxtAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged
        On Error Resume Next
        ' Recomputes the footer net from the labels as Calc_Total does, without walking the grid.
        ' For example, add 10 and less 5.4 on total 500, discount 75 and tax 51 give 480.6, shown
        ' as 481 with coin 0.40.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub

#End Region

#Region "TXTLESS EVENTS"
    Private Sub TxtLess_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus
        On Error Resume Next
        ' The whole text is selected so typing replaces it.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length
        Application.DoEvents()
    End Sub

    Private Sub TxtLess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged
        On Error Resume Next
        ' Same recomputation as TxtAdd_TextChanged, so a change in either field updates the net at
        ' once.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text), 12, m_IDecpos)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos)
    End Sub
#End Region

#Region "BTNSAVE "
    ''' <summary>
    ''' A supplier code is required. After SaveData, the form is cleared for the next voucher unless
    ''' the voucher number in RctData is 0.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        SaveData()
        If RctData.Trhvn = 0 Then Exit Sub
        ClearAll()
        txtVouNo.Focus()
    End Sub
#End Region

#Region "BTNUPDATE"
    ''' <summary>
    ''' After confirmation and the supplier check, the voucher is saved and then posted with
    ''' UpdatePurchaseReurn. Characters 23 to 32 of the returned text become the bill number, which
    ''' View_Bill prints before the form is cleared.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next
        Dim Dt As New DataTable
        If MsgBox("Confirm Y/N", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        SaveData()
        If RctData.Trhvn = 0 Then Exit Sub
        txtBillNo.Text = Mid(RctdataFn.UpdatePurchaseReurn(RctData), 23, 10)
        Call View_Bill(txtBillNo.Text, m_BranchCode, "BILL")
        ClearAll()
        txtVouNo.Focus()
    End Sub
#End Region

#Region "View Bill"
    ''' <summary>
    ''' Loads PRETDRNOTE.rpt from the Reports folder under the program's start folder, binds it to
    ''' the rows RPT_BILL returns for the bill and branch, and shows it in a viewer window that is
    ''' not modal.
    ''' </summary>
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Opt As String)

        Dim RptV As New Rpt_Viewer
        Dim RPT As New ReportDocument
        Dim Dt As New DataTable
        Dim Dtitem As New DataTable
        Dt = RctdataFn.RPT_BILL(Billno, Brcod)
        RPT.Load(Application.StartupPath & "/Reports/PRETDRNOTE.rpt")
        RPT.SetDataSource(Dt)
        RptV.CrptV.ReportSource = RPT
        RptV.Show()
    End Sub
#End Region

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Closing raises SpRct_FormClosing, which disposes the form.
        Me.Close()
    End Sub

    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        ' Totals are recomputed when a row is left, as well as after each cell edit.
        Call Calc_Total()
    End Sub

    Private Sub BtnSclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        NewProd = False
        Nogroup = False
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()
    End Sub

    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        On Error Resume Next
    End Sub
    Private Sub Txtdisper_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtdisper.LostFocus
        On Error Resume Next
        ' Leaving the bill discount % field reapplies it to every line.
        Call Calc_Total()
    End Sub

    Private Sub DgvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub

    ''' <summary>
    ''' Accepts the highlighted batch with Enter for the line whose index Showstock kept in
    ''' DgStock.Tag.
    ''' </summary>
    Private Sub DgStock_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgStock.KeyDown
         On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            ' DgStock indices follow the dt2 columns in Showstock: 2 By.Rate, 3 MRP, 4 Qty, 6
            ' ST_ID. A batch holding less than the quantity of the row kept in DgStock.Tag is refused.
            If rnull(DgStock.Item(4, DgStock.CurrentRow.Index).Value) < rnull(DgvItem.Rows(DgStock.Tag).Cells("TRD_QTY").Value) Then
                MsgBox("NO STOCK")
                Exit Sub
            End If
            ' The batch id, MRP and By.Rate are written into the row whose stock was shown. {up}
            ' then moves the caret back up.
            DgvItem.Rows(DgStock.Tag).Cells("TRD_STID").Value = rnull(DgStock.Item(6, DgStock.CurrentRow.Index).Value)
            DgvItem.Rows(DgStock.Tag).Cells("TRD_MRP").Value = rnull(DgStock.Item(3, DgStock.CurrentRow.Index).Value)
            DgvItem.Rows(DgStock.Tag).Cells("TRD_PRT").Value = rnull(DgStock.Item(2, DgStock.CurrentRow.Index).Value)
            ' The batch rate may differ from the line's rate, so totals are redone; for example,
            ' quantity 10 at a batch rate of 48 makes the amount 480.
            Call Calc_Total()
            FraStock.Visible = False
            DgvItem.Focus()
            SendKeys.Send("{up}")
        End If
    End Sub

    ''' <summary>
    ''' Asks for a bill number and prints that bill through View_Bill for the default branch.
    ''' </summary>
    Private Sub BtnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnList.Click
        Dim Bno As String

        Bno = InputBox("No. ")
        Call View_Bill(Bno, m_BranchCode, "BILL")

    End Sub
End Class
