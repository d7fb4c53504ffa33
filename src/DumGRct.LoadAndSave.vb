' Moves a bill between the record object RctData and the form: the header fields, the item grid
' DgvItem and the account grid AcGrid. Scatter fills the header from RctData when Editing is set,
' rebuilds SpDt from the rows of Dt and binds it to the grid. GetDetails copies one grid row into
' the entry boxes and loads that product into ProData, which MarCheck compares against. SaveData
' recomputes totals, then Setdata turns both grids into XML strings and copies the header back
' into RctData before Insertdata runs. ClearAll and ClearItems reset the form and the entry boxes.
Imports Obvovex
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.data
Imports System.Math
Imports ProClass
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class DumGRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the header controls and the item grid, sets the grid's look and column order, then
    ''' places the cursor. Each statement that fails is skipped under Resume Next, so a missing Dt
    ''' column leaves only that step undone.
    ''' </summary>
    Private Sub Scatter()
        On Error Resume Next
        Dim ds As DataRow
        Dim dg As DataGridViewColumn

        ' Header fields are copied only for an existing bill. A new bill keeps whatever ClearAll
        ' left in the controls.
        If Editing Then
            With RctData
                ' The type combo is left alone while its Tag is "Y". ClearAll resets the Tag to
                ' "", so the next Scatter sets the combo again.
                If cmbType.Tag <> "Y" Then cmbType.SelectedIndex = .Trhtyp
                DtpBdt.Text = .Trhbilldt
                TxtDt.Text = .Trhbilldt
                Txtdisper.Text = Transformn(RctData.Odisper, 6, 2)
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .Trhbc
                txtBillNo.Text = .Trhbillno
                TxtCrp.Text = rnull(.TrhCrp)
                TxtAdd.Text = Transformn(rnull(.TrhAdd), 12, m_IDecpos)
                TxtLess.Text = Transformn(rnull(.Trhless), 12, m_IDecpos)
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm
                TxtExp.Text = Transformn(rnull(.TrhExp), 12, m_IDecpos)
            End With
        End If

        ' The table is rebuilt on every call, and all columns hold strings that Transformn has
        ' already formatted. The order of these Add calls fixes each column's Index, and
        ' GetDetails reads cells by that Index (3 = quantity, 16 = amount, 19 = tax).
        SpDt = New DataTable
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
        SpDt.Columns.Add(New DataColumn("TRD_MBARCODE", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_NET", GetType(System.String)))
        ' The values must follow the column order above. TRD_NET is computed rather than read: TOT
        ' 1000 plus TAXAMT 50 minus DISAMT 20 gives 1030.
        For Each ds In Dt.Rows
            SpDt.Rows.Add(rnull(ds("TRD_SNO")), RnullS(ds("TRD_PC")), RnullS(ds("PM_NM")), rnull(ds("TRD_QTY")), _
            RnullS(ds("TRD_BATCH")), Transformn(rnull(ds("TRD_PTAX")), 6, 2), Transformn(rnull(ds("TRD_TPS")), 6, 2), _
            Transformn(rnull(ds("TRD_PRT")), 9, m_IDecpos), Transformn(rnull(ds("TRD_MRP")), 9, m_IDecpos), _
            Transformn(rnull(ds("TRD_SRT")), 9, m_IDecpos), RnullS(ds("TRD_GOD")), rnull(ds("TRD_FRQ")), _
            rnull(ds("TRD_REPL")), Transformn(rnull(ds("TRD_DIS")), 6, 2), Transformn(rnull(ds("TRD_DIS2")), 10, 2), _
            rnull(ds("TRD_SHO")), Transformn(rnull(ds("TRD_TOT")), 12, m_IDecpos), RnullS(ds("TRD_OCOD")), rnull(ds("TRD_DISAMT")), _
            Transformn(rnull(ds("TRD_TAXAMT")), 12, m_IDecpos), RnullS(ds("TRD_MBARCODE")), Transformn(rnull(ds("TRD_TOT")) _
            + rnull(ds("TRD_TAXAMT")) - rnull(ds("TRD_DISAMT")), 12, m_IDecpos))
        Next

        ' Binding creates one grid column per table column with the same name, which is why the
        ' setup below can find columns by name.
        DgvItem.DataSource = SpDt

        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' With sorting off, a header click cannot reorder rows, so row positions keep matching the
        ' table rows and serial numbers.
        For Each dg In DgvItem.Columns
            dg.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' DisplayIndex changes only the on-screen order. Index-based reads such as GetDetails
        ' still follow the table order.
        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True
            CType(DgvItem.Columns(("TRD_PC")), DataGridViewTextBoxColumn).MaxInputLength = 15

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
            CType(DgvItem.Columns(("TRD_BATCH")), DataGridViewTextBoxColumn).MaxInputLength = 10
            ' Optional columns (batch, free, replacement, short, barcode) take their visibility
            ' from the checkboxes as they stand when Scatter runs.
            .Item("TRD_BATCH").Visible = ChkBatch.Checked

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
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 8
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Se.Rate"
            .Item("TRD_SRT").DisplayIndex = 9
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' TRD_GOD is carried in the table but kept hidden and read-only.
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
            .Item("TRD_FRQ").Visible = ChkFree.Checked

            .Item("TRD_REPL").Width = 55
            .Item("TRD_REPL").HeaderText = "Repl"
            .Item("TRD_REPL").DisplayIndex = 12
            .Item("TRD_REPL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_REPL").DefaultCellStyle.Format = "N0"
            .Item("TRD_REPL").Visible = ChkRepl.Checked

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
            .Item("TRD_SHO").Visible = ChkShort.Checked

            .Item("TRD_TOT").Width = 95
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 16
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' LastCol matches the DisplayIndex of the last column the user types into. With rate
            ' type 0, Amount is read-only, so LastCol is Short (15), or Disc.Amt (14) when Short
            ' is hidden. With any other rate type, Amount (16) is editable.
            If CmbRtyp.SelectedIndex = 0 Then
                .Item("TRD_TOT").ReadOnly = True
                LastCol = 15
                If Not ChkShort.Checked Then LastCol = 14
            Else
                .Item("TRD_TOT").ReadOnly = False
                LastCol = 16
            End If

            ' TRD_OCOD stays in the table for saving, but it has zero width and is hidden.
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

            .Item("TRD_MBARCODE").Width = 100
            .Item("TRD_MBARCODE").HeaderText = "Barcode"
            .Item("TRD_MBARCODE").DisplayIndex = 20
            .Item("TRD_MBARCODE").Visible = ChkBarcode.Checked
            CType(DgvItem.Columns(("TRD_MBARCODE")), DataGridViewTextBoxColumn).MaxInputLength = 25

            .Item("TRD_NET").Width = 95
            .Item("TRD_NET").HeaderText = "NET"
            .Item("TRD_NET").DisplayIndex = 21
            .Item("TRD_NET").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NET").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_NET").ReadOnly = True
        End With

        ' The next serial is one past the current row count. Calc_Total then updates the totals
        ' from the freshly bound grid.
        TxtSlno.Text = DgvItem.Rows.Count + 1
        Calc_Total()
        KeepNewLine(DgvItem)
        DgvItem.Tag = ""

        ' When editing, the keystrokes and DoEvents let the grid move to its end before the
        ' current cell is set to the Code column of the last row. On an empty grid, Rows(-1) fails
        ' and is skipped.
        If Editing Then
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        Else
            ' A new bill always starts numbering at 1.
            TxtSlno.Text = 1
        End If
    End Sub

    ''' <summary>
    ''' Resets only the item-entry boxes and NewProd. The serial becomes one past the grid's row
    ''' count.
    ''' </summary>
    Private Sub ClearItems()
        On Error Resume Next
        TxtSlno.Text = DgvItem.Rows.Count + 1
        NewProd = False
        TxtPc.Text = "" : lblpc.Text = ""
        TxtPtax.Text = "" : TxtTps.Text = "" : TxtSrt.Text = "" : TxtPrt.Text = "" : TxtEqty.Text = ""
        TxtFrq.Text = "" : TxtRepl.Text = "" : TxtMrp.Text = "" : TxtDis.Text = "" : TxtAmt.Text = ""
        TxtDis2.Text = "" : TxtSho.Text = ""
    End Sub

    ''' <summary>
    ''' Builds the record from the form and inserts it. Nothing is inserted when Setdata returns
    ''' False.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next
        ' The grid Tag is "Y" while the totals are recomputed for saving. Scatter sets it back to
        ' "".
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() Then RctdataFn.Insertdata(RctData)
    End Sub

    ''' <summary>
    ''' Copies the grids and header controls into RctData. It returns True on success and False as
    ''' soon as any step raises an error, so a partly filled RctData is never handed to Insertdata
    ''' by SaveData.
    ''' </summary>
    Private Function Setdata() As Boolean
        ' A failing step jumps to SetdataErr, and the function returns False.
        On Error GoTo SetdataErr

        ' One writer per table: Rsw receives the item lines and Asw the account lines.
        Dim Rsw As New System.IO.StringWriter
        Dim Asw As New System.IO.StringWriter

        M_SpRDt = FilledLines(DgvItem.DataSource)
        ' DataTable.WriteXml throws when TableName is empty. Naming both tables "Table" lets
        ' them serialize, and both XML strings use the same element name. The item lines are
        ' written without their blank ones; the rename of the account table stays on AcDt.
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(Rsw)

        M_SpRDt = AcGrid.DataSource
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(Asw)

        ' Val reads the leading number of a text and gives 0 for empty or non-numeric text. For
        ' example, Val("12.5x") is 12.5 and Val("") is 0.
        With RctData
            .Odisper = Val(Txtdisper.Text)
            .Trhtyp = cmbType.SelectedIndex
            .Trhbilldt = DtpBdt.Text
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            .Trhbillno = txtBillNo.Text
            .Trhvn = txtVouNo.Text
            ' Tdet and Adjdet receive the XML written above. WriteXml was called without a schema,
            ' so the strings hold row data only.
            .Tdet = Rsw.ToString()
            .Adjdet = Asw.ToString
            .TrhAdd = Val(TxtAdd.Text)
            .Trhless = Val(TxtLess.Text)
            .TrhDisamt = Val(LblDis.Text)
            .TrhTaxamt = Val(LblTax.Text)
            ' TrhFri is always stored as 0 from this form.
            .TrhFri = 0
            .TrhTot = Val(LblTot.Text)
            .TrhOrdNo = Trim(TxtOrdno.Text)
            .TrhCrp = Val(TxtCrp.Text)
            .TrhExp = Val(TxtExp.Text)
            .Coi = Val(LblCoin.Text)
        End With
        ' Returning here skips the label, so the False branch is reached only through the error
        ' jump.
        Return True
SetdataErr:
        Return False
    End Function

    ''' <summary>
    ''' Resets the header controls, the flags and both grids for a new bill, and fetches a new
    ''' voucher number from RctdataFn.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        LblTax.Text = "" : LblCoin.Text = "" : Txtdisper.Text = ""
        LblActot.Text = ""
        TxtExp.Text = "" : TxtExpPer.Text = ""
        Nogroup = False
        NewProd = False
        ' Both combos return to their first entry. The Tag reset lets Scatter set the type combo
        ' again.
        cmbType.SelectedIndex = 0 : CmbRtyp.SelectedIndex = 0
        cmbType.Tag = ""
        DtpBdt.Text = Now
        TxtOrdno.Text = ""
        txtSupCode.Text = "" : txtBillNo.Text = "" : lblSuplier.Text = ""
        TxtAdd.Text = "" : TxtLess.Text = "" : LblDis.Text = ""
        LblNet.Text = "" : LblTot.Text = ""

        txtVouNo.Text = RctdataFn.GetVouno()
        ' DataTable.Clear removes rows but keeps the columns, so the grid keeps the column setup
        ' Scatter made. This needs SpDt to have been built by Scatter already.
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
        AcGrid.DataSource = AcDt
    End Sub

    ''' <summary>
    ''' Slno is a grid row index, not the serial shown in the first column. Cells are read by column
    ''' Index, so they follow the order of the columns in SpDt, not their on-screen order.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        On Error Resume Next

        TxtSlno.Text = rnull(DgvItem.Item(0, Slno).Value)
        TxtPc.Text = Trim(RnullS(DgvItem.Item(1, Slno).Value))
        TxtPtax.Text = Transformn(rnull(DgvItem.Item(5, Slno).Value), 5, 0)
        TxtTps.Text = Transformn(rnull(DgvItem.Item(6, Slno).Value), 9, m_IDecpos)
        TxtSrt.Text = Transformn(rnull(DgvItem.Item(9, Slno).Value), 9, m_IDecpos)
        TxtMrp.Text = Transformn(rnull(DgvItem.Item(8, Slno).Value), 9, m_IDecpos)
        TxtPrt.Text = Transformn(rnull(DgvItem.Item(7, Slno).Value), 9, m_IDecpos)
        TxtEqty.Text = Transformn(rnull(DgvItem.Item(3, Slno).Value), 6, 0)
        ' The Tag keeps the raw quantity text, unlike the formatted Text above it.
        TxtEqty.Tag = Trim(rnull(DgvItem.Item(3, Slno).Value))
        TxtFrq.Text = Transformn(rnull(DgvItem.Item(11, Slno).Value), 6, 0)
        TxtRepl.Text = Trim(RnullS(DgvItem.Item(12, Slno).Value))
        TxtSho.Text = Trim(RnullS(DgvItem.Item(15, Slno).Value))

        TxtDis.Text = Transformn(rnull(DgvItem.Item(13, Slno).Value), 6, 2)
        TxtDis2.Text = Transformn(rnull(DgvItem.Item(14, Slno).Value), 6, 2)
        TxtAmt.Text = Transformn(rnull(DgvItem.Item(16, Slno).Value), 12, m_IDecpos)
        ' These Tags keep the values of grid columns 18 and 19, which have no text box of
        ' their own.
        TxtDis.Tag = Transformn(rnull(DgvItem.Item(18, Slno).Value), 12, m_IDecpos)
        TxtPtax.Tag = Transformn(rnull(DgvItem.Item(19, Slno).Value), 12, m_IDecpos)


        ' The product code Tag is marked "Y" and the product is loaded into ProData.
        ' ScatterItemdetails runs only when the master record exists.
        TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        If ProData.CPM_EXIST Then ScatterItemdetails()
    End Sub

    ''' <summary>
    ''' Recomputes the item amount, then warns when the margin on the entered rates differs from the
    ''' margin on the product master's rates.
    ''' </summary>
    Private Sub MarCheck()
        On Error Resume Next
        Calc_Iamt()
        Dim ITot, Tmp, OB As Double
        Tmp = Val(TxtPrt.Text)
        ' The margin is the percentage of the selling rate. Selling 120 with purchase 90 gives
        ' (120 - 90) / 120 × 100 = 25. A selling rate of 0 divides by 1 instead, to avoid dividing
        ' by zero.
        OB = ((Val(TxtSrt.Text) - Tmp) / IIf(Val(TxtSrt.Text) = 0, 1, Val(TxtSrt.Text))) * 100
        ' The same margin is worked out from ProData's stored rates: selling 100 and purchase 80
        ' give 20.
        Dim Nb As Double = (((rnull(ProData.CPM_SRT) - rnull(ProData.CPM_PRT)) / IIf(rnull(ProData.CPM_SRT) > 0, rnull(ProData.CPM_SRT), 1)) * 100)
        ' Any difference warns, as 25 against 20 would. No warning appears when the master margin
        ' is zero or negative.
        If Nb <> OB And Nb > 0 Then
            MessageBox.Show("Check Margin Changed ")
        End If
    End Sub
End Class
