' Loads a product master record into the form, breaks its total stock into pack-level counts,
' lists its stock batches in a grid, checks codes as they are entered, and saves the product. When
' the product code is validated, the code is passed through GetBarcode and the record is fetched
' into prodata; if it exists, scatter copies it to the screen and sets the Editing flag. scatter
' and the lookup handlers share the form-level records prodata, compdata, gendata, Procatdata and
' stodata, each refilled by its Get call before it is read. Saving checks three required codes,
' then calls SetData and AddProMas, then resets the form to a fresh code.
Imports System.Data.SqlClient
Imports System.Data
Partial Public Class ProductMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the loaded prodata record into the controls, fills the company, group and category
    ''' name labels, and shows stock as counts of sales pack, then pack 1, then pack 2. It must run
    ''' after GetProMas has filled prodata.
    ''' </summary>
    Sub scatter()
        ' The quantity prompt box is ticked only when the stored value is exactly 1.
        ChkQty.Checked = IIf(rnull(prodata.Cpm_qtyprompt) = 1, True, False)
        txtname.Text = RnullS(prodata.CPM_NM)
        TxtPac.Text = prodata.Cpm_Pac
        txtcompany.Text = RnullS(prodata.CPM_CC)
        txtsalespack.Text = rnull(prodata.CPM_UN)
        txtorderlevel.Text = rnull(prodata.CPM_STL)
        ' Rates are formatted with m_IDecpos decimals and pack quantities with none, so every
        ' figure shows at the form's configured precision.
        txtbyrate.Text = TransformN(rnull(prodata.CPM_PRT), 10, m_IDecpos)
        txtmrp.Text = TransformN(rnull(prodata.CPM_MRP), 10, m_IDecpos)
        TxtCrt.Text = TransformN(rnull(prodata.Cpm_Crt), 10, m_IDecpos)
        TxtWrt.Text = TransformN(rnull(prodata.Cpm_Wrt), 10, m_IDecpos)
        TxtSrt.Text = TransformN(rnull(prodata.CPM_SRT), 10, m_IDecpos)
        txtrackno.Text = RnullS(prodata.CPM_RCK)
        txtgeneric.Text = RnullS(prodata.CPM_IG)
        txtqty1.Text = TransformN(rnull(prodata.CPM_Q1), 10, 0)
        txtqty2.Text = TransformN(rnull(prodata.CPM_Q2), 10, 0)
        txtbarcode.Text = RnullS(prodata.CPM_BARCODE)
        txtcategory.Text = RnullS(prodata.CPM_CAT)
        TxtHsn.Text = RnullS(prodata.Cpm_Hsn)
        CmbPacak2.Text = RnullS(prodata.CPM_P1)
        CmbPack3.Text = RnullS(prodata.CPM_P2)
        CmbSpac1.Text = RnullS(prodata.CPM_UNP)
        CmbDept.Text = RnullS(prodata.Cpm_Dept)
        TxtNetRate.Text = TransformN(RnullS(prodata.CPM_NRT), 10, m_IDecpos)
        TxtPtax.Text = TransformN(rnull(prodata.Cpm_Ptax), 6, 2)
        TxtStper.Text = TransformN(rnull(prodata.Cpm_Tps), 6, 2)
        TxtOqty.Text = TransformN(rnull(prodata.Cpm_Oqty), 10, 0)
        TxtTfrQty.Text = TransformN(rnull(prodata.Cpm_Tfrq), 10, 0)
        TxttfrLev.Text = TransformN(rnull(prodata.Cpm_Tfrl), 10, 0)
        Txtweight.Text = RnullS(prodata.CPM_WEIGHT)
        ' Inventory type 0, 1 or 2 picks the matching option button; any other value leaves the
        ' options as they were.
        If rnull(prodata.CPm_Inv) = 0 Then OptStock.Checked = True
        If rnull(prodata.CPm_Inv) = 1 Then OptNoninv.Checked = True
        If rnull(prodata.CPm_Inv) = 2 Then OptCombo.Checked = True
        TxtMarg.Text = TransformN(prodata.Cpm_Rm, 10, 2)
        ' Prm keeps the margin as a number, next to the formatted text in TxtMarg.
        Prm = rnull(prodata.Cpm_Rm)
        ' A name label changes only when its lookup finds a record; if the code is unknown, the
        ' label keeps its earlier text.
        compdatafn.GetComMas(txtcompany.Text, compdata)
        If compdata.CCM_EXIST = True Then lblcompany.Text = compdata.CCM_NM
        ProcatdataFn.GetProCatMas(txtcategory.Text, Procatdata)
        If Procatdata.cCAT_exist = True Then lblcategory.Text = Procatdata.cCAT_nm
        gendatafn.GetGenMas(txtgeneric.Text, gendata)
        If gendata.cge_exist = True Then lblgeneric.Text = gendata.cge_nm
        LblMrp.Text = txtmrp.Text

        ' Reads the total stock for this code into stodata. The three steps below split that total
        ' across the pack sizes in turn, each taking what remains after the larger ones.
        stodatafn.GetTotStoQtyoneproduct(Trim(txtcode.Text), stodata)
        Dim ntqty1 As Double = 0, ntqty2 As Double = 0, ntqty3 As Double = 0
        ' A zero or blank sales pack is skipped to avoid dividing by zero, and ntqty1 then stays
        ' 0. Example: a total of 120 with a sales pack of 10 gives 12 packs.
        If Val(txtsalespack.Text) <> 0 Then
            ntqty1 = ConInt(rnull(stodata.Cst_Tstqty) / Val(txtsalespack.Text))
        End If
        ' Divides what is left after whole sales packs by pack size 1. Example: a total of 125
        ' with a sales pack of 10 and pack 1 of 5: if ConInt turns 12.5 into 12, the remainder is
        ' 5, which gives 1 of pack 1. When the sales pack is zero, ntqty1 is 0 and the whole total
        ' is split here.
        If Val(txtqty1.Text) <> 0 Then
            ntqty2 = ntqty1 * Val(txtsalespack.Text)
            ntqty2 = stodata.Cst_Tstqty - ntqty2
            ntqty2 = ConInt(ntqty2 / Val(txtqty1.Text))
        End If
        ' Subtracts both larger pack counts before dividing by pack size 2. When pack 1 is zero,
        ' ntqty2 is 0 and adds nothing here.
        If Val(txtqty2.Text) <> 0 Then
            ntqty3 = ntqty1 * Val(txtsalespack.Text)
            ntqty3 = ntqty3 + ntqty2 * Val(txtqty1.Text)
            ntqty3 = stodata.Cst_Tstqty - ntqty3
            ntqty3 = ConInt(ntqty3 / Val(txtqty2.Text))
        End If

        LblStock1.Text = Trim(TransformN(ntqty1, 7, 0))
        LblStock2.Text = Trim(TransformN(ntqty2, 7, 0))
        LblStock3.Text = Trim(TransformN(ntqty3, 7, 0))
    End Sub

    ''' <summary>
    ''' Looks up the code as the user leaves the box. A known product is loaded and put in edit
    ''' mode; an unknown code leaves the fields untouched with Editing False.
    ''' </summary>
    Private Sub txtcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating

        ' Focus moving to exit or new code, or to another screen (no active control then), skips
        ' validation, so the user is not held in a blank or unknown code.
        If Me.ActiveControl Is Nothing OrElse Me.ActiveControl.Name = "btnexit" OrElse Me.ActiveControl.Name = "BtnNewcode" Then Exit Sub
        ' Setting e.Cancel keeps focus in the box, so a blank code cannot be left behind.
        If Len(Trim(txtcode.Text)) = 0 Then e.Cancel = True : Exit Sub
        ' The box text is replaced with whatever GetBarcode returns for the typed text and Stid,
        ' and that result is the code used in the lookup.
        txtcode.Text = prodatafn.GetBarcode(Trim(txtcode.Text), Stid, "")
        prodatafn.GetProMas(Trim(txtcode.Text), prodata)
        If prodata.CPM_EXIST = False Then Editing = False : Exit Sub
        scatter()
        Editing = True
    End Sub

    Private Sub txtcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        ' F3 passes this box to m_srchpromas, the same pattern used for the company, group and
        ' category boxes.
        If e.KeyCode = Keys.F3 Then m_srchpromas(txtcode)
    End Sub

    ''' <summary>
    ''' Rebuilds the stock batch grid for the current code. Every column is a string, so each value
    ''' is formatted by TransformN before it is added, and the column layout is applied after the
    ''' rows are filled.
    ''' </summary>
    Sub LoadDgvStock()
        ' There are 26 columns here, and Rows.Add below supplies its values in exactly this order,
        ' so a column added, removed or moved must be changed in both places.
        Dim dts As New DataTable
        dts.Columns.Add(New DataColumn("ST_ID", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_GOD", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_QTY", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_PRT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_NRT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_SRT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_CRT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_WRT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_MRP", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_CDIS", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_MAR", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_TPS", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_PTAX", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_FQ", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_REPL", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_RQTY", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_RN", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_BDT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_DT", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_SUP", GetType(System.String)))
        dts.Columns.Add(New DataColumn("SU_NM", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_FLG", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_SHO", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_BARCODE", GetType(System.String)))
        dts.Columns.Add(New DataColumn("ST_MBARCODE", GetType(System.String)))
        dts.Columns.Add(New DataColumn("GRN", GetType(System.String)))
        ' The grid is bound to the empty table first and bound again after filling.
        dgvstock.DataSource = dts
        Dim dr As DataRow
        ' Fills DtStock with the stock rows for the code typed in txtcode; stodata is passed in as
        ' well.
        stodatafn.GetStoMas(txtcode.Text, stodata, DtStock)
        Dim cdis As Double
        Dim mar As Double

        For Each dr In DtStock.Rows
            ' Customer discount is how far the retail rate sits below MRP, as a percent of MRP.
            ' Example: MRP 100 and retail rate 90 give 10. A zero MRP shows 0 rather than dividing
            ' by zero.
            If rnull(dr("st_mrp")) <> 0 Then
                cdis = (rnull(dr("st_mrp")) - rnull(dr("st_SRT"))) / rnull(dr("st_MRP")) * 100
            Else
                cdis = 0
            End If

            ' Margin is the retail rate's markup over the net rate, as a percent of the net rate.
            ' Example: net 80 and retail 90 give 12.5. A zero net rate shows 0.
            If rnull(dr("st_nrt")) <> 0 Then
                mar = (rnull(dr("st_SRT")) - rnull(dr("st_Nrt"))) / rnull(dr("st_Nrt")) * 100
            Else
                mar = 0
            End If

            ' Quantity columns use m_IQtypos decimals, rates use m_IDecpos, and percentages use 2.
            ' The last value, ST_VN, goes into the GRN column.
            dts.Rows.Add(rnull(dr("ST_id")), RnullS(dr("ST_god")), TransformN(rnull(dr("ST_qty")), 13, m_IQtypos), TransformN(rnull(dr("ST_prt")), 10, m_IDecpos), TransformN(rnull(dr("ST_nrt")), 10, m_IDecpos), TransformN(rnull(dr("ST_srt")), 10, m_IDecpos), TransformN(rnull(dr("ST_crt")), 10, m_IDecpos), TransformN(rnull(dr("ST_wrt")), 10, m_IDecpos), TransformN(rnull(dr("ST_mrp")), 10, m_IDecpos), TransformN(cdis, 6, 2), TransformN(mar, 6, 2), TransformN(rnull(dr("ST_tps")), 6, 2), TransformN(rnull(dr("ST_ptax")), 6, 2), TransformN(rnull(dr("ST_fq")), 13, m_IQtypos), TransformN(rnull(dr("ST_repl")), 13, m_IQtypos), TransformN(rnull(dr("ST_rQTY")), 13, m_IQtypos), RnullS(dr("ST_rn")), RnullS(dr("ST_bdt")), RnullS(dr("ST_dt")), RnullS(dr("ST_SUP")), RnullS(dr("SU_NM")), RnullS(dr("ST_flg")), TransformN(rnull(dr("ST_sho")), 13, m_IQtypos), RnullS(dr("ST_BARCODE")), RnullS(dr("ST_MBARCODE")), RnullS(dr("ST_VN")))
        Next
        dgvstock.DataSource = dts

        dgvstock.EnableHeadersVisualStyles = False
        dgvstock.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkBlue
        dgvstock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dgvstock.DefaultCellStyle.ForeColor = Color.Black
        ' DataGridView column lookup by name ignores case, so "st_id" finds the ST_ID column.
        With dgvstock.Columns
            .Item("st_id").Width = 70
            .Item("st_id").HeaderText = "Id"
            .Item("st_id").DisplayIndex = 0
            ' The id and godown columns are hidden but stay in the bound table, so their values
            ' are still kept for each row.
            .Item("st_id").Visible = False
            .Item("st_god").Width = 40
            .Item("st_god").HeaderText = "G"
            .Item("st_god").DisplayIndex = 1
            ' Typing in the godown cell is limited to 2 characters.
            CType(dgvstock.Columns("st_god"), DataGridViewTextBoxColumn).MaxInputLength = 2
            .Item("st_god").Visible = False
            .Item("st_qty").Width = 100
            .Item("st_qty").HeaderText = "Qty"
            ' Columns not marked ReadOnly (retail, consumer, wholesale, MRP, GST, P-Tax, H and
            ' company barcode) can be edited in the grid.
            .Item("st_qty").ReadOnly = True
            .Item("st_qty").DisplayIndex = 2
            .Item("st_qty").ReadOnly = True
            .Item("st_qty").DefaultCellStyle.Format = "N" & Trim(Str(m_IQtypos))
            .Item("st_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_prt").Width = 70
            .Item("st_prt").HeaderText = "By.Rate"
            .Item("st_prt").ReadOnly = True
            .Item("st_prt").DisplayIndex = 3
            .Item("st_prt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_prt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_prt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("st_nrt").Width = 70
            .Item("st_nrt").HeaderText = "Net Rate"
            .Item("st_nrt").ReadOnly = True
            .Item("st_nrt").DisplayIndex = 5
            .Item("st_nrt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_nrt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_nrt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' The retail rate has no ReadOnly setting, so it can be edited, while the discount and
            ' margin computed from it stay read-only.
            .Item("st_srt").Width = 70
            .Item("st_srt").HeaderText = "Ret.Rate"
            .Item("st_srt").DisplayIndex = 6
            .Item("st_srt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("st_srt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_srt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_crt").Width = 70
            .Item("st_crt").HeaderText = "Con.Rate"
            .Item("st_crt").DisplayIndex = 7
            .Item("st_crt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("st_crt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_crt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_wrt").Width = 70
            .Item("st_wrt").HeaderText = "Wh.Rate"
            .Item("st_wrt").DisplayIndex = 8
            .Item("st_wrt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("st_wrt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_wrt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_mrp").Width = 70
            .Item("st_mrp").HeaderText = "M.R.P"
            .Item("st_mrp").DisplayIndex = 9
            .Item("st_mrp").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("st_mrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_mrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_cdis").Width = 60
            .Item("st_cdis").HeaderText = "C.Dis"
            .Item("st_cdis").ReadOnly = True
            .Item("st_cdis").DisplayIndex = 10
            .Item("st_cdis").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_cdis").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_mar").Width = 60
            .Item("st_mar").HeaderText = "Mar%"
            .Item("st_mar").ReadOnly = True
            .Item("st_mar").DisplayIndex = 11
            .Item("st_mar").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_mar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_tps").Width = 60
            .Item("st_tps").HeaderText = "Gst%"
            .Item("st_tps").DisplayIndex = 12
            .Item("st_tps").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_tps").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_ptax").Width = 60
            .Item("st_ptax").HeaderText = "P-Tax%"
            .Item("st_ptax").DisplayIndex = 13
            .Item("st_ptax").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_ptax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            ' Free, replacement, received and short quantities are read-only, so the quantity
            ' figures cannot be changed in this grid.
            .Item("st_fq").Width = 60
            .Item("st_fq").HeaderText = "Free"
            .Item("st_fq").ReadOnly = True
            .Item("st_fq").DisplayIndex = 13
            .Item("st_fq").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_fq").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_repl").Width = 60
            .Item("st_repl").HeaderText = "Repl"
            .Item("st_repl").ReadOnly = True
            .Item("st_repl").DisplayIndex = 14
            .Item("st_repl").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_repl").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_Rqty").Width = 100
            .Item("st_Rqty").HeaderText = "Rcvd.Qty"
            .Item("st_Rqty").ReadOnly = True
            .Item("st_Rqty").DisplayIndex = 15
            .Item("st_Rqty").ReadOnly = True
            .Item("st_Rqty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_Rqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_rn").Width = 100
            .Item("st_rn").HeaderText = "Bill NO"
            .Item("st_rn").ReadOnly = True
            .Item("st_rn").DisplayIndex = 16

            .Item("st_bdt").Width = 75
            .Item("st_bdt").HeaderText = "Bill Date"
            .Item("st_bdt").ReadOnly = True
            .Item("st_bdt").DisplayIndex = 17

            .Item("st_dt").Width = 75
            .Item("st_dt").HeaderText = "Inw Date"
            .Item("st_dt").ReadOnly = True
            .Item("st_dt").DisplayIndex = 18

            .Item("st_sup").Width = 60
            .Item("st_sup").HeaderText = "Supp"
            .Item("st_sup").ReadOnly = True
            .Item("st_sup").DisplayIndex = 19


            .Item("su_nm").Width = 150
            .Item("su_nm").HeaderText = "Supplier"
            .Item("su_nm").ReadOnly = True
            .Item("su_nm").DisplayIndex = 20

            ' The H flag column is editable and shows the raw ST_flg text.
            .Item("st_flg").Width = 40
            .Item("st_flg").HeaderText = "H"
            .Item("st_flg").DisplayIndex = 21


            .Item("st_sho").Width = 60
            .Item("st_sho").HeaderText = "Short"
            .Item("st_sho").ReadOnly = True
            .Item("st_sho").DisplayIndex = 22
            .Item("st_sho").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("st_sho").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("st_barcode").Width = 80
            .Item("st_barcode").HeaderText = "Bar Code"
            .Item("st_barcode").ReadOnly = True
            .Item("st_barcode").DisplayIndex = 23

            .Item("st_mbarcode").Width = 100
            .Item("st_mbarcode").HeaderText = "Com.Bar Code"
            .Item("st_mbarcode").DisplayIndex = 24
            ' Typing in the company barcode cell is limited to 25 characters.
            CType(dgvstock.Columns("st_mbarcode"), DataGridViewTextBoxColumn).MaxInputLength = 25
            ' GRN gets no width or header here, so it shows its column name at the default width.
            .Item("GRN").DisplayIndex = 25
            .Item("GRN").ReadOnly = True
        End With
        ' Focus moves to the grid, so the user can start moving through batches at once.
        dgvstock.Focus()
    End Sub

    ''' <summary>
    ''' Company, group and subgroup codes must be present before saving; the first empty one shows a
    ''' message and gets focus, and nothing is written.
    ''' </summary>
    Private Sub Btnsave_Click(sender As System.Object, e As System.EventArgs) Handles Btnsave.Click
        If Len(Trim(txtcompany.Text)) = 0 Then MsgBox("Invalid Company Code") : txtcompany.Focus() : Exit Sub
        If Len(Trim(txtgeneric.Text)) = 0 Then MsgBox("Invalid Group  Code") : txtgeneric.Focus() : Exit Sub
        If Len(Trim(txtcategory.Text)) = 0 Then MsgBox("Invalid Subgroup Code") : txtcategory.Focus() : Exit Sub
        ' The button is disabled before the save, so a second click cannot start another one at
        ' the same time.
        Btnsave.Enabled = False
        ' The product is written only when SetData returns True; otherwise the entries stay on
        ' screen.
        If SetData() = False Then Btnsave.Enabled = True : Exit Sub
        ' AddProMas is given the prodata record; it is reached only after SetData has returned
        ' True.
        prodatafn.AddProMas(prodata)

        ' After a successful save the form is cleared and given a fresh code from GETNEWCODE,
        ' ready for the next product.
        clearall()
        Newcode = False
        txtcode.Text = prodatafn.GETNEWCODE
        txtcode.Focus()
    End Sub

    Private Sub txtcompany_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchComMas(txtcompany)
    End Sub

    ''' <summary>
    ''' Uses the same exit and new-code bypass as the product code, but a blank or unknown company
    ''' code cancels, so focus stays until a valid code is entered.
    ''' </summary>
    Private Sub txtcompany_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        If Me.ActiveControl Is Nothing OrElse Me.ActiveControl.Name = "btnexit" OrElse Me.ActiveControl.Name = "BtnNewcode" Then Exit Sub
        If Len(Trim(txtcompany.Text)) = 0 Then e.Cancel = True : Exit Sub
        compdatafn.GetComMas(Trim(txtcompany.Text), compdata)
        If compdata.CCM_EXIST = False Then e.Cancel = True : Exit Sub
        ' The name label is updated only after the lookup succeeds.
        lblcompany.Text = compdata.CCM_NM
    End Sub
  
    Private Sub txtgeneric_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchgenmas(txtgeneric)
    End Sub

    ''' <summary>
    ''' A blank group code is let through here without the bypass checks; Btnsave_Click is what
    ''' rejects it when saving. A non-blank code must exist, or focus stays in the box.
    ''' </summary>
    Private Sub txtgeneric_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        If Len(Trim(txtgeneric.Text)) = 0 Then Exit Sub
        gendatafn.GetGenMas(Trim(txtgeneric.Text), gendata)
        If gendata.cge_exist = False Then e.Cancel = True : Exit Sub
        lblgeneric.Text = gendata.cge_nm
    End Sub

    Private Sub txtcategory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        ' F3 passes the box to m_srchprocat. No Validating handler is shown for category here, so
        ' a category code is only checked for blankness when saving.
        If e.KeyCode = Keys.F3 Then m_srchprocat(txtcategory)
    End Sub

End Class
