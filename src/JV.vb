' Runs the journal voucher entry form. Leaving the voucher number box calls GetJv, which fills
' RctData and SpDt, and scatter then builds Acdt from SpDt and binds it to the ledger grid
' DgvVehicle. CmdSave serialises the filled grid lines to XML and passes them to AddJv, but only
' when the debit and credit totals agree. A credit on a line whose column 11 holds "SD", or a
' debit on one holding "SC", opens a second grid, ColGrid, inside FraCol. That grid is filled by
' Get_Bills and written back by Fill_BillBack when it loses focus. While Fill_BillBack reads its
' rows, ColGrid.Tag = "Y" makes the grid handlers skip their work, and movement between cells
' relies on SendKeys throughout.
Imports System.IO
Public Class JV
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Index of the last editable ledger column. scatter sets it to 6 without profit centres and 9
    ''' with them, and the Enter and CellEndEdit handlers send Home when editing reaches it.
    ''' </summary>
    Dim LastCol As Integer
    ''' <summary>
    ''' Index of the ledger row whose bills are open in ColGrid; pressing Escape in ColGrid puts the
    ''' current cell back on column 5 of this row.
    ''' </summary>
    Dim Billrow As Integer
    Dim Crow As Integer
    Dim Ccol As Integer
    ''' <summary>
    ''' Set by Escape in ColGrid so that ColGrid_LostFocus writes the bills back even though ColGrid
    ''' is still the active control; CheckColtotal clears it when the balance is negative.
    ''' </summary>
    Dim Esc As Boolean
    ''' <summary>
    ''' Set by EditingControlShowing to "A", "P" or "R" for columns 1, 9 and 6. CellKeyDown uses it
    ''' to choose which search F3 opens, and clears it after each F3.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when GetJv found the typed voucher; scatter only copies the header fields (branch,
    ''' narration, date) in that case.
    ''' </summary>
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    Dim RctData As New ClassJV
    Dim RctDataFn As New ClassJVFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Rows filled by GetJv, which scatter copies into Acdt; ClearAll binds this table to the grid
    ''' directly after clearing it.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim ColDt As New DataTable
    ''' <summary>
    ''' Buffer reused twice within Get_Bills: first for the stored adjustments of the line, then for
    ''' the open bills or payments of the account.
    ''' </summary>
    Dim Pbilldt As New DataTable
    ''' <summary>
    ''' Data source of ColGrid. Its columns are defined once by ClearColgrid at load, and Get_Bills
    ''' only clears its rows.
    ''' </summary>
    Dim RtcColDt As New DataTable
    ''' <summary>
    ''' Data source of the ledger grid, rebuilt as a new table in every scatter call.
    ''' </summary>
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number TxtVou_Validating accepts, taken from Get_Vou each time TxtVou gets
    ''' focus.
    ''' </summary>
    Dim LastVou As Double
    Dim M_VehRDt As New DataTable
    Private m_EditingRow As Integer
    Private m_EditCol As Integer
    Public Shared i As Integer
    ''' <summary>
    ''' Turning AutoValidate off first stops a cancelling Validating handler, such as an empty
    ''' voucher or branch box, from holding focus while the form is disposed.
    ''' </summary>
    Private Sub RctVou_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Enter behaves as Tab except on buttons and grids; the grids move between cells themselves in
    ''' their own KeyDown and CellEndEdit handlers.
    ''' </summary>
    Private Sub RctVou_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Or TypeOf (Me.ActiveControl) Is DataGrid Then
                    Exit Sub
                Else : SendKeys.Send("{tab}")
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' F3 in the branch box opens the branch search and lets it fill txtBc.
    ''' </summary>
    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then
                m_SrchBranch(txtBc)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The branch code must be non-blank and found by GetBrmas, otherwise focus stays in txtBc.
    ''' When it is found, the branch name is shown in lblBc.
    ''' </summary>
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            If Len(Trim(txtBc.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Brdata.BrExists = False Then
                e.Cancel = True
                Exit Sub
            End If
            lblBc.Text = Brdata.Brnm
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Builds the voucher from the screen and sends it to AddJv. The grid is serialised before the
    ''' tally check, and both the check and the blank-branch check run before anything is written.
    ''' </summary>
    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            Dim OPStrGrdData As New StringWriter
            Dim stBSgrid As New StringWriter
            ' The grid is bound to a DataTable here, written without its blank line. WriteXml
            ' needs a table name, and each line is written as a "Table" element into Det.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(OPStrGrdData)
            ' This compares the debit and credit totals of the grid at save time.
            Calc_Total()
            ' Both totals are read back from the label texts with Val, so they are compared as
            ' displayed, not as raw sums.
            If Val(LblTotal.Text) <> Val(LblCramt.Text) Then
                MessageBox.Show("Debit/Credit Not tallied ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If
            ' editdata 1 updates the voucher found by the last lookup and 0 adds a new one;
            ' cmdDelete uses 2.
            If RctData.VouExists = True Then
                RctData.editdata = 1
            Else : RctData.editdata = 0
            End If
            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            ' The number comes from the box, so a new voucher is saved under whatever number
            ' TxtVou shows, normally the one Get_Vou supplied.
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = OPStrGrdData.ToString()
            RctDataFn.AddJv(RctData, RctData.Det, DbService1)
            ' ClearAll loads the next voucher number. Focusing TxtVou then raises TxtVou_GotFocus,
            ' which clears the form again and resets LastVou from that number.
            ClearAll()
            TxtVou.Focus()
        Catch
            ' On any failure the message is shown and the form is left as it was, so the user can
            ' correct it and save again.
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the ColGrid adjustments for ledger line slno of account Code back through RctDataFn.
    ''' dbtcr is "2" when the current ledger row has a debit amount and "1" otherwise. Example:
    ''' LblCol 1000 and adjustments of 700 leave LblBal at 300, so after the bill rows one "OAC" row
    ''' of 300 dated Dtpdt is added.
    ''' </summary>
    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)
        Dim dbtcr As String
        If rnull(DgvVehicle.CurrentRow.Cells("le_Dramt").Value) <> 0 Then
            dbtcr = "2"
        Else
            dbtcr = "1"
        End If
        Try
            ' Raising the flag first makes the RowValidating, CellValidating and KeyDown handlers
            ' on both grids return early while the rows are read.
            ColGrid.Tag = "Y"
            ' Earlier rows for this voucher and line are deleted first, so reopening the same
            ' line's bills replaces the stored rows instead of adding to them.
            RctDataFn.DelHashcol("05", Val(TxtVou.Text), slno, DbService1)
            For Each row As DataGridViewRow In ColGrid.Rows
                ' A bill is stored only when its adjustment plus discount is nonzero; untouched
                ' bills are left out.
                If rnull(row.Cells("adjamt").Value) + rnull(row.Cells("disamt").Value) <> 0 Then
                    ' Each insert has its own Try, so a failing bill shows its message and the
                    ' loop goes on to the next one.
                    Try
                        RctDataFn.AddHashcol("05", Val(TxtVou.Text), ComputerName(), slno, RnullS(row.Cells("billno").Value), (row.Cells("billdt").Value), rnull(row.Cells("adjamt").Value), rnull(row.Cells("disamt").Value), _
                        0.0, 0.0, Code, dbtcr, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ' The flag is cleared before the remainder row is added, so the grids work normally
            ' again even if only that insert fails.
            ColGrid.Tag = ""
            ' A remainder of 0.001 or less is treated as fully adjusted and no "OAC" row is
            ' written.
            If Val(LblBal.Text) > 0.001 Then
                RctDataFn.AddHashcol("05", Val(TxtVou.Text), ComputerName(), slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0.0, _
                     0.0, 0.0, Code, dbtcr, DbService1)
            End If
        Catch
            ' The error path clears the flag too, otherwise both grids would keep skipping their
            ' handlers.
            ColGrid.Tag = ""
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Defines the six ColGrid columns. It runs from the form's Load; a second call would raise
    ''' DuplicateNameException on the first Add, which the empty Catch hides.
    ''' </summary>
    Private Sub ClearColgrid()
        Try
            RtcColDt.Clear()
            RtcColDt.Columns.Add(New DataColumn("Billno", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billdt", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("Adjamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("disamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("cotc", GetType(String)))
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Fills ColGrid for ledger line Slno. First it adds the line's stored adjustments, apart from
    ''' the "OAC" remainder, with Billamt set equal to the stored amount. Then it reads open items,
    ''' from GetPbillshow when Tc is "1" and GetPpayshow otherwise. An item with the same bill
    ''' number and dd/MM/yyyy date adds its open amount to that row's Billamt; any other item
    ''' becomes a new row with Adjamt 0. Example: stored 400 on B1 plus 600 still open gives Billamt
    ''' 1000 and Adjamt 400.
    ''' </summary>
    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String, ByVal Tc As String)
        Dim billamt As Double
        Dim currbdt As New DataTable
        Dim Pbillrow As DataRow
        Dim Pbillrow1 As DataGridViewRow
        Try
            Esc = False
            ColGrid.Tag = ""
            ' Lblslno keeps the line number and, in its Tag, the account code. ColGrid_LostFocus
            ' reads both when it calls Fill_BillBack.
            Lblslno.Text = Slno
            Lblslno.Tag = Code
            RtcColDt.Clear()
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "05", Pbilldt, DbService1)
            For Each Pbillrow In Pbilldt.Rows
                If Trim(RnullS(Pbillrow.Item("hc_bno"))) <> "OAC" Then
                    ' Billamt starts at the amount already adjusted, so an earlier adjustment of
                    ' this voucher counts again as room to adjust.
                    RtcColDt.Rows.Add(RnullS(Pbillrow.Item("hc_bno")), Format(Pbillrow.Item("hc_bdt"), "dd/MM/yyyy"), rnull(Pbillrow.Item("hc_amt")), rnull(Pbillrow.Item("hc_amt")), rnull(Pbillrow.Item("hc_dis")), Tc)
                End If
            Next
            ' The grid is bound before the second loop because that loop searches ColGrid.Rows,
            ' not the table.
            ColGrid.DataSource = RtcColDt
            If Tc = "1" Then
                RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "05", Pbilldt, DbService1)
            Else
                RctDataFn.GetPpayshow(Val(TxtVou.Text), Code, Bc, "05", Pbilldt, DbService1)
            End If
            For Each Pbillrow In Pbilldt.Rows
                ' Items of 0.001 or less are skipped; the inner test repeats the same bound.
                If rnull(Pbillrow.Item("AMOUNT")) > 0.001 Then
                    billamt = rnull(Pbillrow.Item("AMOUNT"))
                    If billamt > 0.001 Then
                        For Each Pbillrow1 In ColGrid.Rows
                            ' A match needs both the trimmed bill number and the date formatted as
                            ' dd/MM/yyyy, the format the stored rows were given above.
                            If Trim(RnullS(Pbillrow1.Cells("Billno").Value)) = Trim(RnullS(Pbillrow.Item("billno"))) And Trim(RnullS(Pbillrow1.Cells("Billdt").Value)) = Format(Pbillrow.Item("bdate"), "dd/MM/yyyy") Then
                                Pbillrow1.Cells("Billamt").Value = rnull(Pbillrow1.Cells("Billamt").Value) + billamt
                                GoTo nextpbill
                            End If
                        Next
                        ' A new item gets four values, so disamt and cotc are left empty and
                        ' Adjamt starts at 0.
                        RtcColDt.Rows.Add(RnullS(Pbillrow.Item("billno")), Format(Pbillrow.Item("bdate"), "dd/MM/yyyy"), billamt, 0)
nextpbill:
                    End If
                End If
            Next
            ColGrid.DataSource = RtcColDt
            ColGrid.EnableHeadersVisualStyles = False
            ColGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
            ColGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With ColGrid.Columns()
                With .Item("Billno")
                    .Width = 100
                    .HeaderText = "Bill No."
                    .DisplayIndex = 0
                    .ReadOnly = True
                End With
                With .Item("Billdt")
                    .Width = 100
                    .HeaderText = "Date"
                    .DisplayIndex = 1
                    .ReadOnly = True
                End With
                With .Item("Billamt")
                    .Width = 110
                    .HeaderText = "Amount"
                    .DisplayIndex = 2
                    .ReadOnly = True
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                End With
                With .Item("Adjamt")
                    .Width = 110
                    .HeaderText = "Adj.Amount"
                    .DisplayIndex = 3
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                End With
                With .Item("disamt")
                    .Width = 110
                    .HeaderText = "Discount"
                    .DisplayIndex = 4
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                    .DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                End With
                With .Item("cotc")
                    .Visible = False
                    .DisplayIndex = 5
                End With
            ' Showing the panel and disabling the main and save frames leaves ColGrid as the only
            ' usable area until Escape or a focus change closes it.
            FraCol.Visible = True
            Framain.Enabled = False
            FraSave.Enabled = False
            End With
            Calc_Coltotal()
            ColGrid.Focus()
            ' Three Tabs step the current cell three columns to the right, which from the first
            ' cell reaches Adj.Amount.
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Copies the header fields when a voucher was found, then always rebuilds Acdt from SpDt,
    ''' which is empty for a new voucher. Amounts are stored as formatted strings in string columns,
    ''' so Calc_Total and the edit handlers read them back through rnull.
    ''' </summary>
    Sub scatter() ' To display and make ready for Edition
        Try
            Dim Xrow As DataRow
            If Editing = True Then
                txtBc.Text = RctData.Brcod
                lblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                If Module1.m_Sysc.BranchAccounting Then
                    lblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt
            End If
            ' A new table each time avoids adding the same columns twice when another voucher is
            ' loaded.
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New DataColumn("le_sn", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cod", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rn", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_dramt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cramt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rem", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_cdt", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_flg", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_pc", GetType(String)))
            Acdt.Columns.Add(New DataColumn("pr_nm", GetType(String)))
            Acdt.Columns.Add(New DataColumn("ac_untyp", GetType(String)))
            Acdt.Columns.Add(New DataColumn("le_rc", GetType(String)))
            For Each Xrow In SpDt.Rows
                Acdt.Rows.Add(rnull(Xrow.Item("le_sn")), RnullS(Xrow.Item("le_cod")), RnullS(Xrow.Item("ac_nm")), RnullS(Xrow.Item("le_rn")) _
                    , TransformN(rnull(Xrow.Item("le_dramt")), 12, m_IDecpos, False, ""), TransformN(rnull(Xrow.Item("le_cramt")), 12, m_IDecpos, False, ""), RnullS(Xrow.Item("le_rem")) _
                    , Xrow.Item("le_cdt"), RnullS(Xrow.Item("le_flg")), RnullS(Xrow.Item("le_pc")), RnullS(Xrow.Item("pr_nm")), RnullS(Xrow.Item("ac_untyp")), RnullS(Xrow.Item("le_rc")))
            Next
            DgvVehicle.DataSource = Acdt
            KeepNewLine(DgvVehicle)
            DgvVehicle.EnableHeadersVisualStyles = False
            DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With DgvVehicle.Columns()
                With .Item("le_sn")
                    .Width = 30
                    .HeaderText = "Sn"
                    .DisplayIndex = 0
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                ' The code box accepts at most 15 characters, Ref.No. 20 and PC 3.
                CType(Me.DgvVehicle.Columns("le_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
                With .Item("le_cod")
                    .Width = 100
                    .HeaderText = "Code"
                    .DisplayIndex = 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable

                End With
                With .Item("ac_nm")
                    .Width = 200
                    .HeaderText = "Description"
                    .ReadOnly = True
                    .DisplayIndex = 2
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With .Item("le_rn")
                    .Width = 80
                    .HeaderText = "Ref.No."
                    .DisplayIndex = 3
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                CType(Me.DgvVehicle.Columns("le_rn"), DataGridViewTextBoxColumn).MaxInputLength = 20
                With .Item("le_dramt")
                    .Width = 100
                    .HeaderText = "Dr.Amount"
                    .DisplayIndex = 4
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With .Item("le_cramt")
                    .Width = 100
                    .HeaderText = "Cr.Amount"
                    .DisplayIndex = 5
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With .Item("le_rem")
                    .Width = 175
                    .HeaderText = "Remark"
                    .DisplayIndex = 6
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With .Item("le_cdt")
                    .Width = 70
                    .HeaderText = "Cl.Date"
                    .DisplayIndex = 7
                    .Visible = False
                End With
                With .Item("le_flg")
                    .Width = 10
                    .HeaderText = "Flg"

                    .DisplayIndex = 8
                    .Visible = False
                End With
                With .Item("le_pc")
                    .Width = 40
                    .HeaderText = "PC"
                    .DisplayIndex = 9
                End With
                CType(Me.DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3

                ' Without profit centres, Remark (column 6) is the last editable column and the
                ' description column widens to fill the space; with them, the PC column (9) is
                ' last and the total labels move left.
                If Not Module1.m_Sysc.Profitcentre Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 6
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    LastCol = 9
                End If

                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable
                With .Item("pr_nm")
                    .Width = 125
                    .HeaderText = "Profit Centre"
                    .DisplayIndex = 10
                    .ReadOnly = True
                End With
                If Not Module1.m_Sysc.Profitcentre Then
                    .Item("pr_nm").Visible = False
                End If
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                With .Item("ac_untyp")
                    .Width = 40
                    .HeaderText = "Untyp"
                    .DisplayIndex = 11
                    .Visible = False
                End With
                With .Item("le_rc")
                    .DisplayIndex = 12
                    .Visible = False
                End With
            End With
            ' Fills the totals and serial numbers for the loaded lines.
            Calc_Total()
            DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Adds up Adjamt over all ColGrid rows into LblAdj, leaving discounts out, and sets LblBal to
    ''' LblCol minus LblAdj. Example: LblCol 1000 with adjustments of 300 and 450 gives LblAdj 750
    ''' and LblBal 250; adjustments of 1100 would give -100, which CheckColtotal refuses.
    ''' </summary>
    Private Sub Calc_Coltotal()
        Try
            Dim Tadjamt, adjamt As Double
            Dim i As Integer = 0
            Tadjamt = 0.0
            For Each row As DataGridViewRow In ColGrid.Rows
                i = i + 1
                If rnull(row.Cells("adjamt").Value) <> 0 Then
                    adjamt = rnull(row.Cells("adjamt").Value)
                    Tadjamt = Tadjamt + adjamt
                End If
            Next
            LblAdj.Text = TransformN(Tadjamt, 13, m_IDecpos, False, "")
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos, False, "")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds debits and credits only for rows with a non-blank code. Every row except the new row is
    ''' renumbered by its position. Example: A Dr 500, a blank row, then B Cr 500 gives totals of
    ''' 500 and 500 and serials 1, 2 and 3.
    ''' </summary>
    Private Sub Calc_Total()
        Try
            Dim Drtotl, Dramt, Cramt As Double
            Cramt = 0.0
            Dim i As Integer = 0
            For Each row As DataGridViewRow In DgvVehicle.Rows
                i = i + 1
                If Len(Trim(RnullS(row.Cells("le_cod").Value))) <> 0 Then
                    Dramt = rnull(row.Cells("le_DRamt").Value)
                    Drtotl = Drtotl + Dramt

                    Cramt = Cramt + rnull(row.Cells("le_CRamt").Value)
                End If
                If Not row.IsNewRow Then row.Cells("le_sn").Value = i
            Next
            LblTotal.Text = TransformN(Drtotl, 12, m_IDecpos, False, "")
            LblCramt.Text = TransformN(Cramt, 12, m_IDecpos, False, "")

            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Empties narration, totals and grid, and loads the next voucher number from Get_Vou. Branch
    ''' and date are kept.
    ''' </summary>
    Public Sub ClearAll()
        Try
            TxtNar.Text = ""
            LblTotal.Text = ""
            LblCramt.Text = ""
            TxtVou.Text = RctDataFn.Get_Vou(DbService1)
            SpDt.Clear()
            DgvVehicle.DataSource = SpDt
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the voucher on screen: its save is sent with editdata 2, which removes the voucher.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Only a voucher found by the last lookup can be deleted.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddJv(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Save is enabled only when m_JvRight allows it, the branch starts at the default, and
    ''' ColGrid's columns are prepared once here.
    ''' </summary>
    Private Sub RctVou_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            CmdSave.Enabled = m_JvRight
            lblBc.Text = ""
            txtBc.Text = Module1.m_Sysc.DefaultBranch
            If Module1.m_Sysc.BranchAccounting Then
                lblBc.Visible = True
                txtBc.Visible = True
                lblbr.Visible = True
            End If
            Dtpdt.Value = Date.Today
            ClearColgrid()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Each time the box gets focus the form is cleared and LastVou is set to the next number, so
    ''' any lower voucher or the next new one can be typed. Example: Get_Vou gives 57, and typing 58
    ''' is then refused. A pending M_Gvouno is consumed once, and a Tab opens it straight away.
    ''' </summary>
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ClearAll()
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = 1
            End If
            LastVou = Val(TxtVou.Text)

            If M_Gvouno > 0 Then
                LastVou = M_Gvouno
                M_Gvouno = 0
                TxtVou.Text = LastVou
                SendKeys.Send("{TAB}")
            End If
        Catch
        End Try
    End Sub
    Private Sub TxtVou_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            ' Validation is skipped when the exit button has focus, so the form can be closed with
            ' a blank or out-of-range number.
            If Me.ActiveControl.Name = "cmdExit" Then
                Exit Sub
            End If

            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If

            ' Numbers above LastVou are refused and focus stays in the box.
            If Val(TxtVou.Text) > LastVou Then
                e.Cancel = True
                Exit Sub
            End If
            ' A value that Val reads as 0 is replaced with 1 before the lookup.
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = "1"
            End If
            ' GetJv fills RctData and SpDt; VouExists then decides between editing and a new
            ' voucher, and scatter shows the result.
            RctDataFn.GetJv(Val(TxtVou.Text), RctData, SpDt, DbService1)

            If RctData.VouExists = False Then
                Editing = False
            Else : Editing = True
            End If
            scatter()
        Catch
            e.Cancel = True
        End Try
    End Sub
    ''' <summary>
    ''' The voucher date must lie within AcStartDate and AcEndDate, otherwise focus stays on the
    ''' picker.
    ''' </summary>
    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            If Dtpdt.Value < Module1.m_Sysc.AcStartDate Or Dtpdt.Value > Module1.m_Sysc.AcEndDate Then
                e.Cancel = True
                Exit Sub
            End If
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        ' A line keeps only one side. If the debit is zero it is blanked, otherwise the credit is
        ' blanked, so typing a debit removes an existing credit. Example: Dr 100 with Cr 250
        ' leaves Dr 100 and a blank Cr.
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Or DgvVehicle.CurrentCell.ColumnIndex = 5 Then
            If rnull(DgvVehicle.Item(4, e.RowIndex).Value) = 0 Then
                DgvVehicle.Item(4, e.RowIndex).Value = ""
            Else : DgvVehicle.Item(5, e.RowIndex).Value = ""
            End If
            ' Only the edited cell is reformatted to m_IDecpos decimals.
            DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value), 12, m_IDecpos, False, "")
            ' A credit on an "SD" line opens the bill panel with Tc "1", and a debit on an "SC"
            ' line below does the same with "2". The line number passed is row index plus 1, the
            ' same value le_sn holds.
            If m_Sysc.Boutstanding And rnull(DgvVehicle.Item(5, e.RowIndex).Value) <> 0 Then
                If Trim(RnullS(DgvVehicle(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                    Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, _
                              Trim(RnullS(DgvVehicle(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                    Exit Sub
                End If
            End If
            If m_Sysc.BPayment And rnull(DgvVehicle.Item(4, e.RowIndex).Value) <> 0 Then
                If Trim(RnullS(DgvVehicle(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                    Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, _
                              Trim(RnullS(DgvVehicle(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
                    Exit Sub
                End If
            End If
        End If
        ' Committing a cell with Enter moves the grid down a row. Tab followed by Up returns to
        ' the same row one column on, Home restarts at the last column, and Up then Right moves on
        ' from the code column.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = LastCol Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")
        End If

    End Sub
    ''' <summary>
    ''' Tab moves past read-only cells, unless Left arrow set TxtVou.Tag to "Y" so that moving left
    ''' can stop on them. The flag is cleared on every cell entry.
    ''' </summary>
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            If DgvVehicle.CurrentCell.ReadOnly = True Then
                If TxtVou.Tag <> "Y" Then SendKeys.Send("{Tab}")
            End If
            TxtVou.Tag = ""
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DgvVehicle_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellLeave
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' An amount needs an account code on its row. An unknown profit centre (column 9) or account
    ''' (column 1) opens the search, seeded through LblError, and writes the chosen code back. Enter
    ''' then commits it, and the current value is refused so the cell is checked again. A valid
    ''' account fills the name and column 11, whose "SD" or "SC" value decides whether bills open.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
                If Len(Trim(RnullS(DgvVehicle(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 9 Then
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Profitdata.PrExists = False Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue

                        m_SrchPROFIT(LblError)

                        DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then
                            SendKeys.Send("{Enter}")
                        End If
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    DgvVehicle.Item(10, e.RowIndex).Value = Profitdata.Prnm
                End If
                Exit Sub
            End If
            If e.ColumnIndex = 1 Then
                ' Typing "." in the code column moves focus to the narration box, which ends line
                ' entry.
                If Trim(e.FormattedValue) = "." Then
                    TxtNar.Focus()
                    Exit Sub
                End If
                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                If (Acdata.Acexists = False) Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue

                        m_ACSrch(LblError, "")

                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then
                            SendKeys.Send("{Enter}")
                        End If
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    DgvVehicle.Item(1, e.RowIndex).Value = e.FormattedValue
                    DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm
                    DgvVehicle.Item(11, e.RowIndex).Value = Acdata.Acuntyp
                End If
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Shows "Invalid Data Entered" beside LblError and handles the error here instead of letting
    ''' the grid report it.
    ''' </summary>
    Private Sub DgvVehicle_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
            ErrMsg.SetError(LblError, "Invalid Data Entered")
            LblError.Text = "Invalid Data Entered"
            e.Cancel = True
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Skipped while Fill_BillBack is walking ColGrid.
    ''' </summary>
    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        If ColGrid.Tag = "Y" Then Exit Sub
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Pressing F12 on the credit column of an "SD" line, or the debit column of an "SC" line,
    ''' opens the bill panel without editing the amount. F3 runs the account or profit centre
    ''' search. Enter follows the same moves as CellEndEdit, but Up is sent only when the current
    ''' row is not the last.
    ''' </summary>
    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        If e.KeyCode = Keys.Escape Then
            Exit Sub
        End If
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then
                    Exit Sub
                End If
            End If
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.Left Then
                ' Marks the next CellEnter so that moving left is not pushed past read-only cells
                ' by a Tab.
                TxtVou.Tag = "Y"
            End If
            If e.KeyCode = Keys.F12 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 5 Then
                    If m_Sysc.Boutstanding Then
                        If Trim(RnullS(DgvVehicle(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, _
                                    Trim(RnullS(DgvVehicle(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                            Exit Sub
                        End If
                    End If
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If m_Sysc.BPayment Then
                        If Trim(RnullS(DgvVehicle(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, _
                                      Trim(RnullS(DgvVehicle(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                    LblError.Text = RnullS(DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)

                    DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                    If (DgvVehicle.CurrentRow.Index + 1) < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    SendKeys.Send("{RIGHT}")
                ElseIf DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol Then
                    SendKeys.Send("{TAB}")
                    If (DgvVehicle.CurrentRow.Index + 1) < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                End If

            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the grid's editing TextBox. F3 runs the search chosen by sSrchFlg and writes the
    ''' result into both the grid cell and the TextBox, so committing the edit keeps the chosen
    ''' value.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Exit Sub
        End If
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    m_SrchPROFIT(LblError)

                    DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "R" Then
                    LblError.Text = sender.text
                    m_SrchNARM(LblError)

                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    LblError.Text = ""
                    SendKeys.Send("{Tab}")
                End If
                sSrchFlg = ""
            End If
        Catch
        End Try
    End Sub
    Private Sub CellKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox, so each handler is removed before it is added to avoid
    ''' running twice. Because the handlers stay attached across columns, sSrchFlg is reset first so
    ''' that F3 in any other column does nothing.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing

        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "A"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
                RemoveHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                AddHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 9 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "P"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 6 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "R"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If

        Catch
        End Try
    End Sub
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub DgvVehicle_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
        If ColGrid.Tag = "Y" Then Exit Sub
        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The adjustment totals are refreshed after every edit in the bill grid.
    ''' </summary>
    Private Sub ColGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ColGrid.CellEndEdit
        Calc_Coltotal()
    End Sub
    ''' <summary>
    ''' Adjustment plus discount may not exceed the bill amount. Example: Billamt 1000 and discount
    ''' 50 allow an adjustment of up to 950, so 960 is refused.
    ''' </summary>
    Private Sub ColGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try

            If ColGrid.Tag = "Y" Then Exit Sub
            LblError.Text = ""

            If e.ColumnIndex = 3 Then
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
    ''' <summary>
    ''' F12 in the Adj.Amount column copies the whole bill amount, ignoring any discount. Escape
    ''' closes the panel only when CheckColtotal passes and returns focus to the ledger grid; the
    ''' write-back then happens in ColGrid_LostFocus, which sees Esc set.
    ''' </summary>
    Private Sub ColGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ColGrid.KeyDown
        Dim bcheck As Boolean
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value
                    Calc_Coltotal()
                End If
                Exit Sub
            End If

            If e.KeyCode = Keys.Escape Then
                Esc = True
                bcheck = CheckColtotal()
                If bcheck = True Then 'when esc key is pressed
                    Framain.Enabled = True
                    FraSave.Enabled = True
                    FraCol.Visible = False
                    DgvVehicle.CurrentCell = DgvVehicle.Rows(Billrow).Cells(5)
                    DgvVehicle.Focus()
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' A negative balance means the adjustments exceed LblCol. It is reported, and Esc is cleared
    ''' so the panel stays open.
    ''' </summary>
    Private Function CheckColtotal() As Boolean
        Try
            If Val(LblBal.Text) < 0 Then
                MessageBox.Show("Adjusted Amount is more than the Receipt amount")
                Esc = False
                Return False
            Else
                Return True
            End If
        Catch
        End Try
    End Function
    Private Sub ColGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColGrid.LostFocus
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            ' Commits the bills when Escape was pressed or focus moved to another control.
            ' Fill_BillBack takes the line number and account code kept in Lblslno by Get_Bills.
            If Esc = True Or Me.ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then
                    Fill_BillBack(Val(Lblslno.Text), Trim(Lblslno.Tag))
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
    ''' <summary>
    ''' Skipped while Fill_BillBack is walking the rows.
    ''' </summary>
    Private Sub ColGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        If ColGrid.Tag = "Y" Then Exit Sub
        Calc_Coltotal()
    End Sub
    ''' <summary>
    ''' Every row entered, including the new row, gets its position plus 1 in the serial column.
    ''' </summary>
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellContentClick

    End Sub
End Class
