' The form loads a stock receipt record into header controls and an editable item grid, resets
' them for a new entry, and packs them back into the record for saving. Scatter builds SpDt from
' the rows in Dt, binds it to DgvItem, lays out the columns and sets LastCol. CellEndEdit and
' CellEnter then read LastCol and the read-only flags to steer the cursor with queued keystrokes.
' SaveData sets DgvItem.Tag to "Y" and recalculates totals, then Setdata writes the item grid and
' AcGrid's table as XML text into RctData before RctdataFn.Insertdata. ClearAll blanks everything,
' takes the next voucher number and empties SpDt and AcDt.
Partial Public Class STOREGRct
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header fields are copied from RctData only when Editing is True. The item table is rebuilt
    ''' on every call, and DgvItem is bound to the new table.
    ''' </summary>
    Private Sub Scatter()
        Dim Rw As DataRow
        Dim Col As DataGridViewColumn
        If Editing = True Then
            With RctData
                ' When cmbType.Tag is "Y", the current selection is left as it is. ClearAll sets
                ' the Tag back to "", so the next Scatter applies Trhtyp again.
                If cmbType.Tag <> "Y" Then cmbType.SelectedIndex = .Trhtyp
                DtpBdt.Text = .Trhbilldt
                ' Percent fields pass 6, 2 to TransformN, and money fields pass 12 with m_IDecpos.
                ' The grid rows below use the same split, with 9 for rates.
                Txtdisper.Text = TransformN(RctData.Odisper, 6, 2, False)
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .trhbc
                txtBillNo.Text = .trhbillno
                TxtCrp.Text = rnull(.TrhCrp)
                TxtAdd.Text = TransformN(rnull(.TrhAdd), 12, m_IDecpos, False)
                TxtLess.Text = TransformN(rnull(.Trhless), 12, m_IDecpos, False)
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm
                TxtExp.Text = TransformN(rnull(.TrhExp), 12, m_IDecpos, False)
            End With
        End If
        SpDt = New DataTable
        SpDt.Clear()
        ' The order of these Add calls fixes each column's Index. GetDetails reads cells by that
        ' Index: 0 serial, 1 code, 3 quantity, 5 and 6 the two tax percents, 7 to 9 the rates, 11
        ' free, 12 repl, 13 and 14 the discounts, 15 short, 16 amount, 18 discount amount and 19
        ' tax amount. Inserting or reordering a column shifts all of those.
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_BATCH", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PTAX", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TPS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_GOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_FRQ", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_REPL", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS2", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SHO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DISAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAXAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MBARCODE", GetType(String)))
        ' Rows.Add fills columns by position, so its argument list must follow the column order
        ' above. Every column is a String, so each value is stored as the text that rnull, RnullS
        ' or TransformN returns.
        For Each Rw In Dt.Rows
            With Rw
                SpDt.Rows.Add(rnull(!TRD_SNO), RnullS(!TRD_PC), RnullS(!PM_NM), rnull(!TRD_QTY), RnullS(!TRD_BATCH), _
                              TransformN(rnull(!TRD_PTAX), 6, 2, False), TransformN(rnull(!TRD_TPS), 6, 2, False), TransformN(rnull(!TRD_PRT), 9, m_IDecpos, False), _
                              TransformN(rnull(!TRD_MRP), 9, m_IDecpos, False), TransformN(rnull(!TRD_SRT), 9, m_IDecpos, False), _
                              RnullS(!TRD_GOD), rnull(!TRD_FRQ), rnull(!TRD_REPL), TransformN(rnull(!TRD_DIS), 6, 2, False), TransformN(rnull(!TRD_DIS2), 6, 2, False), rnull(!TRD_SHO), _
                              TransformN(rnull(!TRD_TOT), 12, m_IDecpos, False), RnullS(!TRD_OCOD), rnull(!TRD_DISAMT), rnull(!TRD_TAXAMT), RnullS(!TRD_MBARCODE))
            End With

        Next
        DgvItem.DataSource = SpDt
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' With sorting turned off, a header click cannot reorder rows. Row positions then keep
        ' matching the row indexes that GetDetails and CellEndEdit work with.
        For Each Col In DgvItem.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' DisplayIndex changes only where a column is drawn. Index stays at the DataTable
        ' position. For example, TRD_BATCH has Index 4 and is drawn fifth.
        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True
            CType(DgvItem.Columns.Item("TRD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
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
            CType(DgvItem.Columns.Item("TRD_BATCH"), DataGridViewTextBoxColumn).MaxInputLength = 10
            ' The optional columns (batch, free, repl, short and barcode) are shown or hidden
            ' according to their check boxes. They keep their Index either way.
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
            ' The format string is built from m_IDecpos. Str puts a leading space before a
            ' non-negative number, and LTrim strips it, so 2 gives "N2".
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
            ' LastCol is the column Index at which CellEndEdit sends Home instead of Tab. With
            ' rate type 0, Amount is read-only and the last stop is Short (15), or Disc.Amt (14)
            ' when Short is hidden. With any other rate type, Amount (16) is editable and is the
            ' last stop.
            If CmbRtyp.SelectedIndex = 0 Then
                .Item("TRD_TOT").ReadOnly = True
                LastCol = 15
                If ChkShort.Checked = False Then LastCol = 14
            Else
                .Item("TRD_TOT").ReadOnly = False
                LastCol = 16
            End If
            .Item("TRD_OCOD").Width = 5
            .Item("TRD_OCOD").Visible = False
            .Item("TRD_OCOD").DisplayIndex = 17
            .Item("TRD_DISAMT").DisplayIndex = 18
            .Item("TRD_DISAMT").HeaderText = "Dis.Amt"
            .Item("TRD_DISAMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DISAMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_DISAMT").Visible = False
            .Item("TRD_TAXAMT").Visible = False
            .Item("TRD_TAXAMT").DisplayIndex = 19
            .Item("TRD_MBARCODE").Width = 100
            .Item("TRD_MBARCODE").HeaderText = "Barcode"
            .Item("TRD_MBARCODE").DisplayIndex = 20
            .Item("TRD_MBARCODE").Visible = ChkBarcode.Checked
            CType(DgvItem.Columns.Item("TRD_MBARCODE"), DataGridViewTextBoxColumn).MaxInputLength = 25
        End With
        ' The next serial number is one more than the current row count. For a new entry it is
        ' overwritten with 1 below.
        TxtSlno.Text = CStr(DgvItem.Rows.Count + 1)
        Calc_Total()
        KeepNewLine(DgvItem)
        ' DgvItem.Tag is emptied here. SaveData sets it to "Y" just before its own Calc_Total
        ' call.
        DgvItem.Tag = ""
        ' The PgDn and Up keystrokes are queued and only take effect once DoEvents pumps messages
        ' after DgvItem has focus. The CurrentCell assignment then puts the cursor on the Code
        ' cell of the last row, which needs at least one row to exist.
        If Editing = True Then
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        Else
            TxtSlno.Text = CStr(1)
        End If
    End Sub

    
    ''' <summary>
    ''' Only the single-item entry boxes and NewProd are reset here. The grid and header fields are
    ''' left untouched, and the serial number is recomputed from the row count.
    ''' </summary>
    Private Sub ClearItems()
        TxtSlno.Text = CStr(DgvItem.Rows.Count + 1)
        NewProd = False
        TxtPc.Text = ""
        lblpc.Text = ""
        TxtPtax.Text = ""
        TxtTps.Text = ""
        TxtSrt.Text = ""
        TxtPrt.Text = ""
        TxtEqty.Text = ""
        TxtFrq.Text = ""
        TxtRepl.Text = ""
        TxtMrp.Text = ""
        TxtDis.Text = ""
        TxtAmt.Text = ""
        TxtDis2.Text = ""
        TxtSho.Text = ""

    End Sub
    ''' <summary>
    ''' Calc_Total runs first so that the total, discount, tax and coin labels are current when
    ''' Setdata reads them. Setdata as written always returns True, so Insertdata always runs.
    ''' </summary>
    Private Sub SaveData()
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() Then
            RctdataFn.Insertdata(RctData)
        End If
    End Sub
    ''' <summary>
    ''' Fills RctData from the controls. The item grid and the adjustment grid are each turned into
    ''' an XML string that is stored in Tdet and Adjdet.
    ''' </summary>
    Private Function Setdata() As Boolean
        Dim m_GridText As New System.IO.StringWriter
        Dim m_SpRText As New System.IO.StringWriter
        ' The item lines are written without their blank ones.
        ' DataTable.WriteXml refuses a table with no name, which is why TableName is set before
        ' each write.
        M_SpRDt = FilledLines(DgvItem.DataSource)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(m_GridText)
        ' M_SpRDt now points at the table bound to AcGrid, so setting TableName renames that bound
        ' table itself. The DataSource has to be a DataTable for this assignment.
        M_SpRDt = AcGrid.DataSource
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(m_SpRText)
        With RctData
            ' Val turns an empty or non-numeric box into 0, and reads a leading number such as
            ' "12.5x" as 12.5. CDate on DtpBdt.Text and CDbl on txtVouNo.Text raise an error
            ' instead when their text cannot be converted.
            .Odisper = Val(Txtdisper.Text)
            .Trhtyp = cmbType.SelectedIndex
            .Trhbilldt = CDate(DtpBdt.Text)
            .Trhsucod = txtSupCode.Text
            .trhbc = txtBranch.Text
            .trhbillno = txtBillNo.Text
            .Trhvn = CDbl(txtVouNo.Text)
            .Tdet = m_GridText.ToString
            .Adjdet = m_SpRText.ToString
            .TrhAdd = Val(TxtAdd.Text)
            .Trhless = Val(TxtLess.Text)
            .TrhDisamt = Val(LblDis.Text)
            .TrhTaxamt = Val(LblTax.Text)
            ' The freight field is always stored as 0 from this form.
            .TrhFri = 0
            .TrhTot = Val(Me.LblTot.Text)
            .TrhOrdNo = Trim(TxtOrdno.Text)
            ' CInt rounds half values to the even integer, so a Val of 2.5 is stored as 2 and 3.5
            ' as 4.
            .TrhCrp = CInt(Val(TxtCrp.Text))
            .TrhExp = Val(TxtExp.Text)
            .Coi = Val(LblCoin.Text)

        End With
        Return True
    End Function

    ''' <summary>
    ''' Resets the header controls and both combo boxes, then fetches a fresh voucher number. SpDt
    ''' and AcDt are cleared rather than recreated, so their columns stay, and both must already
    ''' exist. Both grids are rebound to them.
    ''' </summary>
    Private Sub ClearAll()
        LblTax.Text = ""
        LblCoin.Text = ""
        Txtdisper.Text = ""
        LblActot.Text = ""
        TxtExp.Text = ""
        TxtExpPer.Text = ""
        Nogroup = False
        NewProd = False
        cmbType.SelectedIndex = 0
        CmbRtyp.SelectedIndex = 0
        cmbType.Tag = ""
        DtpBdt.Value = Now
        TxtOrdno.Text = ""
        txtSupCode.Text = ""
        txtBillNo.Text = ""
        lblSuplier.Text = ""
        TxtAdd.Text = ""
        TxtLess.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""

        txtVouNo.Text = CStr(RctDataFn.GetVouno)
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
        AcGrid.DataSource = AcDt
    End Sub
    Private Sub DgvItem_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvItem.CellDoubleClick

    End Sub
    ''' <summary>
    ''' Slno is a grid row index, not the serial number shown in column 0. Cell values are copied
    ''' into the entry boxes by column Index, and the Tags of TxtEqty, TxtDis and TxtPtax keep the
    ''' row's original quantity, discount amount and tax amount. The product master for the code is
    ''' then loaded into ProData, and ScatterItemdetails runs only when that product exists.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        TxtSlno.Text = CStr(rnull(DgvItem.Item(0, Slno).Value))
        TxtPc.Text = Trim(RnullS(DgvItem.Item(1, Slno).Value))
        TxtPtax.Text = TransformN(rnull(DgvItem.Item(5, Slno).Value), 5, 0, False)
        TxtTps.Text = TransformN(rnull(DgvItem.Item(6, Slno).Value), 9, m_IDecpos, False)
        TxtSrt.Text = TransformN(rnull(DgvItem.Item(9, Slno).Value), 9, m_IDecpos, False)
        TxtMrp.Text = TransformN(rnull(DgvItem.Item(8, Slno).Value), 9, m_IDecpos, False)
        TxtPrt.Text = TransformN(rnull(DgvItem.Item(7, Slno).Value), 9, m_IDecpos, False)
        TxtEqty.Text = TransformN(rnull(DgvItem.Item(3, Slno).Value), 6, 0, False)
        ' The Tag holds the trimmed quantity as it was in the grid, next to the formatted text in
        ' the box.
        TxtEqty.Tag = Trim(rnull(DgvItem.Item(3, Slno).Value))
        TxtFrq.Text = TransformN(rnull(DgvItem.Item(11, Slno).Value), 6, 0, False)
        TxtRepl.Text = Trim(RnullS(DgvItem.Item(12, Slno).Value))
        TxtSho.Text = Trim(RnullS(DgvItem.Item(15, Slno).Value))
        TxtDis.Text = TransformN(rnull(DgvItem.Item(13, Slno).Value), 6, 2, False)
        TxtDis2.Text = TransformN(rnull(DgvItem.Item(14, Slno).Value), 6, 2, False)
        TxtAmt.Text = TransformN(rnull(DgvItem.Item(16, Slno).Value), 12, m_IDecpos, False)
        TxtDis.Tag = TransformN(rnull(DgvItem.Item(18, Slno).Value), 12, m_IDecpos, False)
        TxtPtax.Tag = TransformN(rnull(DgvItem.Item(19, Slno).Value), 12, m_IDecpos, False)
        ' TxtPc.Tag "Y" and Proediting True mark the entry boxes as holding an existing grid row.
        TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        If ProData.CPM_EXIST Then
            ScatterItemdetails()
        End If
    End Sub
    ''' <summary>
    ''' Calc_Iamt runs first. The margin from the current rate boxes is then compared with the
    ''' margin from the stored product rates.
    ''' </summary>
    Private Sub MarCheck()
        Dim m_Prt As Double
        Dim OldMrg As Double
        Calc_Iamt()
        m_Prt = Val(TxtPrt.Text)
        ' The margin is computed from the entry boxes: (selling minus purchase) divided by
        ' selling, times 100. For example, 90 and 120 give 25. A selling rate of 0 makes the
        ' divisor 1, so a purchase rate of 90 gives -9000.
        OldMrg = ((Val(TxtSrt.Text) - m_Prt) / IIf(Val(TxtSrt.Text) = 0, 1, Val(TxtSrt.Text))) * 100
        Dim OmarPrt As Double
        ' Stored margin on stored selling rate, with a divisor of 1 when the
        ' stored selling rate is not positive. For example, 90 and 120 give 25.
        OmarPrt = ((rnull(ProData.CPM_SRT) - rnull(ProData.CPM_PRT)) / IIf(rnull(ProData.CPM_SRT) > 0, rnull(ProData.CPM_SRT), 1)) * 100
        ' The two values are compared as exact Doubles. The message appears only when the stored
        ' margin is positive.
        If OmarPrt <> OldMrg And OmarPrt > 0 Then
            MessageBox.Show("Check Margin Changed ")
        End If
    End Sub

    ''' <summary>
    ''' When NewProd or Nogroup is set, the entered code is saved in NewProdText and the Code cell
    ''' is blanked. The row is kept in NewProdRow and the LostFocus handler is called directly.
    ''' NewProd takes the code from the cell, and Nogroup takes it from TxtPc.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        ' Any error in this handler, including a failed cell access or SendKeys call, is skipped
        ' and execution goes on with the next line.
        On Error Resume Next
        If NewProd Then
            SendKeys.Send("{UP}")
            NewProdText = CStr(DgvItem.Item(1, e.RowIndex).Value)
            DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
            Exit Sub
        ElseIf Nogroup Then
            SendKeys.Send("{UP}")
            NewProdText = CStr(TxtPc.Text)
            DgvItem.Item(1, e.RowIndex).Value = ""
            NewProdRow = e.RowIndex
            DgvItem_LostFocus(Me, e)
            Exit Sub
        End If
        ' Columns from 2 up to LastCol - 1 queue Tab and then Up, LastCol queues Home, and Code
        ' queues Up and then Right. For example, with LastCol 15, leaving column 14 queues Tab,
        ' Up, and leaving column 15 queues Home. Column 0 and columns past LastCol queue nothing.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        Else
            If e.ColumnIndex = LastCol Then
                SendKeys.Send("{home}")
            Else
                If e.ColumnIndex = 1 Then
                    SendKeys.Send("{Up}")
                    SendKeys.Send("{RIGHT}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering a read-only cell queues a Tab to move past it. Read-only cells are serial,
    ''' description, net rate, and amount when the rate type is 0. A txtBillNo.Tag of "Y" suppresses
    ''' that one skip, and because the Tag is reset on every entry, the suppression lasts for a
    ''' single cell.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly Then
            If txtBillNo.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        txtBillNo.Tag = ""
    End Sub
    Private Sub DgvItem_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellLeave
    End Sub


End Class
