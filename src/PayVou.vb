' Runs a payment voucher entry form with a cash or bank account and branch in the header, a grid
' of debit lines below, and a pop-up panel that spreads a creditor line's amount over its
' outstanding bills. Entering the voucher number field resets the form and fetches the next
' number; validating a number loads that voucher into RctData and SpDt, and scatter puts both on
' screen. Editing an amount, or pressing F12 on it, for a line whose account type is SC (when bill
' payments are on) opens the bill panel through Get_Bills, and leaving the panel stores the
' adjustments through Fill_BillBack. Save and delete both call AddPayVou, with editdata picking
' new (0), edit (1) or delete (2). While ColGrid.Tag is "Y" a bill write-back is running, and the
' grid handlers that test it do nothing.
Imports System.IO

Public Class PayVou

    Private DbService1 As New ClassServer
    ''' <summary>
    ''' Index of the last editable column in DgvVehicle: 5 (Remark) when profit centres are off, 8
    ''' (PC) when on. Enter on this column sends Home to start the next line.
    ''' </summary>
    Private LastCol As Integer
    ''' <summary>
    ''' DgvVehicle row whose bills are open in ColGrid; Escape from the bill panel returns focus to
    ''' this row's Remark cell.
    ''' </summary>
    Private Billrow As Integer
    Private Crow As Integer
    Private Ccol As Integer
    ''' <summary>
    ''' Set when Escape is pressed in ColGrid, so ColGrid_LostFocus stores the adjustments even
    ''' while ColGrid is still the active control. Get_Bills and a failed CheckColtotal clear it.
    ''' </summary>
    Private Esc As Boolean
    ''' <summary>
    ''' Chooses what F3 searches inside a cell editor: "A" for account code (column 1), "P" for
    ''' profit centre (column 8), "R" for remark (column 5). It is set in EditingControlShowing and
    ''' cleared after each search.
    ''' </summary>
    Private sSrchFlg As String
    ''' <summary>
    ''' True when the voucher number just validated loaded an existing voucher; scatter copies the
    ''' header fields only in that case.
    ''' </summary>
    Private Editing As Boolean
    Private Acdata As New ClassAcmas
    Private Brdata As New ClassBrmas
    Private BrdataFn As New ClassBrmasFn
    Private AcdataFn As New ClassAcmasFn
    Private RctData As New ClassPayVou
    Private RctDataFn As New ClassPayVouFn
    Private Profitdata As New ClassPrmas
    Private ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Detail rows filled by GetPayVou; scatter copies them into Acdt, and ClearAll empties it and
    ''' binds it to the grid.
    ''' </summary>
    Private SpDt As New DataTable
    Private ColDt As New DataTable
    ''' <summary>
    ''' Reused by Get_Bills for two queries in turn: first the saved adjustments, then the pending
    ''' bills.
    ''' </summary>
    Private Pbilldt As New DataTable
    ''' <summary>
    ''' Data source of ColGrid. ClearColgrid adds its columns once at load; later calls only empty
    ''' its rows.
    ''' </summary>
    Private RtcColDt As New DataTable
    ''' <summary>
    ''' Rebuilt by every scatter with all-string columns, so le_amt holds the text produced by
    ''' TransformN and totals read it back through rnull.
    ''' </summary>
    Private Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number TxtVou_Validating accepts, taken from the number shown when the field
    ''' gets focus.
    ''' </summary>
    Private LastVou As Double
    ''' <summary>
    ''' Grid lines written out as XML on save.
    ''' </summary>
    Private M_VehRDt As New DataTable
    Private m_EditingRow As Integer
    Private m_EditCol As Integer
    Public Shared i As Integer

    Private Sub txtcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        Try
            ' F3 search is limited to ac_untyp CA or BA, the same two types txtcode_Validating
            ' accepts.
            If e.KeyCode = Keys.F3 Then m_ACSrch(txtcode, "(ac_untyp='CA' or ac_untyp='BA')")
        Catch
        End Try
    End Sub
    Private Sub RctVou_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Validation is turned off first so a Validating handler that cancels on a blank or
            ' bad field cannot hold the form open while it closes.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter works as Tab for ordinary fields. Buttons and grids keep Enter, because
                ' the grid KeyDown handlers use it to move between cells.
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Or TypeOf Me.ActiveControl Is DataGrid Then
                    Exit Sub
                End If
                SendKeys.Send("{tab}")
            End If
        Catch

        End Try
    End Sub
    Private Sub RctVou_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is dropped by replacing it with a null character.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub

    Private Sub txtcode_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        Try
            ' Blank codes, codes not in the account master, codes whose type is not CA or BA, and
            ' any exception all cancel validation, so focus stays in the field. Only a valid code
            ' shows its name.
            If Len(Trim(txtcode.Text)) = 0 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            AcdataFn.GetAcmas(Trim(txtcode.Text), Acdata)
            If Not Acdata.Acexists Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            If Acdata.Acuntyp <> "CA" And Acdata.Acuntyp <> "BA" Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            LblCabank.Text = Acdata.Acnm

        Catch
            eventArgs.Cancel = True
        End Try

    End Sub

    Private Sub txtgroup_KeyDown(eventSender As Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.F3 Then m_SrchBranch(txtBc)
        Catch
        End Try
    End Sub

    Private Sub txtBc_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            ' A blank or unknown branch keeps focus. An exception here is ignored and does not
            ' cancel.
            If Len(Trim(txtBc.Text)) = 0 Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Not Brdata.BrExists Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            LblBc.Text = Brdata.Brnm
        Catch
        End Try
    End Sub

    Private Sub CmdSave_Click_1(sender As Object, e As System.EventArgs) Handles CmdSave.Click
        ' The grid is saved as XML, without its blank line, under the table name "Table" and
        ' passed to AddPayVou as Det.
        Dim SW As New StringWriter
        Try
            ' The grid is serialized before the blank-field checks, so a save refused below has
            ' already built the XML.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(SW)
            If Len(Trim(txtcode.Text)) = 0 Then
                MessageBox.Show("Code Blank ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If

            ' The total is recalculated so LeAmt matches the grid, even if the last cell edit
            ' never reached Calc_Total.
            Call Calc_Total()

            RctData.Accod = Trim(txtcode.Text)
            RctData.LeAmt = Val(LblTotal.Text)
            RctData.Remark = Trim(txtRem.Text)
            ' An existing voucher keeps the LeCldt, Leflg and Rc values it was loaded with; a new
            ' voucher takes the voucher date and empty flags.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
                RctData.LeCldt = Dtpdt.Value
                RctData.Leflg = ""
                RctData.Rc = ""
            End If
            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            ' The reference number (column 3) and code (column 1) come from the first grid row
            ' only.
            RctData.Lern = Trim(RnullS(DgvVehicle.Item(3, 0).Value))
            RctData.Leopc = Trim(RnullS(DgvVehicle.Item(1, 0).Value))
            RctData.Vouno = Val(TxtVou.Text)

            RctData.Det = SW.ToString()

            ' After the save, ClearAll fetches the next number. Focusing TxtVou then runs
            ' TxtVou_GotFocus, which clears the form again.
            Call RctDataFn.AddPayVou(RctData, RctData.Det, DbService1)
            Call ClearAll()
            TxtVou.Focus()
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)
        Try
            ' The "Y" tag stops the ColGrid handlers and the DgvVehicle RowValidating and KeyDown
            ' handlers from acting while the rows below are written.
            ColGrid.Tag = "Y"
            ' Saved adjustments for this voucher and line are deleted first, so writing the grid
            ' again leaves no duplicates.
            RctDataFn.DelHashcol("03", Val(TxtVou.Text), slno, DbService1)
            For Each dgrow As DataGridViewRow In ColGrid.Rows
                ' A row is stored only when adjusted plus discount is nonzero. Adj 0 with Disc 0
                ' is skipped, and so is Adj 100 with Disc -100, because their sum is 0.
                If rnull(dgrow.Cells("adjamt").Value) + rnull(dgrow.Cells("disamt").Value) <> 0 Then
                    Try
                        RctDataFn.AddHashcol("03", Val(TxtVou.Text), ComputerName(), slno, RnullS(dgrow.Cells("billno").Value),
                                             dgrow.Cells("billdt").Value, rnull(dgrow.Cells("adjamt").Value), rnull(dgrow.Cells("disamt").Value), 0, 0, Code, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ' Money left unallocated goes in as a row with bill number OAC dated on the voucher
            ' date. For example, LblCol 1000 with 750 adjusted gives LblBal 250 and an OAC row of
            ' 250. A balance of 0.001 or less stores nothing.
            If Val(LblBal.Text) > 0.001 Then RctDataFn.AddHashcol("03", Val(TxtVou.Text), ComputerName(), slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0, 0, 0, Code, DbService1)
            ColGrid.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
            ' The tag is also cleared on failure, so the grid handlers start working again.
            ColGrid.Tag = ""
        End Try
    End Sub

    Private Sub ClearColgrid()
        Try
            RtcColDt.Clear()
            ' Billdt is a string holding dd/MM/yyyy text, so it compares directly with the Format
            ' output Get_Bills builds for pending bills.
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billno", GetType(String)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billdt", GetType(String)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billamt", GetType(Double)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Adjamt", GetType(Double)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Disamt", GetType(Double)))

        Catch
        End Try
    End Sub

    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String)
        Dim Vamt As Double
        Dim trow As Data.DataRow
        Dim drow As DataGridViewRow

        Try
            Esc = False
            ColGrid.Tag = ""
            ' The line number and account code are parked on Lblslno so ColGrid_LostFocus can hand
            ' them to Fill_BillBack when the panel closes.
            Lblslno.Text = Slno
            Lblslno.Tag = Code
            RtcColDt.Clear()
            ' Saved adjustments for this voucher line come back first. Each becomes a row whose
            ' Billamt and Adjamt both equal the saved amount, while OAC rows are left out because
            ' the balance is worked out again.
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "03", Pbilldt, DbService1)
            For Each trow In Pbilldt.Rows
                If Trim(RnullS(trow("hc_bno"))) <> "OAC" Then
                    RtcColDt.Rows.Add(RnullS(trow("hc_bno")), Format(trow("hc_bdt"), "dd/MM/yyyy"), rnull(trow("hc_amt")), rnull(trow("hc_amt")), rnull(trow("hc_dis")))
                End If
            Next
            ColGrid.DataSource = RtcColDt
            ' Pending bills above 0.001 are added next. A bill matching an existing row on number
            ' and formatted date increases that row's Billamt; otherwise it is appended with
            ' Adjamt 0. For example, 400 saved against bill B1 plus 600 still pending gives
            ' Billamt 1000 and Adjamt 400.
            RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "03", Pbilldt, DbService1)
            For Each trow In Pbilldt.Rows
                If rnull(trow("AMOUNT")) > 0.001 Then
                    Vamt = rnull(trow("AMOUNT"))
                    If Vamt > 0.001 Then
                        For Each drow In ColGrid.Rows
                            If Trim(RnullS(drow.Cells("Billno").Value)) = Trim(RnullS(trow("billno"))) And Trim(RnullS(drow.Cells("Billdt").Value)) = Format(trow("bdate"), "dd/MM/yyyy") Then
                                drow.Cells("Billamt").Value = rnull(drow.Cells("Billamt").Value) + Vamt
                                ' Jumps to the next pending bill once a matching row has absorbed
                                ' its amount, so that bill is not appended as well.
                                GoTo Skip
                            End If
                        Next
                        ' Only four values are given, so Disamt stays unset on new bill rows.
                        RtcColDt.Rows.Add(RnullS(trow("billno")), Format(trow("bdate"), "dd/MM/yyyy"), Vamt, 0)
                    End If
                End If
