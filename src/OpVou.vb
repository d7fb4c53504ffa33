' Drives a WinForms voucher-entry screen. The screen loads, edits, saves and deletes a voucher of
' ledger lines, each with an account code, reference, debit or credit amount, remark and an
' optional profit centre, all dated before the accounting start date. Choosing the voucher number
' loads its header and lines through `RctDataFn`, and `scatter` binds the lines to `DgvVehicle`.
' For some account types, a debit or credit amount opens a bill panel (`ColGrid`) where the amount
' is spread over open bills; closing the panel writes those adjustments back through
' `Fill_BillBack`. `ColGrid.Tag`, `Billrow`, `Esc`, `sSrchFlg` and `TxtVou.Tag` are form-wide
' flags that tie the grid, panel and key handlers together.
Imports System.IO

Public Class OpVou
    ''' <summary>
    ''' Every lookup, load, save and bill call on this form goes through this one server object.
    ''' </summary>
    Private DbService1 As New ClassServer
    ''' <summary>
    ''' `LastCol` is the index of the last editable visible column, set in `scatter` to 6 or 9, and
    ''' it drives Enter/Tab navigation. `Billrow` is the main-grid row the bill panel was opened
    ''' from; Escape returns to it.
    ''' </summary>
    Dim LastCol, Billrow, Crow, Ccol As Integer
    ''' <summary>
    ''' Set when Escape is pressed in the bill panel, so that `ColGrid_LostFocus` closes the panel.
    ''' `CheckColtotal` resets it when the balance is negative.
    ''' </summary>
    Dim Esc As Boolean
    ''' <summary>
    ''' Holds "A" (account code, column 1), "P" (profit centre, column 9) or "R" (remark, column 6),
    ''' set when an editing control is shown. `CellKeyDown` reads it on F3 and then clears it.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the number typed in `TxtVou` matched a stored voucher. `scatter` copies header
    ''' fields to the controls only in that case.
    ''' </summary>
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' Header of the voucher on screen. `VouExists` decides whether a save updates (`editdata` 1)
    ''' or adds (`editdata` 0).
    ''' </summary>
    Dim RctData As New ClassOpVou
    Dim RctDataFn As New ClassOpVouFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' `SpDt` receives the stored lines from `GetOpVou`. `scatter` copies its rows into `Acdt`, and
    ''' `ClearAll` empties it and binds it to the grid.
    ''' </summary>
    Dim SpDt As New DataTable, ColDt As New DataTable
    ''' <summary>
    ''' `Pbilldt` is reused in `Get_Bills` for the saved adjustments and then for the outstanding
    ''' bills. `RtcColDt` backs the bill panel; its columns are created once in `ClearColgrid`.
    ''' </summary>
    Dim Pbilldt As New DataTable, RtcColDt As New DataTable
    ''' <summary>
    ''' Table bound to the main grid while a voucher is edited. `scatter` rebuilds it with every
    ''' column typed as text.
    ''' </summary>
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Voucher number offered when `TxtVou` got focus. `TxtVou_Validating` refuses any higher
    ''' number.
    ''' </summary>
    Dim LastVou As Double
    ''' <summary>
    ''' Snapshot of the filled grid lines taken at save time and serialised to XML.
    ''' </summary>
    Dim M_VehRDt As New DataTable
    Dim m_EditingRow As Integer
    Dim m_EditCol As Integer
    Public Shared i As Integer
    ''' <summary>
    ''' Turning off `AutoValidate` lets the form close even while a `Validating` handler would
    ''' cancel, for example with `TxtVou` empty or the date not allowed.
    ''' </summary>
    Private Sub RctVou_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Enter acts as Tab on ordinary controls. Buttons and grids are excluded because they handle
    ''' Enter themselves (see `DgvVehicle_KeyDown`).
    ''' </summary>
    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Or TypeOf Me.ActiveControl Is DataGrid Then Exit Sub
                SendKeys.Send("{tab}")
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' A semicolon typed anywhere on the form is replaced before it reaches the focused
        ' control.
        If e.KeyChar = ";" Then e.KeyChar = "" : Exit Sub
    End Sub
    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            ' F3 in the branch box opens the branch search on that box.
            If e.KeyCode = Keys.F3 Then m_SrchBranch(txtBc)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The branch code must be non-blank and must exist. Setting `Cancel` keeps focus in the box
    ''' until it does, and a valid code shows the branch name in `LblBc`.
    ''' </summary>
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            If Len(Trim(txtBc.Text)) = 0 Then e.Cancel = True : Exit Sub
            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Not Brdata.BrExists Then e.Cancel = True : Exit Sub
            LblBc.Text = Brdata.Brnm
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Saves the voucher. The grid lines travel as an XML string in `RctData.Det`, and the header
    ''' fields are copied from the controls. After the save `ClearAll` fetches the next voucher
    ''' number, and focus returns to `TxtVou`, whose `GotFocus` resets the form again. Any error is
    ''' shown with its description and nothing is cleared.
    ''' </summary>
    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            Dim writerGrid As StringWriter = New StringWriter
            Dim writerdt As StringWriter = New StringWriter
            ' The grid's lines less the blank one. DataTable.WriteXml refuses a table with no
            ' TableName, so the name is set before writing.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(writerGrid)
            If Len(Trim(txtBc.Text)) = 0 Then MessageBox.Show("Branch  Blank ! Cannot Save") : Exit Sub
            ' Refreshes the debit/credit totals and the Sn numbering before the header is filled.
            Calc_Total()
            ' 1 updates the loaded voucher and 0 adds a new one; `cmdDelete_Click` uses 2.
            If RctData.VouExists Then RctData.editdata = 1 Else RctData.editdata = 0
            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            ' `Val` gives 0 for non-numeric text.
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = writerGrid.ToString
            RctDataFn.AddOpVou(RctData, RctData.Det, DbService1)
            ClearAll()
            TxtVou.Focus()
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the bill panel's adjustments for main-grid line `slno` and account `Code`. `Stype` is
    ''' "2" when the current main-grid row carries a debit and "1" otherwise, which matches the `Tc`
    ''' that `Get_Bills` was called with. The current row is still the one the panel was opened
    ''' from, because `Framain` stays disabled while the panel is open.
    ''' </summary>
    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)
        Dim Stype As String
        If rnull(DgvVehicle.CurrentRow.Cells("le_Dramt").Value) <> 0 Then Stype = "2" Else Stype = "1"
        Try
            ' While the tag is "Y", the `ColGrid` handlers and the main grid's `RowValidating`,
            ' `RowsAdded` and `KeyDown` handlers exit at once, so no totals are recalculated in
            ' the middle of the write-back. Both exits below reset it.
            ColGrid.Tag = "Y"
            ' Existing rows for this voucher and line are removed first, so reopening and closing
            ' the panel replaces the adjustments instead of adding a second copy.
            RctDataFn.DelHashcol("Op", Val(TxtVou.Text), slno, DbService1)
            For Each DR As DataGridViewRow In ColGrid.Rows
                ' Only bills with a non-zero adjustment or discount are stored.
                If rnull(DR.Cells("adjamt").Value) + rnull(DR.Cells("disamt").Value) <> 0 Then
                    Try
                        ' Each bill has its own `Try`, so one failing row is reported and the
                        ' remaining rows are still written.
                        RctDataFn.AddHashcol("Op", Val(TxtVou.Text), ComputerName, slno, RnullS(DR.Cells("billno").Value), CDate(DR.Cells("billdt").Value), rnull(DR.Cells("adjamt").Value), rnull(DR.Cells("disamt").Value), 0, 0, Code, Stype, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ColGrid.Tag = ""
            ' The unadjusted remainder is stored as a pseudo-bill "OAC" dated with the voucher
            ' date. For example, a 1000 amount with 750 adjusted gives `LblBal` 250 and one OAC
            ' row of 250. `Get_Bills` leaves OAC rows out when reloading, because the remainder is
            ' recomputed as `LblBal`.
            If Val(LblBal.Text) > 0.001 Then RctDataFn.AddHashcol("Op", Val(TxtVou.Text), ComputerName, slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0, 0, 0, Code, Stype, DbService1)
        Catch
            ColGrid.Tag = ""
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Defines the bill panel's columns; `Load` calls it once. The column order matters, because
    ''' `ColGrid_CellValidating` and `ColGrid_KeyDown` address Billamt, Adjamt and disamt as indexes
    ''' 2, 3 and 4. A second call would fail on duplicate column names and the error would be
    ''' swallowed.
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
    ''' Opens the bill panel for main-grid line `Slno` (row index + 1) of account `Code` in branch
    ''' `Bc`. `Tc` "1" lists bills via `GetPbillshow` and "2" via `GetPpayshow`. Adjustments already
    ''' saved for this line are loaded first, with Billamt and Adjamt both set to the saved amount.
    ''' The outstanding amount of the same bill is then added to Billamt. For example, 300 saved
    ''' plus 200 still outstanding on the same bill shows Billamt 500 and Adjamt 300.
    ''' </summary>
    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String, ByVal Tc As String)
        Dim Hashdt As New DataTable, Bill As Double
        Try
            ' Clearing `Esc` stops `ColGrid_LostFocus` from closing the panel until Escape is
            ' pressed or focus leaves it.
            Esc = False
            ColGrid.Tag = ""
            ' The line number and account code are kept on `Lblslno` so that `Fill_BillBack` gets
            ' them when the panel closes.
            Lblslno.Text = Slno : Lblslno.Tag = Code
            RtcColDt.Clear()
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "Op", Pbilldt, DbService1)
            For Each DR As DataRow In Pbilldt.Rows
                If Trim(RnullS(DR("hc_bno"))) <> "OAC" Then RtcColDt.Rows.Add(RnullS(DR("hc_bno")), Format(DR("hc_bdt"), "dd/MM/yyyy"), rnull(DR("hc_amt")), rnull(DR("hc_amt")), rnull(DR("hc_dis")), Tc)
            Next
            ColGrid.DataSource = RtcColDt
            ' The voucher number is passed to both queries along with the account, branch and the
            ' "Op" tag.
            If Tc = "1" Then RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "Op", Pbilldt, DbService1) Else RctDataFn.GetPpayshow(Val(TxtVou.Text), Code, Bc, "Op", Pbilldt, DbService1)
            For Each DR As DataRow In Pbilldt.Rows
                ' Only bills with more than 0.001 outstanding are offered.
                If rnull(DR.Item("AMOUNT")) > 0.001 Then
                    Bill = rnull(DR.Item("AMOUNT"))
                    If Bill > 0.001 Then
                        For Each DRG As DataGridViewRow In ColGrid.Rows
                            ' A bill matches when its trimmed number and its date text in
                            ' dd/MM/yyyy both equal those of a listed row.
                            If Trim(RnullS(DRG.Cells("Billno").Value)) = Trim(RnullS(DR.Item("billno"))) And Trim(RnullS(DRG.Cells("Billdt").Value)) = Format(DR.Item("bdate"), "dd/MM/yyyy") Then
                                ' `GoTo NextBill` skips adding a second row for a bill already
                                ' listed. The label sits just before `Next`, so the loop goes on
                                ' with the next bill.
                                DRG.Cells("Billamt").Value = rnull(DRG.Cells("Billamt").Value) + Bill : GoTo NextBill
                            End If
                        Next
                        ' Only four values are given, so disamt and cotc stay empty for newly
                        ' listed bills.
                        RtcColDt.Rows.Add(RnullS(DR("billno")), Format(DR("bdate"), "dd/MM/yyyy"), Bill, 0)
                    End If
                End If
NextBill:
            Next
            ColGrid.DataSource = RtcColDt : ColGrid.EnableHeadersVisualStyles = False : ColGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue : ColGrid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With ColGrid.Columns
                .Item("Billno").Width = 100 : .Item("Billno").HeaderText = "Bill No." : .Item("Billno").DisplayIndex = 0 : .Item("Billno").ReadOnly = True
                .Item("Billdt").Width = 100 : .Item("Billdt").HeaderText = "Date" : .Item("Billdt").DisplayIndex = 1 : .Item("Billdt").ReadOnly = True
                ' The numeric format is "N" followed by the decimal count, so `m_IDecpos` 2 gives
                ' "N2".
                .Item("Billamt").Width = 110 : .Item("Billamt").HeaderText = "Amount" : .Item("Billamt").DisplayIndex = 2 : .Item("Billamt").ReadOnly = True : .Item("Billamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight : .Item("Billamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : .Item("Billamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("Adjamt").Width = 110 : .Item("Adjamt").HeaderText = "Adj.Amount" : .Item("Adjamt").DisplayIndex = 3 : .Item("Adjamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight : .Item("Adjamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : .Item("Adjamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("disamt").Width = 110 : .Item("disamt").Visible = False : .Item("disamt").DisplayIndex = 4 : .Item("disamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight : .Item("disamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : .Item("disamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("cotc").Visible = False : .Item("cotc").DisplayIndex = 5
            End With
            ' The main and save frames are disabled while the panel is open, so the user works
            ' only in the panel until it closes.
            FraCol.Visible = True : Framain.Enabled = False : FraSave.Enabled = False
            ' `LblCol` holds the amount being spread; the caller sets it before calling this
            ' method.
            Calc_Coltotal()
            ' The three Tab keystrokes move the current cell past the three read-only columns onto
            ' Adj.Amount.
            ColGrid.Focus() : SendKeys.Send("{Tab}") : SendKeys.Send("{Tab}") : SendKeys.Send("{Tab}")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Shows a loaded voucher. Header fields are copied only when one exists, and the line table is
    ''' rebuilt from `SpDt` each time. Handlers in this form address cells by position: 0 Sn, 1
    ''' code, 2 name, 4 debit, 5 credit, 6 remark, 9 profit centre, 10 its name, 11 unit type.
    ''' Reordering the column `Add` calls below would break them.
    ''' </summary>
    Sub scatter()
        Try
            If Editing Then
                txtBc.Text = RctData.Brcod : LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True
                Dtpdt.Value = RctData.Ledt
            End If
            ' A new table is built each call, so columns from an earlier call cannot clash.
            Acdt = New DataTable : Acdt.Clear()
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
            For Each DRW As DataRow In SpDt.Rows
                ' Amounts are stored as text formatted by `TransformN`. `Calc_Total` and the
                ' handlers convert them back with `rnull`.
                Acdt.Rows.Add(rnull(DRW.Item("le_sn")), RnullS(DRW.Item("le_cod")), RnullS(DRW.Item("ac_nm")), RnullS(DRW.Item("le_rn")), TransformN(rnull(DRW.Item("le_dramt")), 12, m_IDecpos), TransformN(rnull(DRW.Item("le_cramt")), 12, m_IDecpos), RnullS(DRW.Item("le_rem")), DRW.Item("le_cdt"), RnullS(DRW.Item("le_flg")), RnullS(DRW.Item("le_pc")), RnullS(DRW.Item("pr_nm")), RnullS(DRW.Item("ac_untyp")), RnullS(DRW.Item("le_rc")))
            Next
            DgvVehicle.DataSource = Acdt : KeepNewLine(DgvVehicle) : DgvVehicle.EnableHeadersVisualStyles = False : DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue : DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            With DgvVehicle.Columns
                .Item("le_sn").Width = 30 : .Item("le_sn").HeaderText = "Sn" : .Item("le_sn").DisplayIndex = 0 : .Item("le_sn").ReadOnly = True : .Item("le_sn").SortMode = DataGridViewColumnSortMode.NotSortable
                CType(DgvVehicle.Columns("le_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
                .Item("le_cod").Width = 100 : .Item("le_cod").HeaderText = "Code" : .Item("le_cod").DisplayIndex = 1 : .Item("le_cod").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_nm").Width = 200 : .Item("ac_nm").HeaderText = "Description" : .Item("ac_nm").ReadOnly = True : .Item("ac_nm").DisplayIndex = 2 : .Item("ac_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_rn").Width = 80 : .Item("le_rn").HeaderText = "Ref.No." : .Item("le_rn").DisplayIndex = 3 : .Item("le_rn").SortMode = DataGridViewColumnSortMode.NotSortable
                CType(DgvVehicle.Columns("le_rn"), DataGridViewTextBoxColumn).MaxInputLength = 20
                .Item("le_dramt").Width = 100 : .Item("le_dramt").HeaderText = "Dr.Amount" : .Item("le_dramt").DisplayIndex = 4 : .Item("le_dramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight : .Item("le_dramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Item("le_dramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos)) : .Item("le_dramt").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_cramt").Width = 100 : .Item("le_cramt").HeaderText = "Cr.Amount" : .Item("le_cramt").DisplayIndex = 5 : .Item("le_cramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight : .Item("le_cramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Item("le_cramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos)) : .Item("le_cramt").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_rem").Width = 175 : .Item("le_rem").HeaderText = "Remark" : .Item("le_rem").DisplayIndex = 6 : .Item("le_rem").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_cdt").Width = 70 : .Item("le_cdt").HeaderText = "Cl.Date" : .Item("le_cdt").DisplayIndex = 7 : .Item("le_cdt").Visible = False
                .Item("le_flg").Width = 10 : .Item("le_flg").HeaderText = "Flg" : .Item("le_flg").DisplayIndex = 8 : .Item("le_flg").Visible = False
                .Item("le_pc").Width = 40 : .Item("le_pc").HeaderText = "PC" : .Item("le_pc").DisplayIndex = 9
                CType(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3
                If Not m_Sysc.Profitcentre Then
                    ' Without profit centres, Remark (6) is the last editable column.
                    .Item("le_pc").Visible = False : .Item("ac_nm").Width = 350 : LastCol = 6
                Else
                    ' With profit centres the PC column (9) is the last, and the total labels are
                    ' moved to match the wider grid.
                    LblTotal.Left = 345 : lblseqno.Left = 280 : LastCol = 9
                End If
                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("pr_nm").Width = 125 : .Item("pr_nm").HeaderText = "Profit Centre" : .Item("pr_nm").DisplayIndex = 10 : .Item("pr_nm").ReadOnly = True
                If Not m_Sysc.Profitcentre Then .Item("pr_nm").Visible = False
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_untyp").Width = 40 : .Item("ac_untyp").HeaderText = "Untyp" : .Item("ac_untyp").DisplayIndex = 11 : .Item("ac_untyp").Visible = False
                .Item("le_rc").DisplayIndex = 12 : .Item("le_rc").Visible = False
            End With
            Calc_Total() : DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Sums Adj.Amount over all panel rows and sets `LblBal` = `LblCol` − `LblAdj`. For example,
    ''' `LblCol` 1000 with adjustments 400 and 350 gives 750 and 250. Discounts are not part of the
    ''' sum.
    ''' </summary>
    Private Sub Calc_Coltotal()
        Try
            Dim Ledger As Double, K As Integer = 0, Tot As Double = 0
            For Each DRow As DataGridViewRow In ColGrid.Rows
                K = K + 1
                If rnull(DRow.Cells("adjamt").Value) <> 0 Then Ledger = rnull(DRow.Cells("adjamt").Value) : Tot = Tot + Ledger
            Next
            LblAdj.Text = TransformN(Tot, 13, m_IDecpos)
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds the debit and credit amounts of every row that has an account code. It also rewrites Sn
    ''' as the 1-based position of each row except the new row, including rows without a code. For
    ''' example, rows with debit 500 and credit 200 show 500 and 200 in the two total labels.
    ''' </summary>
    Private Sub Calc_Total()
        Try
            Dim Ledger As Double, LdgCr As Double = 0, K As Integer = 0, LdgDr As Double = 0
            For Each DRow As DataGridViewRow In DgvVehicle.Rows
                K = K + 1
                If Len(Trim(RnullS(DRow.Cells("le_cod").Value))) <> 0 Then
                    Ledger = rnull(DRow.Cells("le_DRamt").Value) : LdgDr = LdgDr + Ledger
                    LdgCr = LdgCr + rnull(DRow.Cells("le_CRamt").Value)
                End If
                If Not DRow.IsNewRow Then DRow.Cells("le_sn").Value = K
            Next
            LblTotal.Text = TransformN(LdgDr, 12, m_IDecpos) : LblCramt.Text = TransformN(LdgCr, 12, m_IDecpos) : DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Resets narration and totals and puts the next voucher number from `Get_Vou` in `TxtVou`.
    ''' Branch and date keep their values. The grid is rebound to the emptied `SpDt`, not to `Acdt`.
    ''' </summary>
    Public Sub ClearAll()
        Try
            TxtNar.Text = "" : LblTotal.Text = "" : LblCramt.Text = ""
            TxtVou.Text = RctDataFn.Get_Vou(DbService1) : SpDt.Clear() : DgvVehicle.DataSource = SpDt
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the voucher on screen: its save is sent with editdata 2, which removes the voucher.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' `VouExists` is set only by `TxtVou_Validating`, so nothing happens unless a stored
        ' voucher is loaded.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddOpVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Closing runs `RctVou_FormClosing`, which turns off validation first.
        Close()
    End Sub
    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LblBc.Text = ""
            ' The branch box starts with the default branch; it and its labels are shown only when
            ' branch accounting is on.
            txtBc.Text = m_Sysc.DefaultBranch
            If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
            ' The default date is one day before the accounting start date, the latest date that
            ' `Dtpdt_Validating` accepts.
            Dtpdt.Value = DateAdd("d", -1, m_Sysc.AcStartDate)
            ' Creates the bill panel's columns once for the life of the form.
            ClearColgrid()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Every time the voucher box gets focus the screen is reset and the next number is offered. An
    ''' empty or zero number becomes 1, and that number is stored as the upper limit in `LastVou`.
    ''' </summary>
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ClearAll() : If Val(TxtVou.Text) = 0 Then TxtVou.Text = 1
            LastVou = Val(TxtVou.Text)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Loads the voucher whose number was typed. Moving to the Exit button skips validation so the
    ''' form can close. Blank numbers and numbers above `LastVou` are refused, so only stored
    ''' vouchers or the next new one can be opened. Any error cancels and keeps focus in the box.
    ''' </summary>
    Private Sub TxtVou_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then e.Cancel = True : Exit Sub
            If Val(TxtVou.Text) > LastVou Then e.Cancel = True : Exit Sub
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = "1"
            ' Fills `RctData` and `SpDt`; `VouExists` on `RctData` then tells whether the number
            ' was found.
            RctDataFn.GetOpVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If Not RctData.VouExists Then Editing = False Else Editing = True
            scatter()
        Catch
            e.Cancel = True
        End Try
    End Sub
    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The date must fall strictly before the accounting start date; that date or any later
            ' one keeps focus on the picker.
            If Dtpdt.Value >= m_Sysc.AcStartDate Then e.Cancel = True : Exit Sub
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Runs after an amount or other cell is edited. A row keeps only one amount: if the debit is
    ''' non-zero the credit is blanked, otherwise the debit is blanked. For example, credit 500 with
    ''' debit 0 keeps the credit, while credit 500 typed over an existing debit 300 is blanked. With
    ''' `On Error Resume Next`, a failing statement is skipped and the next one runs.
    ''' </summary>
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        On Error Resume Next
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Or DgvVehicle.CurrentCell.ColumnIndex = 5 Then
            If rnull(DgvVehicle.Item(4, e.RowIndex).Value) <> 0 Then DgvVehicle.Item(5, e.RowIndex).Value = "" Else DgvVehicle.Item(4, e.RowIndex).Value = ""
            DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value), 12, m_IDecpos)
            ' A credit on an account of unit type "SD" opens the bill panel with `Tc` "1" when
            ' outstanding tracking is on. `Exit Sub` then skips the keystroke navigation below.
            If m_Sysc.Boutstanding And rnull(DgvVehicle.Item(5, e.RowIndex).Value) <> 0 Then
                If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                    Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                    Exit Sub
                End If
            End If
            ' This mirrors the receipt case: a debit on an account of unit type "SC" opens the
            ' panel with `Tc` "2" when payment tracking is on.
            If m_Sysc.BPayment And rnull(DgvVehicle.Item(4, e.RowIndex).Value) <> 0 Then
                If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                    Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
                    Exit Sub
                End If
            End If
        End If
        ' Enter ending an edit moves the grid down a row, so Tab then Up lands on the next column
        ' of the same row. At the last column, Home returns to the first column of the new row.
        ' After the code column, Up then Right lands on the name's neighbour.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        Else
            If e.ColumnIndex = LastCol Then
                SendKeys.Send("{home}")
            Else
                If e.ColumnIndex = 1 Then SendKeys.Send("{Up}") : SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            ' Read-only cells are passed over with a Tab. When the Left arrow set `TxtVou.Tag` to
            ' "Y", one read-only cell is entered instead, so moving left does not bounce forward.
            ' The tag is cleared on every cell entry.
            If DgvVehicle.CurrentCell.ReadOnly Then If TxtVou.Tag <> "Y" Then SendKeys.Send("{Tab}")
            TxtVou.Tag = ""
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DgvVehicle_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellLeave
        Try
            ErrMsg.SetError(LblError, "") : LblError.Text = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Checks a cell before it is committed. An amount is refused on a row without an account code.
    ''' An unknown profit centre or account code opens its search seeded with the typed text, writes
    ''' the chosen code into the cell and sends Enter. The current validation is cancelled, so the
    ''' cell is validated again with the chosen code. A known code fills the name, and for accounts
    ''' the unit type in column 11 that decides the bill panel.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then e.Cancel = True : Exit Sub
            End If
            If e.ColumnIndex = 9 Then
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Not Profitdata.PrExists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text : DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True : Exit Sub
                Else
                    ErrMsg.Clear()
                    DgvVehicle.Item(10, e.RowIndex).Value = Profitdata.Prnm
                    Exit Sub
                End If
                Exit Sub
            End If
            If e.ColumnIndex = 1 Then
                ' A single "." in the code column ends line entry and moves to the narration.
                If Trim(e.FormattedValue) = "." Then TxtNar.Focus() : Exit Sub
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                If Not Acdata.Acexists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_ACSrch(LblError, "")
                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text : DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True : Exit Sub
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
    Private Sub DgvVehicle_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "") : LblError.Text = ""
            ' A value the bound column cannot accept is refused with a message instead of the
            ' grid's own exception dialog.
            ErrMsg.SetError(LblError, "Invalid Data Entered") : LblError.Text = "Invalid Data Entered" : e.Cancel = True
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        ' Skipped during the bill write-back; otherwise totals and Sn are refreshed whenever a row
        ' is left.
        If ColGrid.Tag = "Y" Then Exit Sub
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Handles keys on the grid outside cell editing. F12 opens the bill panel by hand, under the
    ''' same account-type and amount-column rules as `CellEndEdit`. F3 searches for codes, and Enter
    ''' steps across columns with queued keystrokes.
    ''' </summary>
    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then If e.KeyCode = Keys.Escape Then Exit Sub
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Flags the move so that `DgvVehicle_CellEnter` lets the user land on a read-only cell
            ' to the left.
            If e.KeyCode = Keys.Left Then TxtVou.Tag = "Y"
            If e.KeyCode = Keys.F12 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 5 Then
                    If m_Sysc.Boutstanding Then
                        If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                            Exit Sub
                        End If
                    End If
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If m_Sysc.BPayment Then
                        If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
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
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                    LblError.Text = RnullS(DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                    ' `SendKeys` output is processed after the grid's own Enter handling, which
                    ' moves down only when a row exists below. Up is therefore sent only in that
                    ' case, to stay on the same row.
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    SendKeys.Send("{RIGHT}")
                Else
                    If DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol Then
                        SendKeys.Send("{TAB}")
                        If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    Else
                        If DgvVehicle.CurrentCell.ColumnIndex = LastCol Then SendKeys.Send("{HOME}")
                    End If
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the cell's editing `TextBox`. F3 opens the search chosen by `sSrchFlg` and
    ''' writes the result into both the cell and the text box. Clearing the flag afterwards means a
    ''' second F3 in the same edit does nothing.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text : sender.text = LblError.Text : SendKeys.Send("{Tab}") : LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text : sender.text = LblError.Text : SendKeys.Send("{Tab}") : LblError.Text = ""
                ElseIf sSrchFlg = "R" Then
                    LblError.Text = sender.text
                    m_SrchNARM(LblError)
                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text : sender.text = LblError.Text : LblError.Text = ""
                    SendKeys.Send("{Tab}")
                End If
                sSrchFlg = ""
            End If
        Catch
        End Try
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' The grid reuses its editing `TextBox` across cells, so each handler is removed before it is
    ''' added, which stops it stacking up. Handlers stay attached when other columns are edited, but
    ''' `sSrchFlg` is cleared first, so `CellKeyDown` then does nothing.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 And TypeOf e.Control Is TextBox Then
                sSrchFlg = "A" : RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown : AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 0 And TypeOf e.Control Is TextBox Then
                RemoveHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno : AddHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 9 And TypeOf e.Control Is TextBox Then
                sSrchFlg = "P" : RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown : AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 6 And TypeOf e.Control Is TextBox Then
                sSrchFlg = "R" : RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress : RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown : AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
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
    Private Sub ColGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ColGrid.CellEndEdit
        ' Keeps the adjusted total and balance in step after each panel edit.
        Calc_Coltotal()
    End Sub
    ''' <summary>
    ''' The adjustment plus the discount of a bill may not exceed its amount. With Billamt 500 and
    ''' discount 0, entering 600 is refused and 500 is accepted.
    ''' </summary>
    Private Sub ColGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            LblError.Text = ""
            If e.ColumnIndex = 3 Then If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(4, e.RowIndex).Value) Then e.Cancel = True : Exit Sub
            If e.ColumnIndex = 4 Then If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(3, e.RowIndex).Value) Then e.Cancel = True : Exit Sub
        Catch
        End Try
    End Sub
    Private Sub ColGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ColGrid.KeyDown
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ' F12 in Adj.Amount takes the full bill amount and refreshes the totals.
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value : Calc_Coltotal()
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape closes the panel only when the balance is not negative. Focus returns to
                ' the credit column of `Billrow`, and the resulting focus loss lets
                ' `ColGrid_LostFocus` write the adjustments back.
                Esc = True
                If CheckColtotal() Then
                    Framain.Enabled = True : FraSave.Enabled = True : FraCol.Visible = False
                    DgvVehicle.CurrentCell = DgvVehicle.Rows(Billrow).Cells(5) : DgvVehicle.Focus()
                Else
                    ColGrid.Focus()
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Refuses a negative balance, meaning more was adjusted than the amount being spread. For
    ''' example, `LblCol` 1000 and `LblAdj` 1200 give −200, which is refused and clears `Esc`.
    ''' </summary>
    Private Function CheckColtotal() As Boolean
        Try
            If Val(LblBal.Text) < 0 Then MessageBox.Show("Adjusted Amount is more than the Receipt amount") : Esc = False : CheckColtotal = False : Exit Function
            CheckColtotal = True
        Catch
        End Try
    End Function
    ''' <summary>
    ''' The panel is closed and written back only when Escape was pressed or focus really went to
    ''' another control. A negative balance sends focus back to the panel instead.
    ''' </summary>
    Private Sub ColGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColGrid.LostFocus
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            If Esc Or Me.ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then Call Fill_BillBack(Val(Lblslno.Text), Trim(Lblslno.Tag)) : FraCol.Visible = False : Framain.Enabled = True : FraSave.Enabled = True Else ColGrid.Focus()
            End If
        Catch
        End Try
    End Sub
    Private Sub ColGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        If ColGrid.Tag = "Y" Then Exit Sub
        ' Refreshes the panel totals whenever a bill row is left, except during the write-back.
        Calc_Coltotal()
    End Sub
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' The Sn cell shows the 1-based position of the row just entered.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub
    Private Sub Framain_Enter(sender As Object, e As EventArgs) Handles Framain.Enter

    End Sub
End Class
