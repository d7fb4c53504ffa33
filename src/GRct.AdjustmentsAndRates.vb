' Loads, edits and totals the adjustment-account rows of the GRct form, and builds a rate sheet
' that proposes selling rates for the item grid. Adjustment rows come from GetRctAdj into AcGrid,
' where account lookups and keystrokes sent with SendKeys steer entry, and Calc_Actotal derives
' the account total, the rounded net and its rounding difference. A posting grid is filled from
' GetAcctemp after SaveData and totalled by the same inclusion rule. BtnSeRate turns each item row
' that has quantity into a unit cost in DgBarcode, a margin entry there proposes a rate, and
' BtnPrint copies accepted rates back into DgvItem. Each quick-add button marks its Tag and moves
' focus, and the matching lost-focus handler inserts only when that mark is set.
Imports System.Data.SqlClient
Partial Public Class GRct
    Inherits System.Windows.Forms.Form

    Private Sub BtnComSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComSearch.Click
        On Error Resume Next
        ModuleSrch.m_srchComMas(txtcompany)

        txtcompany.Focus()

    End Sub

    Private Sub BtnAddGm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGm.Click
        On Error Resume Next
        ' The Tag is a one-shot mark read by Lblgeneric_LostFocus; focus moves to Lblgeneric so
        ' the new name can be typed there, and the insert happens only when focus leaves it.
        BtnAddGm.Tag = "Y"

        Lblgeneric.Focus()
    End Sub


    Private Sub Lblgeneric_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblgeneric.LostFocus
        On Error Resume Next
        ' Only a focus loss that follows BtnAddGm inserts a generic record, and the returned value
        ' goes into txtgeneric. The Tag is cleared even when nothing was inserted, so later
        ' ordinary focus changes add nothing.
        If BtnAddGm.Tag = "Y" Then
            Gendata.cge_nm = Trim(Lblgeneric.Text)
            txtgeneric.Text = GendataFn.Insertdatagrct(Gendata)
        End If
        BtnAddGm.Tag = ""
    End Sub

    Private Sub BtnAddsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddsg.Click
        On Error Resume Next
        BtnAddsg.Tag = "Y"
        Lblcategory.Focus()
    End Sub

    Private Sub Lblcategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lblcategory.LostFocus
        On Error Resume Next
        ' Same one-shot Tag rule as the generic add; here a category is inserted and txtcategory
        ' receives the returned value.
        If BtnAddsg.Tag = "Y" Then
            ProcatData.cCAT_nm = Trim(Lblcategory.Text)
            txtcategory.Text = ProcatDataFn.InsertdataGRCT(ProcatData)
        End If
        BtnAddsg.Tag = ""
    End Sub

    Private Sub BtnAddcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddcom.Click
        On Error Resume Next
        BtnAddcom.Tag = "Y"
        LblCompany.Focus()
    End Sub

    Private Sub LblCompany_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblCompany.LostFocus

        On Error Resume Next
        ' Same one-shot Tag rule again, inserting a company and filling txtcompany with the
        ' returned value.
        If BtnAddcom.Tag = "Y" Then
            Comdata.CCM_NM = Trim(LblCompany.Text)
            txtcompany.Text = ComdataFn.InsertdataGRCT(Comdata)
        End If
        BtnAddcom.Tag = ""
    End Sub

    Private Sub CmdUexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        FraAc.Visible = False
        DgvItem.Focus()
    End Sub


    Private Sub AcGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AcGrid.CellEndEdit
        On Error Resume Next
        ' When the edit ends with Enter, the current cell moves down a row, and these keys steer
        ' it. After column 1 or 2, TAB then UP reach the next column of the same row. After the
        ' remark column, HOME goes to the code column. After the code column, UP and two RIGHTs
        ' return to the row and skip the read-only description to land on the amount.
        If e.ColumnIndex >= 1 And e.ColumnIndex < 3 Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = 3 Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 0 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
            SendKeys.Send("{RIGHT}")
        End If
    End Sub

    Private Sub AcGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles AcGrid.CellValidating
        On Error Resume Next
        ' Only the account-code column is checked, and a blank code is accepted so an empty row
        ' can be left.
        If e.ColumnIndex = 0 Then

            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub


            ' GetAcmas fills the shared Acdata, and Acexists tells whether the typed code matched
            ' an account.
            AcdataFn.GetAcmas(Module1.RnullS(e.FormattedValue), Acdata)
            If Not Acdata.Acexists Then
                If Len(Trim(e.FormattedValue)) = 0 Then

                Else
                    ' An unknown code goes to the account search through LblError, which carries
                    ' the typed text in and the chosen code out. The chosen code is written to the
                    ' cell, and Enter is sent only when a code came back; e.Cancel keeps the caret
                    ' in the cell.
                    LblError.Text = e.FormattedValue
                    ModuleSrch.m_ACSrch(LblError, "")
                    AcGrid(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                    AcGrid.RefreshEdit()
                    If Len(Trim(LblError.Text)) Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    e.Cancel = True
                End If
            Else
                ' A known code is written back, and its account name fills column 1, which the
                ' user can't edit.
                AcGrid(0, e.RowIndex).Value = e.FormattedValue
                AcGrid.RefreshEdit()
                AcGrid(1, e.RowIndex).Value = Acdata.Acnm
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sums column 2 over rows with a nonzero amount and a non-blank code, so half-filled rows
    ''' don't count. Each amount is also rewritten through TransformN with m_IDecpos.
    ''' </summary>
    Private Sub Calc_Actotal()
        On Error Resume Next
        Dim I As Integer, Totamt As Double = 0

        For I = 0 To AcGrid.Rows.Count - 1
            If rnull(AcGrid(2, I).Value) <> 0 And Len(Trim(Module1.RnullS(AcGrid(0, I).Value))) <> 0 Then Totamt = Totamt + rnull(AcGrid(2, I).Value)
            AcGrid(2, I).Value = TransformN(rnull(AcGrid(2, I).Value), 12, m_IDecpos, False, "")
        Next
        LblActot.Text = TransformN(Totamt, 12, m_IDecpos, False, "")
        ' Net is Add − Less + Tot − Dis − account total + Tax. With Tot 1000.40, Add 10, Less 5,
        ' Dis 50, account total 100 and Tax 120, the net is 975.40.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) - Val(LblActot.Text) + Val(LblTax.Text), 12, m_IDecpos, False, "")
        ' LblCoin is the rounded net minus the exact net: 975 − 975.40 = −0.40 in the example. It
        ' must be taken before LblNet is overwritten with 975. Math.Round on a Double sends an
        ' exact .5 to the nearest even whole number.
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text)) - Val(LblNet.Text), 12, m_IDecpos, False, "")
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text)), 12, m_IDecpos, False, "")


    End Sub

    ''' <summary>
    ''' Uses the same inclusion rule as Calc_Actotal, but rewrites no amounts and derives no net.
    ''' With no On Error Resume Next, a failure here propagates to the caller.
    ''' </summary>
    Private Sub Calc_AcPosttotal()
        Dim I As Integer, Totamt As Double = 0

        For I = 0 To DgvAcpost.Rows.Count - 1
            If rnull(DgvAcpost(2, I).Value) <> 0 And Len(Trim(Module1.RnullS(DgvAcpost(0, I).Value))) <> 0 Then Totamt = Totamt + rnull(DgvAcpost(2, I).Value)
        Next
        Lblacposttotal.Text = TransformN(Totamt, 12, m_IDecpos, False, "")
    End Sub

    Private Sub Ac_PostScatter()
        SaveData()
        FraAcpost.Visible = True
        ' Rows are fetched into AcpostDt by RctData.Trhvn and m_mthbase. The grid binds to that
        ' table directly, so cell edits land in AcpostDt.
        RctdataFn.GetAcctemp(RctData.Trhvn, m_mthbase, AcpostDt)
        DgvAcpost.DataSource = AcpostDt
        DgvAcpost.EnableHeadersVisualStyles = False
        DgvAcpost.ColumnHeadersDefaultCellStyle.BackColor = Color.RoyalBlue
        DgvAcpost.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvAcpost.Columns
            .Item("ac_cod").Width = 120
            .Item("ac_cod").HeaderText = "A/c Code"
            .Item("ac_cod").DisplayIndex = 0
            CType(DgvAcpost.Columns("ac_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("ac_NM").Width = 300
            .Item("ac_NM").HeaderText = "Description"
            .Item("ac_NM").ReadOnly = True
            .Item("ac_NM").DisplayIndex = 1
            .Item("ac_amt").Width = 100
            .Item("ac_amt").HeaderText = "Amount"
            .Item("ac_amt").DisplayIndex = 2
            .Item("ac_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a non-negative number, and LTrim removes it, so an
            ' m_IDecpos of 2 gives the format "N2".
            .Item("ac_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

        End With

        Calc_AcPosttotal()

    End Sub

    Private Sub Ac_Scatter()
        On Error Resume Next

        Dim rc As DataRow
        Dim AcDtl As New DataTable

        ' A new table on each call discards rows from an earlier load. All four columns are
        ' strings, so amounts are held as formatted text and read back through rnull in the
        ' totals.
        AcDt = New DataTable
        AcDt.Clear()
        AcDt.Columns.Add(New DataColumn("ac_cod", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_nm", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_amt", GetType(String)))
        AcDt.Columns.Add(New DataColumn("ac_rem", GetType(String)))

        ' GetRctAdj takes the voucher number from txtVouNo and fills AcDtl. Its ra_accod, ac_nm,
        ' ra_amt and ra_rem fields are copied into the four grid columns in that order.
        RctdataFn.GetRctAdj(Val(txtVouNo.Text), RctData, m_mthbase, AcDtl)

        For Each rc In AcDtl.Rows
            AcDt.Rows.Add(Module1.RnullS(rc.Item("ra_accod")), Module1.RnullS(rc.Item("ac_nm")), _
            TransformN((rnull(rc.Item("ra_amt"))), 10, m_IDecpos, False, ""), Module1.RnullS(rc.Item("ra_rem")))
        Next rc

        AcGrid.DataSource = AcDt
        AcGrid.EnableHeadersVisualStyles = False
        AcGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        AcGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With AcGrid.Columns

            .Item("ac_cod").Width = 120
            .Item("ac_cod").HeaderText = "A/c Code"
            .Item("ac_cod").DisplayIndex = 0

            CType(AcGrid.Columns("ac_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("ac_nm").Width = 300
            .Item("ac_nm").HeaderText = "Description"
            .Item("ac_nm").ReadOnly = True
            .Item("ac_nm").DisplayIndex = 1

            .Item("ac_amt").Width = 100
            .Item("ac_amt").HeaderText = "Amount"
            .Item("ac_amt").DisplayIndex = 2
            .Item("ac_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ac_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("ac_rem").Width = 200
            .Item("ac_rem").HeaderText = "Remark"
            .Item("ac_rem").DisplayIndex = 3

            CType(AcGrid.Columns("ac_rem"), DataGridViewTextBoxColumn).MaxInputLength = 25

        End With

        ' The total and net are recomputed straight after loading, so the labels match the rows
        ' shown.
        Calc_Actotal()

    End Sub


    Private Sub AcGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AcGrid.KeyDown
        On Error Resume Next

        If e.KeyCode = Keys.Delete Then
            ' DefaultButton2 makes Cancel the default, so a stray Enter on the prompt keeps the
            ' row; after a removal the total and net are recomputed.
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                AcGrid.Rows.Remove(AcGrid.CurrentRow)
                Calc_Actotal()
            End If
        End If

        If e.KeyCode = Keys.F3 Then
            ' In the code column, F3 opens the account search seeded with the cell's current text,
            ' passing it through LblError as CellValidating does.
            If AcGrid.CurrentCell.ColumnIndex = 0 Then
                LblError.Text = Module1.RnullS(AcGrid(0, AcGrid.CurrentRow.Index).Value)
                ModuleSrch.m_ACSrch(LblError, "")
                AcGrid(0, AcGrid.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) Then SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If

        End If

        If e.KeyCode = Keys.Enter Then

            ' Follows AcGrid_CellEndEdit for Enter pressed outside edit mode, except that UP is
            ' sent only when a row exists below the current one.
            If AcGrid.CurrentCell.ColumnIndex > 0 And AcGrid.CurrentCell.ColumnIndex < 3 Then
                SendKeys.Send("{TAB}")
                If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then SendKeys.Send("{UP}")
            ElseIf AcGrid.CurrentCell.ColumnIndex = 3 Then
                SendKeys.Send("{HOME}")
            ElseIf AcGrid.CurrentCell.ColumnIndex = 0 Then
                If AcGrid.CurrentRow.Index + 1 < AcGrid.Rows.Count Then SendKeys.Send("{UP}")
                SendKeys.Send("{RIGHT}")
                SendKeys.Send("{RIGHT}")
            End If

        End If
    End Sub

    Private Sub AcGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles AcGrid.RowValidating
        On Error Resume Next
        ' Recomputing on every row exit keeps LblActot and LblNet current while rows are edited.
        Calc_Actotal()
    End Sub

    Private Sub TxtExpPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtExpPer.TextChanged
        On Error Resume Next
        ' Expense is the net times the percentage: a net of 975 at 2% gives 19.5. It follows
        ' changes to the percentage text only, not later changes to the net.
        TxtExp.Text = TransformN((Val(LblNet.Text) * Val(TxtExpPer.Text) / 100), 10, m_IDecpos, False, "")
    End Sub

    Private Sub Mar_Disp(ByVal I As Integer)
        On Error Resume Next
        Dim mrpt As Double
        mrpt = rnull(DgvItem.Rows(I).Cells("TRD_MRP").Value)
        ' Margins are taken over the purchase rate as percentages rounded to two places: an MRP of
        ' 125 on a purchase rate of 100 gives 25.
        DgvItem.Rows(I).Cells("TRD_MRPMAR").Value = Math.Round((rnull(DgvItem.Rows(I).Cells("TRD_MRP").Value) - rnull(DgvItem.Rows(I).Cells("TRD_PRT").Value)) / rnull(DgvItem.Rows(I).Cells("TRD_PRT").Value) * 100, 2)
        DgvItem.Rows(I).Cells("TRD_SRTMAR").Value = Math.Round((rnull(DgvItem.Rows(I).Cells("TRD_SRT").Value) - rnull(DgvItem.Rows(I).Cells("TRD_PRT").Value)) / rnull(DgvItem.Rows(I).Cells("TRD_PRT").Value) * 100, 2)

    End Sub
    Private Sub BtnSeRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeRate.Click
        On Error Resume Next
        Dim k As Integer
        Dim dt As New DataTable
        Dim ttamt As Double, sercost As Double

        FraBarcode.Visible = True
        DgBarcode.Refresh()
        dt = New DataTable
        dt.Columns.Add(New DataColumn("rt_slno", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_pc", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_pn", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_prt", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_mrp", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_nrt", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_mar", GetType(String)))
        dt.Columns.Add(New DataColumn("rt_srt", GetType(String)))
        For k = 0 To DgvItem.Rows.Count - 1
            ' Rows whose columns 3 and 11 add to zero get no rate row; BtnPrint applies the same
            ' test when copying rates back.
            If rnull(DgvItem(3, k).Value) + rnull(DgvItem(11, k).Value) = 0 Then Continue For

            ' The row's cost starts as column 16 plus column 19 less column 18.
            sercost = rnull(DgvItem(16, k).Value) + rnull(DgvItem(19, k).Value) - rnull(DgvItem(18, k).Value)

            ttamt = Val(LblTot.Text) + Val(TxtAdd.Text) - Val(TxtLess.Text) - Val(LblDis.Text) + Val(LblTax.Text) + Val(TxtExp.Text)
            ' Scales the cost by the bill total with additions, deductions, discount, tax and
            ' expense, divided by the total with only discount and tax, which spreads the extra
            ' charges in proportion. With a total of 1000, expense of 50 and all else zero, the
            ' factor is 1.05, so a row cost of 200 becomes 210.
            sercost = ttamt / (Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text)) * sercost

            ' Dividing by column 3 plus column 11 gives a unit cost rounded to m_IDecpos places:
            ' 210 over 10 gives 21.
            sercost = Math.Round(sercost / (rnull(DgvItem(3, k).Value) + rnull(DgvItem(11, k).Value)), m_IDecpos)

            ' Columns 0, 1, 2, 7 and 8 become the number, code, name, purchase rate and MRP. They
            ' are followed by the derived cost, a zero margin and the current selling rate from
            ' column 9.
            dt.Rows.Add(Trim(Module1.RnullS(DgvItem(0, k).Value)), Trim(Module1.RnullS(DgvItem(1, k).Value)), Trim(Module1.RnullS(DgvItem(2, k).Value)), Trim(Module1.RnullS(DgvItem(7, k).Value)), _
            Trim(Module1.RnullS(DgvItem(8, k).Value)), sercost, 0, Trim(Module1.RnullS(DgvItem(9, k).Value)))
        Next
        DgBarcode.DataSource = dt
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgBarcode.Columns

            .Item("rt_slno").Width = 50
            .Item("rt_slno").HeaderText = "No."
            .Item("rt_slno").DisplayIndex = 0
            .Item("rt_slno").ReadOnly = True
            .Item("rt_pc").Width = 100
            .Item("rt_pc").HeaderText = "Code"
            .Item("rt_pc").DisplayIndex = 1
            .Item("rt_pc").ReadOnly = True
            .Item("rt_pn").Width = 200
            .Item("rt_pn").HeaderText = "Name"
            .Item("rt_pn").DisplayIndex = 2
            .Item("rt_pn").ReadOnly = True
            .Item("rt_prt").Width = 80
            .Item("rt_prt").HeaderText = "By.Rate"
            .Item("rt_prt").DisplayIndex = 3

            .Item("rt_prt").ReadOnly = True
            .Item("rt_mrp").Width = 80
            .Item("rt_mrp").HeaderText = "MRP"
            .Item("rt_mrp").DisplayIndex = 4
            .Item("rt_mrp").ReadOnly = True
            .Item("rt_nrt").Width = 80
            .Item("rt_nrt").HeaderText = "Cost"
            .Item("rt_nrt").DisplayIndex = 5
            .Item("rt_nrt").ReadOnly = True
            ' Only the margin and selling-rate columns are left editable.
            .Item("rt_mar").Width = 80
            .Item("rt_mar").HeaderText = "Marg%"
            .Item("rt_mar").DisplayIndex = 6
            .Item("rt_srt").Width = 100
            .Item("rt_srt").HeaderText = "Se.Rate"
            .Item("rt_srt").DisplayIndex = 7

        End With

    End Sub

    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        On Error Resume Next
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub

    Private Sub DgBarcode_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgBarcode.CellValidating
        On Error Resume Next
        ' Column 6 is the margin, and column 7 receives the proposed rate rounded to a whole
        ' number. With ChkMrp checked, the margin comes off the MRP in column 4: 120 at 10% gives
        ' 108. Otherwise it is added to the cost in column 5: 21 at 20% gives 25.2, then 25. A
        ' zero margin leaves the rate as it was.
        If e.ColumnIndex = 6 Then
            If rnull(e.FormattedValue) <> 0 Then
                If ChkMrp.Checked Then
                    DgBarcode(7, e.RowIndex).Value = TransformN(Math.Round(rnull(DgBarcode(4, e.RowIndex).Value) - (rnull(DgBarcode(4, e.RowIndex).Value) * rnull(e.FormattedValue) / 100), 0), 10, m_IDecpos, False, "")
                Else
                    DgBarcode(7, e.RowIndex).Value = TransformN(Math.Round(rnull(DgBarcode(5, e.RowIndex).Value) + (rnull(DgBarcode(5, e.RowIndex).Value) * rnull(e.FormattedValue) / 100), 0), 10, m_IDecpos, False, "")
                End If
            End If
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        On Error Resume Next
        Dim i As Integer, j As Integer

        ' j indexes DgBarcode rows and starts at zero, advancing only for item rows that got a
        ' rate row.
        For i = 0 To DgvItem.Rows.Count - 1
            ' Item rows left out of the rate list are skipped the same way here, so rate row j
            ' belongs to item row i. A zero rate leaves the item's rate untouched.
            If rnull(DgvItem(3, i).Value) + rnull(DgvItem(11, i).Value) = 0 Then Continue For
            ' The accepted rate is written to column 9, the same column the rate sheet read the
            ' current selling rate from.
            If rnull(DgBarcode(7, j).Value) <> 0 Then DgvItem(9, i).Value = rnull(DgBarcode(7, j).Value)
            j = j + 1
        Next
        FraBarcode.Visible = False
        DgvItem.Focus()
    End Sub
    Private Sub ChkBatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBatch.CheckedChanged
        On Error Resume Next
        If ChkBatch.Checked Then
            DgvItem.Columns("TRD_BATCH").Visible = True
        Else
            DgvItem.Columns("TRD_BATCH").Visible = False
        End If
        DgvItem.Refresh()
    End Sub

    Private Sub ChkRepl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkRepl.CheckedChanged
        On Error Resume Next
        ' Each toggle shows or hides one DgvItem column to match its check box.
        DgvItem.Columns("TRD_REPL").Visible = ChkRepl.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkFree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFree.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_FRQ").Visible = ChkFree.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub ChkShort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkShort.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_SHO").Visible = ChkShort.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub Txtdisper_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtdisper.LostFocus
        On Error Resume Next
        Calc_Total()
    End Sub

    Private Sub ChkBarcode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBarcode.CheckedChanged
        On Error Resume Next
        DgvItem.Columns("TRD_MBARCODE").Visible = ChkBarcode.Checked
        DgvItem.Refresh()
    End Sub

    Private Sub TxtGptax_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtGptax.Validating
        On Error Resume Next
        ' Gettaxper looks up the typed rate into Txdata, which both tax boxes share. When there is
        ' no match, validation is cancelled and focus stays in the box.
        TxdataFn.Gettaxper(Val(TxtGptax.Text), Txdata)
        If Txdata.CExist = False Then e.Cancel = True

    End Sub

    Private Sub TxtStper_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtStper.Validating
        On Error Resume Next
        TxdataFn.Gettaxper(Val(TxtStper.Text), Txdata)
        If Txdata.CExist = False Then e.Cancel = True

    End Sub

    Private Sub DgvItem_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub LblTot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DgvItem_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub

    Private Sub CmdScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdScan.Click
        MsgBox("OVER")
    End Sub

    Private Sub txtSupCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupCode.TextChanged

    End Sub

    Private Sub AlpnlStock_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlpnlStock.Paint

    End Sub


End Class
