' Drives a receipt-voucher entry screen: a voucher number, a cash or bank account, a branch and a
' date head a grid of credit lines, and the form saves or deletes the whole voucher through
' RctDataFn. Leaving the voucher box loads an existing voucher into RctData and SpDt, and scatter
' rebuilds the grid from them. When outstanding bills are tracked and a line's account type is SD,
' entering its amount opens a bill panel (FraCol/ColGrid) that splits the amount over open bills.
' On leaving that panel, Fill_BillBack writes the split back keyed by the line's serial number.
' ColGrid.Tag = "Y" is a shared flag that mutes the grid event handlers during that write-back.
Imports System.IO
Public Class RctVou
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Index of the last editable grid column (5 without profit centres, 8 with them), set in
    ''' scatter; the Enter and end-of-edit navigation wraps to the row start when it reaches this
    ''' column.
    ''' </summary>
    Dim LastCol As Integer
    ''' <summary>
    ''' Grid row whose bills are open in the panel; focus returns to this row when the panel closes
    ''' with Escape.
    ''' </summary>
    Dim Billrow As Integer
    Dim Crow, Ccol As Integer
    ''' <summary>
    ''' Esc is True once Escape has been pressed in the bill panel, which lets ColGrid_LostFocus
    ''' close it. sSrchFlg records which F3 search the current editing TextBox should open: "A"
    ''' account, "P" profit centre, "R" remark.
    ''' </summary>
    Dim Esc As Boolean, sSrchFlg As String
    ''' <summary>
    ''' True when the voucher number typed in TxtVou matched a stored voucher, so scatter also fills
    ''' the header fields.
    ''' </summary>
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    Dim RctData As New ClassRctVou
    Dim RctDataFn As New ClassRctVouFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Lines of the loaded voucher, filled by GetRctVou and copied into Acdt by scatter; ClearAll
    ''' empties it for a new voucher.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim ColDt As New DataTable
    ''' <summary>
    ''' Reused as the result table for both the saved-adjustment query and the outstanding-bill
    ''' query in Get_Bills.
    ''' </summary>
    Dim Pbilldt As New DataTable
    ''' <summary>
    ''' Backing table of the bill panel; its five columns are added once at load, and later calls
    ''' clear only its rows.
    ''' </summary>
    Dim RtcColDt As New DataTable
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number the user may type, normally the next free number; Validating rejects
    ''' anything above it.
    ''' </summary>
    Dim LastVou As Double
    Dim M_VehRDt As New DataTable
    Dim m_EditingRow As Integer
    Dim m_EditCol As Integer
    Public Shared i As Integer
    ''' <summary>
    ''' F3 opens the account search limited to the same CA and BA types that txtcode_Validating
    ''' accepts.
    ''' </summary>
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        Try


            If e.KeyCode = Keys.F3 Then
                Call m_ACSrch(txtcode, "(ac_untyp='CA' or ac_untyp='BA')")
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' AutoValidate is switched off first so that Validating handlers which cancel, such as the
    ''' ones for a blank code or an out-of-range date, cannot hold the form open while it closes.
    ''' </summary>
    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Enter acts as Tab on ordinary fields; buttons and grids keep Enter for their own click and
    ''' navigation handling.
    ''' </summary>
    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Or TypeOf (Me.ActiveControl) Is DataGrid Then
                    Exit Sub
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Semicolons are dropped from every keystroke that reaches this handler.
    ''' </summary>
    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The cash or bank account must be non-blank and must exist with type CA or BA; otherwise, or
    ''' on any error, focus stays in the box. On success its name goes to LblCabank.
    ''' </summary>
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        Try
            If Len(Trim(txtcode.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If

            AcdataFn.GetAcmas(Trim(txtcode.Text), Acdata)

            If Acdata.Acexists = False Then
                e.Cancel = True
                Exit Sub
            End If

            If Acdata.Acuntyp <> "CA" And Acdata.Acuntyp <> "BA" Then
                e.Cancel = True
                Exit Sub
            End If

            LblCabank.Text = Acdata.Acnm

        Catch
            e.Cancel = True
        End Try

    End Sub

    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try


            If e.KeyCode = Keys.F3 Then
                Call m_SrchBranch(txtBc)
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The branch code must be non-blank and must exist in the branch master; its name is then
    ''' shown in LblBc.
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

            LblBc.Text = Brdata.Brnm
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Saves the voucher on screen. The detail XML is built from the grid first, then the code and
    ''' branch are checked, then the header fields are copied into RctData and the voucher and XML
    ''' go to AddRctVou. editdata 1 updates a voucher that GetRctVou found, and 0 inserts a new one.
    ''' If the grid has no row 0, reading the first row throws, the Catch shows the message and
    ''' nothing is saved.
    ''' </summary>
    Private Sub CmdSave_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            Dim oStringWriter As New System.IO.StringWriter
            Dim Oupdtstringwriter As New System.IO.StringWriter
            ' The grid is serialised before the checks below, without its blank line. Naming the
            ' table "Table" sets the element name used for each row in the detail XML.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(oStringWriter)

            If Len(Trim(txtcode.Text)) = 0 Then
                MessageBox.Show("Code Blank ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If

            ' Recomputes LblTotal from the grid, so the saved amount is the sum of the coded lines
            ' even if the label was stale.
            Call Calc_Total()
            RctData.Accod = Trim(txtcode.Text)
            RctData.LeAmt = Val(LblTotal.Text)
            RctData.Remark = Trim(txtRem.Text)
            ' Only a new voucher gets the clearing date and an empty flag; an edited one keeps the
            ' values GetRctVou loaded.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
                RctData.LeCldt = Dtpdt.Value
                RctData.Leflg = ""
            End If

            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            ' The ref. no. and code come from the first grid row.
            RctData.Lern = Trim(RnullS(DgvVehicle.Item(3, 0).Value))
            RctData.Leopc = Trim(RnullS(DgvVehicle.Item(1, 0).Value))
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = oStringWriter.ToString
            RctDataFn.AddRctVou(RctData, RctData.Det, DbService1)
            ' ClearAll fetches the next voucher number and empties the grid, ready for the next
            ' entry.
            Call ClearAll()
            TxtVou.Focus()
        Catch
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the bill panel's split for grid line slno back to the hash table under voucher
    ''' TxtVou. Existing rows for that line are deleted first, then one row is added per bill with a
    ''' nonzero adjustment or discount. Any balance left over is added as an "OAC" row. Example:
    ''' receipt 1000 with 800 adjusted gives one bill row of 800 and an OAC row of 200.
    ''' </summary>
    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)
        Try
            ' Tag "Y" makes the ColGrid and DgvVehicle handlers return early while rows are
            ' written; both exits reset it.
            ColGrid.Tag = "Y"
            ' Deleting before adding means reopening and closing the panel replaces the line's
            ' adjustments instead of adding to them.
            RctDataFn.DelHashcol("01", Val(TxtVou.Text), slno, DbService1)
            For Each Row As DataGridViewRow In ColGrid.Rows
                ' A bill with adjustment 0 and discount 20 still has a nonzero sum, so it is
                ' written; each insert has its own Try so one failing bill does not stop the rest.
                If rnull(Row.Cells("adjamt").Value) + rnull(Row.Cells("disamt").Value) <> 0 Then
                    Try
                        RctDataFn.AddHashcol("01", Val(TxtVou.Text), ComputerName, slno, RnullS(Row.Cells("billno").Value), CDate(Row.Cells("billdt").Value), rnull(Row.Cells("adjamt").Value), rnull(Row.Cells("disamt").Value), 0, 0, Code, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ' The 0.001 threshold keeps rounding residue from creating an empty OAC row; a
            ' negative balance is never written because CheckColtotal blocks closing first.
            If Val(LblBal.Text) > 0.001 Then
                RctDataFn.AddHashcol("01", Val(TxtVou.Text), ComputerName, slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0, 0, 0, Code, DbService1)
            End If
            ColGrid.Tag = ""
        Catch
            ColGrid.Tag = ""
            MessageBox.Show(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Gives RtcColDt its columns; called once at load, since adding the same column names a second
    ''' time would throw and the error would be swallowed by the Catch.
    ''' </summary>
    Private Sub ClearColgrid()
        Try
            RtcColDt.Clear()
            RtcColDt.Columns.Add(New DataColumn("Billno", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billdt", GetType(String)))
            RtcColDt.Columns.Add(New DataColumn("Billamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("Adjamt", GetType(Double)))
            RtcColDt.Columns.Add(New DataColumn("Disamt", GetType(Double)))
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Fills the bill panel for grid line Slno of account Code in branch Bc, shows it and disables
    ''' the main and save frames. The rows already adjusted on this voucher come first, with the
    ''' saved amount in both Billamt and Adjamt. Then the account's outstanding bills are merged in.
    ''' Lblslno keeps Slno and Code so that ColGrid_LostFocus can pass them to Fill_BillBack.
    ''' </summary>
    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String)
        Dim BillTable As New DataTable
        Dim Billamt As Double
        Try

            Esc = False
            ColGrid.Tag = ""
            Lblslno.Text = Slno
            Lblslno.Tag = Code
            RtcColDt.Clear()
            ' Loads this line's saved adjustments so that editing a voucher shows what was
            ' previously allocated.
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "01", Pbilldt, DbService1)
            For Each BR As DataRow In Pbilldt.Rows
                ' The OAC row holds only the unallocated balance that Fill_BillBack stores; it is
                ' rebuilt from LblBal, so it is not shown as a bill.
                If Trim(RnullS(BR("hc_bno"))) <> "OAC" Then
                    RtcColDt.Rows.Add(RnullS(BR("hc_bno")), Format(BR("hc_bdt"), "dd/MM/yyyy"), rnull(BR("hc_amt")), rnull(BR("hc_amt")), rnull(BR("hc_dis")))
                End If
            Next

            ColGrid.DataSource = RtcColDt

            ' Outstanding bills for the account; only positive amounts above 0.001 are used.
            RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "01", Pbilldt, DbService1)
            For Each bldr As DataRow In Pbilldt.Rows
                If rnull(bldr("AMOUNT")) > 0.001 Then
                    Billamt = rnull(bldr("AMOUNT"))
                    If Billamt > 0.001 Then
                        For Each Row As DataGridViewRow In ColGrid.Rows
                            ' Bills match on trimmed number and on the date text, both formatted
                            ' dd/MM/yyyy. A match adds the outstanding amount to Billamt, so a
                            ' bill with 500 already adjusted and 300 still open shows Billamt 800
                            ' and Adjamt 500.
                            If Trim(RnullS(Row.Cells("Billno").Value)) = Trim(RnullS(bldr("billno"))) And Trim(RnullS(Row.Cells("Billdt").Value)) = Format(bldr("bdate"), "dd/MM/yyyy") Then
                                Row.Cells("Billamt").Value = rnull(Row.Cells("Billamt").Value) + Billamt
                                GoTo L1
                            End If
                        Next
                        ' An unmatched bill is added with nothing adjusted yet; its discount cell
                        ' is left empty.
                        RtcColDt.Rows.Add(RnullS(bldr("billno")), Format(bldr("bdate"), "dd/MM/yyyy"), Billamt, 0)
                    End If
                End If
L1:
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
                .Item("Billamt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
                .Item("Adjamt").Width = 110
                .Item("Adjamt").HeaderText = "Adj.Amount"
                .Item("Adjamt").DisplayIndex = 3
                .Item("Adjamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))

                .Item("Disamt").Width = 110
                .Item("Disamt").HeaderText = "Discount"
                .Item("Disamt").DisplayIndex = 4
                .Item("Disamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Disamt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
            End With

            ' The panel is modal in effect: the header, grid and save buttons stay disabled until
            ' ColGrid_KeyDown or ColGrid_LostFocus closes it.
            FraCol.Visible = True
            Framain.Enabled = False
            FraSave.Enabled = False
            ' Computes the opening adjusted total and balance against LblCol, the line amount set
            ' by the caller.
            Call Calc_Coltotal()
            ColGrid.Focus()
            ' The three queued Tabs move the cursor from the bill number across to the Adj.Amount
            ' column.
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Puts RctData and SpDt on screen. Header fields are filled only when Editing. The grid is
    ''' rebuilt from SpDt in Acdt, whose columns are all strings, with amounts pre-formatted by
    ''' TransformN. Profit-centre columns are shown or hidden and LastCol is set for navigation,
    ''' then the total is recomputed.
    ''' </summary>
    Public Sub scatter()

        Dim newRow As DataRow
        Try
            If Editing Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                txtRem.Text = Trim(RnullS(RctData.Remark))
                txtcode.Text = Trim(RnullS(RctData.Accod))
                LblCabank.Text = Trim(RnullS(RctData.Acnm))
                If m_BranchAccounting Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt

            End If

            ' A fresh table each time, so a voucher loaded earlier leaves no rows or columns
            ' behind.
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
            ' Amounts are stored as formatted text to m_IDecpos decimals, and Calc_Total turns
            ' them back into numbers with rnull.
            For Each BR As DataRow In SpDt.Rows
                Acdt.Rows.Add(rnull(BR("le_sn")), RnullS(BR("le_cod")), RnullS(BR("ac_nm")), RnullS(BR("le_rn")), TransformN(rnull(BR("le_amt")), 12, m_IDecpos, False, ""), RnullS(BR("le_rem")), BR("le_cdt"), RnullS(BR("le_flg")), RnullS(BR("le_pc")), RnullS(BR("pr_nm")), RnullS(BR("ac_untyp")), RnullS(BR("le_rc")))
            Next
            DgvVehicle.DataSource = Acdt
            KeepNewLine(DgvVehicle)
            DgvVehicle.EnableHeadersVisualStyles = False
            DgvVehicle.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
            DgvVehicle.ColumnHeadersDefaultCellStyle.ForeColor = Color.White


            With DgvVehicle.Columns
                DgvVehicle.Columns("le_sn").Width = 30
                .Item("le_sn").HeaderText = "Sn"
                .Item("le_sn").DisplayIndex = 0
                .Item("le_sn").ReadOnly = True
                .Item("le_sn").SortMode = DataGridViewColumnSortMode.NotSortable

                CType(DgvVehicle.Columns("le_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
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
                CType(DgvVehicle.Columns("le_rn"), DataGridViewTextBoxColumn).MaxInputLength = 20

                .Item("le_amt").Width = 100
                .Item("le_amt").HeaderText = "Cr.Amount"
                .Item("le_amt").DisplayIndex = 4
                .Item("le_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Format = "N" + LTrim(Str(m_IDecpos))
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
                CType(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3
                ' Without profit centres the PC and name columns are hidden, the description
                ' widens to fill the space, and navigation wraps after Remark (column 5); with
                ' them it wraps after PC (column 8).
                If m_Sysc.Profitcentre = False Then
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
                If m_Sysc.Profitcentre = False Then .Item("pr_nm").Visible = False

                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable

                .Item("ac_untyp").Width = 40
                .Item("ac_untyp").HeaderText = "Untyp"
                .Item("ac_untyp").DisplayIndex = 10
                .Item("ac_untyp").Visible = False

                .Item("le_rc").DisplayIndex = 11
                .Item("le_rc").Visible = False
            End With

            Call Calc_Total()
            DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Sums Adj.Amount over all panel rows into LblAdj and sets LblBal to the line amount in LblCol
    ''' minus that sum. Discounts are not subtracted. Example: LblCol 1000 with adjustments 600 and
    ''' 250 gives LblAdj 850 and LblBal 150.
    ''' </summary>
    Private Sub Calc_Coltotal()
        Dim x As Double
        Dim Total As Double
        Dim Adj As Double
        Try

            Dim i As Integer
            i = 0
            Adj = 0

            For Each Row As DataGridViewRow In ColGrid.Rows
                i = i + 1
                If rnull(Row.Cells("adjamt").Value) <> 0 Then
                    x = rnull(Row.Cells("adjamt").Value)
                    Adj = Adj + x
                End If
            Next

            LblAdj.Text = TransformN(Adj, 13, m_IDecpos, False, "")
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos, False, "")


        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Totals le_amt over the rows that have a code, and renumbers le_sn 1, 2, 3 down the grid,
    ''' skipping only the new-row placeholder. A row with an amount but no code is numbered but not
    ''' summed: rows of 100, (blank code) 50 and 200 total 300.
    ''' </summary>
    Private Sub Calc_Total()
        Dim x As Double
        Dim Total As Double
        Dim Adj As Double
        Try

            Dim i As Integer
            i = 0
            Total = 0
            For Each Row As DataGridViewRow In DgvVehicle.Rows
                i = i + 1
                If Len(Trim(RnullS(Row.Cells("le_cod").Value))) <> 0 Then
                    x = rnull(Row.Cells("le_amt").Value)
                    Total = Total + x

                End If
                ' These serial numbers are the slno that Get_Bills and Fill_BillBack use as
                ' RowIndex + 1, so a line's bill adjustments follow its position in the grid.
                If Not Row.IsNewRow Then Row.Cells("le_sn").Value = i
            Next

            LblTotal.Text = TransformN(Total, 12, m_IDecpos, False, "")
            DgvVehicle.Tag = ""
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Resets the entry for a new voucher: clears the narration and remark, asks Get_Vou for the
    ''' next number, and binds the grid to the emptied SpDt. The account, branch and date are kept.
    ''' </summary>
    Sub ClearAll()

        Try

            TxtNar.Text = ""
            txtRem.Text = ""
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
        ' Delete only applies to a voucher that GetRctVou found; a new, unsaved number does
        ' nothing.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddRctVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets up the defaults once: the save right, the default cash code and branch, today's date,
    ''' and the bill-panel columns. The branch controls are shown only with branch accounting.
    ''' </summary>
    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            CmdSave.Enabled = m_RvRight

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
            Call ClearColgrid()

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Each visit to the voucher box clears the screen and offers the next free number, which
    ''' becomes LastVou. A voucher number passed in M_Gvouno is used once, then reset to 0, and Tab
    ''' is queued so Validating loads it at once.
    ''' </summary>
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try

            Call ClearAll()

            ' A zero from Get_Vou is treated as voucher 1.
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

    ''' <summary>
    ''' Loads the voucher typed in TxtVou and scatters it. Numbers above LastVou are refused, 0
    ''' becomes 1, and a number with no stored voucher starts a new one. Example: with LastVou 25,
    ''' typing 30 keeps focus, 12 opens voucher 12 for editing, and 25 begins a new voucher.
    ''' </summary>
    Private Sub TxtVou_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try


            ' Lets the Exit button take focus without a valid number.
            If Me.ActiveControl.Name = "cmdExit" Then
                Exit Sub
            End If

            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) > LastVou Then
                e.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = "1"
            End If
            RctDataFn.GetRctVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If Not RctData.VouExists Then
                Editing = False
            Else
                Editing = True
            End If
            Call scatter()
        Catch
            e.Cancel = True
        End Try

    End Sub

    ''' <summary>
    ''' The date must lie inside the accounting year from m_Sysc; otherwise focus stays on the
    ''' picker.
    ''' </summary>
    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then
                e.Cancel = True
                Exit Sub
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a grid cell leaves edit mode. Leaving the amount column (4) reformats the amount.
    ''' If outstanding bills are tracked and the row's type in column 10 is SD, the bill panel opens
    ''' for that row, with its amount as LblCol. Otherwise keys are queued to move the cursor on to
    ''' the next editable cell.
    ''' </summary>
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Then

            DgvVehicle.Item(4, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(4, e.RowIndex).Value), 12, m_IDecpos, False, "")
            If m_Sysc.Boutstanding Then
                ' Column 10 holds ac_untyp, which DgvVehicle_CellValidating sets from the account
                ' master when the code is entered.
                If Trim(RnullS(DgvVehicle.Item(10, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                    Billrow = DgvVehicle.CurrentRow.Index
                    LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                    Call Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text))
                    Exit Sub
                End If
            End If
        End If

        ' After Enter the grid has already moved down a row, so Tab then Up brings the cursor to
        ' the next column of the same row. The last column sends Home to start the row, and the
        ' code column goes up and right to the description.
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
    ''' Read-only cells are skipped by sending Tab, except right after Left arrow, where TxtVou.Tag
    ''' is "Y" so that moving left is not pushed back right.
    ''' </summary>
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            If DgvVehicle.CurrentCell.ReadOnly Then
                If TxtVou.Tag <> "Y" Then
                    SendKeys.Send("{Tab}")
                End If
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
    ''' Checks grid input as a cell is left. An amount needs a code, and a profit centre or account
    ''' code must exist or the search opens with the typed text. A found code fills its name, and
    ''' the account type used by the bill panel. Cancelling keeps the cell in edit.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""

            If e.ColumnIndex = 4 Then
                ' A nonzero amount on a row without a code is refused; a zero amount may stand
                ' alone.
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And (rnull(e.FormattedValue) <> 0) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If e.ColumnIndex = 8 Then
                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                ' Unknown profit centre: the search result is written into the cell and Enter is
                ' queued to commit it. The current validation is cancelled, so the chosen code is
                ' checked again.
                If Profitdata.PrExists = False Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()

                        If Len(Trim(LblError.Text)) <> 0 Then
                            SendKeys.Send("{Enter}")
                        End If
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
                ErrMsg.Clear()

                DgvVehicle.Item(9, e.RowIndex).Value = Profitdata.Prnm
                Exit Sub
            End If


            If e.ColumnIndex = 1 Then
                ' Typing "." as the code ends line entry and moves to the narration.
                If Trim(e.FormattedValue) = "." Then
                    TxtNar.Focus()
                    Exit Sub
                End If
                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If

                ' The line's account may not be the same as the cash or bank account in the
                ' header.
                If Trim(e.FormattedValue) = Trim(txtcode.Text) Then
                    LblError.Text = "Duplicate Code"
                    e.Cancel = True
                    Exit Sub
                End If


                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)

                If Acdata.Acexists = False Then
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
                End If
                ErrMsg.Clear()

                DgvVehicle.Item(1, e.RowIndex).Value = e.FormattedValue
                DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm
                ' Storing the type here lets CellEndEdit and F12 decide whether this line gets a
                ' bill panel.
                DgvVehicle.Item(10, e.RowIndex).Value = Acdata.Acuntyp

            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Bad values for a cell's type are reported in LblError and the edit is cancelled instead of
    ''' the grid raising its default error dialog.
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
    ''' Totals are skipped while Fill_BillBack writes adjustments, when ColGrid.Tag is "Y".
    ''' </summary>
    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        If ColGrid.Tag = "Y" Then
        Else
            Calc_Total()
        End If

    End Sub

    ''' <summary>
    ''' Key handling on the grid outside edit mode. Left arrow sets the skip flag for CellEnter, F12
    ''' on an amount reopens the bill panel for an SD line, F3 opens the code or profit-centre
    ''' search, and Enter moves across the row as CellEndEdit does.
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
            If ColGrid.Tag = "Y" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.Left Then
                TxtVou.Tag = "Y"
            End If

            ' F12 lets an SD line's bills be reopened without retyping the amount; slno is the row
            ' index plus 1, matching le_sn.
            If e.KeyCode = Keys.F12 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If m_Sysc.Boutstanding Then
                        If Trim(RnullS(DgvVehicle.Item(10, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos, False, "")
                            Call Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text))

                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' After the search the chosen code is written into the cell, and Enter is queued so
            ' CellValidating checks it and fills the name.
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
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = 8 Then
                    LblError.Text = RnullS(DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(8, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                End If


            ElseIf e.KeyCode = Keys.Enter Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 8 Then

                    ' On the last row Enter does not move down, so Up is sent only when there is a
                    ' row below.
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                    SendKeys.Send("{RIGHT}")
                ElseIf DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol Then
                    SendKeys.Send("{TAB}")
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                End If
            End If

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' F3 handler for the cell editing TextBox. The search chosen by sSrchFlg gets the typed text,
    ''' and its result goes into both the grid cell and the editor, then Tab moves on. Clearing
    ''' sSrchFlg means a second F3 in the same edit session does nothing.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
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

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    ''' <summary>
    ''' Hooks the F3 handler onto the editing TextBox for the account (1), remark (5) and
    ''' profit-centre (8) columns. Each handler is removed before it is added, so repeated edits do
    ''' not attach duplicates.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            ' The grid reuses one editing TextBox across columns, so handlers from an earlier
            ' column may still be attached. Resetting the flag keeps F3 in other columns from
            ' opening a search.
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "A"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
                AddHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
                RemoveHandler DirectCast(e.Control, TextBox).GotFocus, New EventHandler(AddressOf SkipSlno)
                AddHandler DirectCast(e.Control, TextBox).GotFocus, New EventHandler(AddressOf SkipSlno)
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 8 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "P"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
                AddHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 5 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "R"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler DirectCast(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
                AddHandler DirectCast(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
            End If
        Catch
        End Try
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub DgvVehicle_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
        If ColGrid.Tag = "Y" Then
            Exit Sub
        End If
        Try


        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Each committed adjustment or discount updates LblAdj and LblBal at once.
    ''' </summary>
    Private Sub ColGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ColGrid.CellEndEdit
        Call Calc_Coltotal()

    End Sub

    ''' <summary>
    ''' Adjustment (3) plus discount (4) on a bill may not exceed its Billamt (2). With Billamt 800,
    ''' entering an adjustment of 700 against a discount of 150 gives 850 and is refused.
    ''' </summary>
    Private Sub ColGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try


            If ColGrid.Tag = "Y" Then
                Exit Sub
            End If
            LblError.Text = ""
            If e.ColumnIndex = 3 Then

                If rnull(ColGrid.Item(2, e.RowIndex).Value) < (rnull(e.FormattedValue) + rnull(ColGrid.Item(4, e.RowIndex).Value)) Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf e.ColumnIndex = 4 Then

                If rnull(ColGrid.Item(2, e.RowIndex).Value) < (rnull(e.FormattedValue) + rnull(ColGrid.Item(3, e.RowIndex).Value)) Then
                    e.Cancel = True

                    Exit Sub
                End If
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Key handling in the bill panel. F12 on Adj.Amount fills it with the full bill amount. Escape
    ''' sets Esc and, if the balance is not negative, hides the panel and returns focus to the
    ''' grid's remark cell on Billrow. The focus move fires ColGrid_LostFocus, which with Esc set
    ''' writes the adjustments back.
    ''' </summary>
    Private Sub ColGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ColGrid.KeyDown

        Try


            If ColGrid.Tag = "Y" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value
                    Call Calc_Coltotal()
                End If

                Exit Sub
            ElseIf e.KeyCode = Keys.Escape Then
                Esc = True
                If CheckColtotal() = True Then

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
    ''' Refuses to close the panel when the adjustments exceed the line amount (LblBal below 0), and
    ''' clears Esc so the panel stays open.
    ''' </summary>
    Private Function CheckColtotal() As Boolean
        Try


            If Val(LblBal.Text) < 0 Then
                MessageBox.Show("Adjusted Amount is more than the Receipt amount")
                Esc = False
                Return (False)
            End If

            Return (True)
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Closes the bill panel when focus leaves it, or after Escape. If the balance allows, the
    ''' adjustments are written via Fill_BillBack with the slno and code that Get_Bills stored, and
    ''' the main frames are re-enabled. Otherwise focus is pulled back to ColGrid.
    ''' </summary>
    Private Sub ColGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColGrid.LostFocus
        Try


            If ColGrid.Tag = "Y" Then
                Exit Sub
            End If
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            If Esc Or ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then
                    Call Fill_BillBack(CInt(Val(Lblslno.Text)), Trim(Lblslno.Tag))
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
    ''' Keeps the panel totals current row by row, except during the write-back.
    ''' </summary>
    Private Sub ColGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        If ColGrid.Tag = "Y" Then
        Else
            Call Calc_Coltotal()
        End If

    End Sub

    ''' <summary>
    ''' Every row entered shows its 1-based position in the serial column, the same number
    ''' Calc_Total assigns.
    ''' </summary>
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try


            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1

        Catch

        End Try
    End Sub

    Private Sub Framain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Framain.Enter

    End Sub

    Private Sub lblname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblname.Click

    End Sub

    Private Sub LblCabank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblCabank.Click

    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub

    Private Sub txtBc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBc.TextChanged

    End Sub
End Class