Skip:
            Next
            ColGrid.DataSource = RtcColDt
            ColGrid.EnableHeadersVisualStyles = False
            ColGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
            ColGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With ColGrid.Columns
                .Item("Billno").Width = 100
                .Item("Billno").HeaderText = "Bill No."
                .Item("Billno").DisplayIndex = 0
                .Item("Billno").ReadOnly = True
                .Item("Billdt").Width = 100
                .Item("Billdt").HeaderText = "Date"
                .Item("Billdt").DisplayIndex = 1
                .Item("Billdt").ReadOnly = True
                .Item("Billamt").Width = 110
                .Item("Billamt").HeaderText = "Amount"
                .Item("Billamt").DisplayIndex = 2
                .Item("Billamt").ReadOnly = True
                .Item("Billamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Billamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                ' Str puts a leading space before a positive number and LTrim removes it, so
                ' m_IDecpos 2 gives the format "N2".
                .Item("Billamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("Adjamt").Width = 110
                .Item("Adjamt").HeaderText = "Adj.Amount"
                .Item("Adjamt").DisplayIndex = 3
                .Item("Adjamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("Disamt").Width = 110
                .Item("Disamt").HeaderText = "Discount"
                .Item("Disamt").DisplayIndex = 4
                .Item("Disamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            End With
            ' The panel is shown and the main and save frames are disabled, so only the bill grid
            ' takes input until the panel closes.
            FraCol.Visible = True
            Framain.Enabled = False
            FraSave.Enabled = False
            ' LblAdj and LblBal are filled from the rows just loaded, against the line amount
            ' already placed in LblCol.
            Calc_Coltotal()
            ColGrid.Focus()
            ' Three queued Tabs are meant to step the current cell past the three read-only bill
            ' columns to Adj.Amount.
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
        Catch
        End Try
    End Sub

    Public Sub scatter()
        Dim drow As Data.DataRow
        Try
            ' For a new voucher the header is left as it is on screen, so the cash code, branch
            ' and date carry over from the last entry.
            If Editing Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                txtRem.Text = Trim(RnullS(RctData.Remark))
                txtcode.Text = Trim(RnullS(RctData.Accod))
                LblCabank.Text = Trim(RnullS(RctData.Acnm))
                If m_Sysc.BranchAccounting Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt
            End If
            ' A fresh table is built on each call, so columns are never added twice.
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New DataColumn("le_sn", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cod", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rn", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_amt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rem", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cdt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_flg", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_pc", GetType(String)))
            Acdt.Columns.Add(New DataColumn("pr_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_untyp", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rc", GetType(String)))

            For Each drow In SpDt.Rows
                ' Amounts are formatted with TransformN to width 12 and m_IDecpos decimals before
                ' they reach the grid.
                Acdt.Rows.Add(rnull(drow("le_sn")), RnullS(drow("le_cod")), RnullS(drow("ac_nm")), RnullS(drow("le_rn")),
                                          TransformN(rnull(drow("le_amt")), 12, m_IDecpos), RnullS(drow("le_rem")), drow("le_cdt"),
                                          RnullS(drow("le_flg")), RnullS(drow("le_pc")), RnullS(drow("pr_nm")), RnullS(drow("ac_untyp")), RnullS(drow("le_rc")))
            Next
            DgvVehicle.DataSource = Acdt
            KeepNewLine(DgvVehicle)

            DgvVehicle.EnableHeadersVisualStyles = False
            DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With DgvVehicle.Columns
                .Item("le_sn").Width = 30
                .Item("le_sn").HeaderText = "Sn"
                .Item("le_sn").DisplayIndex = 0
                .Item("le_sn").ReadOnly = True
                .Item("le_sn").SortMode = DataGridViewColumnSortMode.NotSortable
                CType(DgvVehicle.Columns("le_cod"), System.Windows.Forms.DataGridViewTextBoxColumn).MaxInputLength = 15
                .Item("le_cod").Width = 100
                .Item("le_cod").HeaderText = "Code"
                .Item("le_cod").DisplayIndex = 1
                .Item("le_cod").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_nm").Width = 200
                .Item("ac_nm").HeaderText = "Description"
                .Item("ac_nm").ReadOnly = True
                .Item("ac_nm").DisplayIndex = 2
                .Item("ac_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_rn").Width = 80
                .Item("le_rn").HeaderText = "Ref.No."
                .Item("le_rn").DisplayIndex = 3
                .Item("le_rn").SortMode = DataGridViewColumnSortMode.NotSortable
                CType(DgvVehicle.Columns("le_rn"), System.Windows.Forms.DataGridViewTextBoxColumn).MaxInputLength = 20
                .Item("le_amt").Width = 100
                .Item("le_amt").HeaderText = "Dr.Amount"
                .Item("le_amt").DisplayIndex = 4
                .Item("le_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_amt").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_rem").Width = 175
                .Item("le_rem").HeaderText = "Remark"
                .Item("le_rem").DisplayIndex = 5
                .Item("le_rem").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_cdt").Width = 70
                .Item("le_cdt").HeaderText = "Cl.Date"
                .Item("le_cdt").DisplayIndex = 6
                .Item("le_cdt").Visible = False
                .Item("le_flg").Width = 10
                .Item("le_flg").HeaderText = "Flg"
                .Item("le_flg").DisplayIndex = 7
                .Item("le_flg").Visible = False
                .Item("le_pc").Width = 40
                .Item("le_pc").HeaderText = "PC"
                .Item("le_pc").DisplayIndex = 8
                CType(DgvVehicle.Columns("le_pc"), System.Windows.Forms.DataGridViewTextBoxColumn).MaxInputLength = 3
                ' Without profit centres, the PC and profit-centre name columns are hidden, the
                ' description is widened, and the last editable column is Remark. With them, PC is
                ' last and the total labels are moved.
                If Not m_Sysc.Profitcentre Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 5
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    LastCol = 8
                End If
                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("pr_nm").Width = 125
                .Item("pr_nm").HeaderText = "Profit Centre"
                .Item("pr_nm").DisplayIndex = 9
                .Item("pr_nm").ReadOnly = True
                If Not m_Sysc.Profitcentre Then .Item("pr_nm").Visible = False
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_untyp").Width = 40
                .Item("ac_untyp").HeaderText = "Untyp"
                .Item("ac_untyp").DisplayIndex = 10
                .Item("ac_untyp").Visible = False
                .Item("le_rc").DisplayIndex = 11
                .Item("le_rc").Visible = False
            End With
            ' Sets the serial numbers and the total for the loaded lines.
            Call Calc_Total()
            DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub Calc_Coltotal()
        Dim col As DataGridViewRow
        Dim RowNo As Integer = 0
        Dim Vamt As Double
        Dim tval As Double = 0
        Try
            For Each col In ColGrid.Rows
                RowNo = RowNo + 1
                ' Only Adjamt is added up; discounts do not reduce the balance.
                If rnull(col.Cells.Item("adjamt").Value) <> 0 Then
                    Vamt = rnull(col.Cells.Item("adjamt").Value)
                    tval = tval + Vamt
                End If
            Next
            LblAdj.Text = TransformN(tval, 13, m_IDecpos)
            ' The balance is the line amount less the adjusted total. For example, LblCol 1000
            ' with adjustments of 300 and 200 gives LblAdj 500 and LblBal 500.
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos)
        Catch
        End Try
    End Sub

    Private Sub Calc_Total()
        Dim col As DataGridViewRow
        Dim RowNo As Integer = 0
        Dim Vamt As Double
        Dim tval As Double = 0

        Try
            For Each col In DgvVehicle.Rows
                RowNo = RowNo + 1
                ' Lines with a blank code are left out of the total, but every committed row is
                ' still numbered. Rows A 100, blank, B 50 give a total of 150 and serials 1, 2, 3.
                If Len(Trim(RnullS(col.Cells.Item("le_cod").Value))) <> 0 Then
                    Vamt = rnull(col.Cells.Item("le_amt").Value)
                    tval = tval + Vamt
                End If
                If Not col.IsNewRow Then col.Cells.Item("le_sn").Value = RowNo
            Next
            LblTotal.Text = TransformN(tval, 12, m_IDecpos)
            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub

    Sub ClearAll()
        Try
            TxtNar.Text = ""
            txtRem.Text = ""
            ' Only the narration, remark, number and grid are reset; the cash code, branch and
            ' date stay for the next voucher.
            TxtVou.Text = RctDataFn.Get_Vou(DbService1)
            SpDt.Clear()
            ' SpDt replaces Acdt as the grid's source until the next scatter rebuilds Acdt.
            DgvVehicle.DataSource = SpDt
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the voucher on screen: its save is sent with editdata 2, which removes the voucher.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Only a voucher loaded from the store can be deleted, and only after a Yes answer.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        ' A delete sends no detail XML.
        RctDataFn.AddPayVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub RctVou_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The Save button follows m_PvRight.
            CmdSave.Enabled = m_PvRight
            LblBc.Text = ""
            txtcode.Text = m_Sysc.CashCode
            txtBc.Text = m_Sysc.DefaultBranch
            LblCabank.Text = ""
            If m_Sysc.BranchAccounting Then
                LblBc.Visible = True
                txtBc.Visible = True
                lblbr.Visible = True
            End If
            Dtpdt.Value = Date.Today
            ' The bill grid's columns are created here, once for the life of the form.
            Call ClearColgrid()
        Catch
        End Try
    End Sub

    Private Sub TxtVou_GotFocus(eventSender As System.Object, eventArgs As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ' Every entry into the number field wipes the screen and loads the next free number.
            Call ClearAll()
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = 1
            LastVou = Val(TxtVou.Text)
            ' A number placed in M_Gvouno is used once and then reset. The queued Tab leaves the
            ' field, so validation loads that voucher straight away.
            If M_Gvouno > 0 Then
                LastVou = M_Gvouno
                M_Gvouno = 0
                TxtVou.Text = LastVou
                SendKeys.Send("{TAB}")
            End If
        Catch
        End Try
    End Sub

    Private Sub TxtVou_Validating(eventSender As System.Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            ' Moving to the Exit button skips every check, so the form can be closed from a blank
            ' or bad number.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                eventArgs.Cancel = True
                Exit Sub
            End If

            ' Numbers above LastVou are refused. With LastVou 57, typing 60 keeps focus, while 57
            ' itself opens a new voucher.
            If Val(TxtVou.Text) > LastVou Then
                eventArgs.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = "1"
            ' Whether the number exists decides both Editing and whether scatter fills the header.
            RctDataFn.GetPayVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If Not RctData.VouExists Then
                Editing = False
            Else
                Editing = True
            End If
            Call scatter()
        Catch
            eventArgs.Cancel = True
        End Try
    End Sub

    Private Sub Dtpdt_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' Dates outside the accounting year's start and end dates keep focus on the picker.
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then eventArgs.Cancel = True
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        ' Every error in this handler is skipped, so a failed step goes on to the cursor moves
        ' below.
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        ' An amount is re-formatted on leaving the cell. On an SC line, with bill payments on, the
        ' bill panel opens and the cursor moves below are skipped.
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
            DgvVehicle.Item(4, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(4, e.RowIndex).Value), 12, m_IDecpos)
            If m_Sysc.BPayment Then
                If Trim(RnullS(DgvVehicle.Item(10, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                    ' The line number passed is the row index plus one, the same numbering
                    ' Calc_Total gives le_sn.
                    Call Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text))
                    Exit Sub
                End If
            End If
        End If
        ' Enter at the end of an edit moves the grid down a row. Tab then Up brings the cursor
        ' back to the next column of the same row, Home starts a new line after the last column,
        ' and after the code column Up then Right goes to its description.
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

    Private Sub DgvVehicle_CellEnter(eventSender As Object, e As DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Dim ex As Exception
        Try
            ' Read-only cells are skipped with a Tab, except after a Left key press, which sets
            ' TxtVou.Tag to "Y" so moving left is not undone.
            If DgvVehicle.CurrentCell.ReadOnly Then
                If TxtVou.Tag <> "Y" Then
                    SendKeys.Send("{Tab}")
                End If
            End If
            TxtVou.Tag = ""
        Catch ex
        End Try
    End Sub
    Private Sub DgvVehicle_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DgvVehicle.CellLeave
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellValidating(eventSender As Object, e As DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""
            If e.ColumnIndex = 4 Then
                ' A nonzero amount is refused on a line with no account code.
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 8 Then
                ' A blank profit centre is allowed.
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Not Profitdata.PrExists Then
                    ' An unknown profit centre opens the search, seeded with the typed text
                    ' through LblError. The choice is written into the cell and Enter is sent to
                    ' commit it, and cancelling makes this check run again on the new value.
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
                ErrMsg.Clear()
                DgvVehicle.Item(9, e.RowIndex).Value = Profitdata.Prnm
            ElseIf e.ColumnIndex = 1 Then
                ' Typing a dot as the code ends line entry and moves to the narration.
                If Trim(e.FormattedValue) = "." Then
                    TxtNar.Focus()
                    Exit Sub
                End If
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ' A line cannot use the header cash or bank account.
                If Trim(e.FormattedValue) = Trim(txtcode.Text) Then
                    LblError.Text = "Duplicate Code"
                    e.Cancel = True
                    Exit Sub
                End If
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                If Not Acdata.Acexists Then
                    ' An unknown code opens the account search in the same way as the profit
                    ' centre above.
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_ACSrch(LblError, "")
                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
                ErrMsg.Clear()
                DgvVehicle.Item(1, e.RowIndex).Value = e.FormattedValue
                DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm

                ' The account type stored in column 10 is what the bill panel checks for SC.
                DgvVehicle.Item(10, e.RowIndex).Value = Acdata.Acuntyp
            End If
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
            ' Bad input stays in the cell with a message, rather than raising the grid's default
            ' error dialog.
            ErrMsg.SetError(LblError, "Invalid Data Entered")
            LblError.Text = "Invalid Data Entered"
            e.Cancel = True
        Catch
        End Try

    End Sub
    Private Sub DgvVehicle_RowValidating(eventSender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        ' Totals are not recalculated while adjustments are being written back.
        If ColGrid.Tag = "Y" Then Exit Sub
        Call Calc_Total()
    End Sub

    Private Sub DgvVehicle_KeyDown(eventSender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then Exit Sub
            End If
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.Left Then TxtVou.Tag = "Y"
            If e.KeyCode = Keys.F12 Then
                ' F12 on an SC amount opens the bill panel without editing the cell.
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If m_Sysc.BPayment Then
                        If Trim(RnullS(DgvVehicle.Item(10, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                            Call Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text))
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' These F3 searches run when the cell is not being edited; keys pressed inside an open
            ' editor go to CellKeyDown.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 8 Then
                    LblError.Text = RnullS(DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 8 Then
                    ' Up is sent only when a row lies below, undoing the grid's own move down on
                    ' Enter.
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    SendKeys.Send("{RIGHT}")
                Else
                    If DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol Then
                        SendKeys.Send("{TAB}")
                        If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    ElseIf DgvVehicle.CurrentCell.ColumnIndex = LastCol Then
                        SendKeys.Send("{HOME}")
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Escape Then Exit Sub
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    ' The editor text seeds the search through LblError, and the result goes to
                    ' both the grid cell and the editor so the edit being committed keeps it.
                    LblError.Text = sender.text
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "R" Then
                    LblError.Text = sender.text
                    m_SrchNARM(LblError)
                    DgvVehicle.Item(5, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    LblError.Text = ""
                    SendKeys.Send("{Tab}")
                End If
                sSrchFlg = ""
            End If
        Catch
        End Try
    End Sub

    Private Sub CellKeyPress(sender As Object, e As KeyPressEventArgs)
    End Sub

    Private Sub DgvVehicle_EditingControlShowing(sender As Object, e As Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            ' The grid reuses its editing TextBox from cell to cell, so each handler is removed
            ' before it is added to keep exactly one subscription.
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "A"
                    RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                End If
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 0 Then
                If TypeOf e.Control Is TextBox Then
                    RemoveHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                    AddHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                End If
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 8 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "P"
                    RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                End If
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 5 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "R"
                    RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub SkipSlno(sender As Object, e As EventArgs)

    End Sub


    Private Sub DgvVehicle_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
        If ColGrid.Tag = "Y" Then Exit Sub
        Try

        Catch ex As Exception

        End Try

    End Sub


    Private Sub ColGrid_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ColGrid.CellEndEdit
        ' The adjusted total and balance follow every bill edit.
        Call Calc_Coltotal()
    End Sub

    Private Sub ColGrid_CellValidating(ByVal eventSender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            LblError.Text = ""
            If e.ColumnIndex = 3 Then
                ' Adjusted plus discount may not exceed the bill amount. With Billamt 1000 and
                ' Disamt 50, an Adjamt of 980 makes 1030 and is refused.
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(4, e.RowIndex).Value) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 4 Then
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(3, e.RowIndex).Value) Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If
        Catch
        End Try
    End Sub
    Private Sub ColGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ColGrid.KeyDown
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ' F12 on Adj.Amount settles the whole bill amount.
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value
                    Call Calc_Coltotal()
                End If
                Exit Sub
            End If
            If e.KeyCode = Keys.Escape Then
                ' Esc is set before anything else, so the LostFocus caused by moving focus to the
                ' main grid stores the adjustments.
                Esc = True
                If CheckColtotal() Then
                    Framain.Enabled = True
                    FraSave.Enabled = True
                    FraCol.Visible = False
                    ' Focus returns to the Remark cell of the line whose bills were being
                    ' adjusted.
                    DgvVehicle.CurrentCell = DgvVehicle.Rows(Billrow).Cells(5)
                    DgvVehicle.Focus()
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try
    End Sub
    Private Function CheckColtotal() As Boolean
        Try
            ' A negative balance means more was adjusted than the line pays, so the panel stays
            ' open. An exception here returns False.
            If Val(LblBal.Text) < 0 Then
                MessageBox.Show("Adjusted Amount is more than the Receipt amount")
                Esc = False
                CheckColtotal = False
                Exit Function
            End If
            CheckColtotal = True
        Catch
        End Try
    End Function
    Private Sub ColGrid_LostFocus(sender As Object, e As EventArgs) Handles ColGrid.LostFocus
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            ' Adjustments are stored when Escape was pressed or focus has moved to another
            ' control; otherwise the panel stays open.
            If Esc Or Me.ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then
                    ' Uses the line number and code parked on Lblslno by Get_Bills.
                    Call Fill_BillBack(CInt(Val(Lblslno.Text)), Trim(CStr(Lblslno.Tag)))
                    FraCol.Visible = False
                    Framain.Enabled = True
                    FraSave.Enabled = True
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub ColGrid_RowValidating(eventSender As Object, e As DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        If ColGrid.Tag = "Y" Then Exit Sub
        ' Adjusted and balance totals are refreshed as each bill row is left, except during a
        ' write-back.
        Call Calc_Coltotal()
    End Sub

    Private Sub DgvVehicle_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' Each row entered shows its position as its serial number.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub

    Private Sub Framain_Enter(sender As Object, e As EventArgs) Handles Framain.Enter

    End Sub

    Private Sub DgvVehicle_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellContentClick
    End Sub

End Class
