' Runs a voucher entry screen: a branch, a date, a narration and a grid of account lines, each
' with a debit or a credit, are loaded by voucher number, edited, then saved or deleted through
' RctDataFn. Focus on TxtVou clears the screen and fills in the number Get_Vou returns, and that
' number is also the highest one validation accepts. Validating the number loads RctData and SpDt,
' and scatter copies SpDt into Acdt, the table the grid shows. A credit on an SD-typed account
' (with Boutstanding set) or a debit on an SC-typed account (with BPayment set) opens the FraCol
' panel through Get_Bills, where the amount is split over bills; when the panel loses focus,
' Fill_BillBack stores that split. While ColGrid.Tag is "Y", every handler that checks it returns
' at once.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Public Class Srv
    ''' <summary>
    ''' Connection object handed to the branch, voucher, allocation and profit-centre calls below.
    ''' </summary>
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Column index of the last editable voucher column: 6 (Remark) without profit centres and 9
    ''' (PC) with them, set in scatter. Enter and CellEndEdit send Home on this column to wrap to
    ''' the start of the line.
    ''' </summary>
    Dim LastCol As Integer
    ''' <summary>
    ''' Index of the voucher row whose amount is being split in the bill panel; Escape in ColGrid
    ''' returns focus to that row's Cr.Amount cell.
    ''' </summary>
    Dim Billrow As Integer
    Dim Crow As Integer
    Dim Ccol As Integer
    ''' <summary>
    ''' Set by Escape in ColGrid so ColGrid_LostFocus closes the panel even while ColGrid is still
    ''' active; Get_Bills and a failed CheckColtotal reset it.
    ''' </summary>
    Dim Esc As Boolean
    ''' <summary>
    ''' Which search F3 runs in the cell editor: "A" account (column 1), "P" profit centre (column
    ''' 9), "R" remark (column 6). EditingControlShowing sets it and CellKeyDown clears it after one
    ''' search.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the loaded voucher number already exists; scatter copies the header fields from
    ''' RctData only in that case.
    ''' </summary>
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    Dim RctData As New ClassSR
    Dim RctDataFn As New ClassSRFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Voucher lines as GetSRv returns them; scatter re-keys them into Acdt, and ClearAll empties
    ''' it and binds it to the grid for a blank screen.
    ''' </summary>
    Dim SpDt As New DataTable
    Public Shared i As Integer = 0
    Dim ColDt As New DataTable
    ''' <summary>
    ''' Reused for two reads in Get_Bills: first the saved allocations of one line, then the open
    ''' bills or payments of the account.
    ''' </summary>
    Dim Pbilldt As New DataTable
    ''' <summary>
    ''' Data source of ColGrid. ClearColgrid adds its columns once at load, and Get_Bills only
    ''' clears its rows, so the schema lasts for the form's life.
    ''' </summary>
    Dim RtcColDt As New DataTable
    ''' <summary>
    ''' Table bound to the voucher grid. Every column is a string, so the amounts are held as the
    ''' text TransformN produces.
    ''' </summary>
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Upper limit for the voucher number typed into TxtVou, taken from the number offered at focus
    ''' time.
    ''' </summary>
    Dim LastVou As Double
    Dim M_VehRDt As New DataTable
    Dim m_EditingRow As Integer
    Dim m_EditCol As Integer

    ''' <summary>
    ''' Validating is turned off first, because a handler that cancels (such as a blank voucher
    ''' number) would otherwise stop the form from closing.
    ''' </summary>
    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub

    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus to the next control like Tab, except on buttons and grids,
                ' which handle Enter themselves.
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Or TypeOf Me.ActiveControl Is DataGrid Then Exit Sub
                SendKeys.Send("{tab}")
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = vbNullChar
    End Sub
    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            ' F3 in the branch box opens the branch search with txtBc as its target.
            If e.KeyCode = Keys.F3 Then m_SrchBranch(txtBc)
        Catch
        End Try
    End Sub
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            ' A blank or unknown branch code keeps focus in the box; a known one puts the branch
            ' name in LblBc.
            If Len(Trim(txtBc.Text)) = 0 Then
                e.Cancel = True : Exit Sub
            End If

            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Not Brdata.BrExists Then
                e.Cancel = True : Exit Sub
            End If
            LblBc.Text = Brdata.Brnm
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Saves the voucher on screen. Det carries the lines as XML, and AddSRv gets editdata 1 when
    ''' the number already exists and 0 when it is new.
    ''' </summary>
    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            ' Receives the XML of the voucher lines; its text becomes RctData.Det.
            Dim stwPayR As New System.IO.StringWriter

            Dim stwRevR As New System.IO.StringWriter

            ' The lines less the blank one. WriteXml names each row element after TableName, so
            ' this fixes the element name stored in Det.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"

            ' The XML is captured before any check, so the lines are written exactly as the grid
            ' holds them at the moment Save is clicked.
            M_VehRDt.WriteXml(stwPayR)

            ' Totals are recomputed from the grid so the check below does not rely on labels left
            ' over from an earlier edit. For example, Dr 1,000 against Cr 950 is refused, and
            ' nothing is saved.
            Calc_Total()
            If Val(LblTotal.Text) <> Val(LblCramt.Text) Then
                MessageBox.Show("Debit/Credit Not tallied ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If

            ' VouExists is still the value from the last GetSRv, so a number that was loaded is
            ' updated and an unused number is inserted.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
            End If

            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            ' Val reads the leading number of the text, so "12abc" is saved as 12.
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = stwPayR.ToString
            RctDataFn.AddSRv(RctData, RctData.Det, DbService1)
            ' After a save the screen is blanked and focus returns to the number box, whose
            ' GotFocus offers the next number.
            ClearAll()
            TxtVou.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the split made in ColGrid for voucher line slno of account Code. Rows for that line
    ''' under type "07" are deleted first, then one row is added for each bill with a nonzero
    ''' adjusted amount or discount, and one "OAC" row holds any amount left over.
    ''' </summary>
    Private Sub Fill_BillBack(ByVal slno As Integer, ByVal Code As String)
        Dim Det As String
        ' Det marks the side of the line: "2" when the current voucher row has a debit and "1"
        ' otherwise. This matches Tc in Get_Bills, where "1" is an SD credit and "2" is an SC
        ' debit.
        If rnull(DgvVehicle.CurrentRow.Cells("le_Dramt").Value) <> 0 Then
            Det = "2"
        Else
            Det = "1"
        End If

        Try
            ' Raised while the rows are written, so the ColGrid and voucher-grid handlers that
            ' check the flag stay quiet if focus or validation events fire during the loop or its
            ' message boxes.
            ColGrid.Tag = "Y"
            ' Deleting before adding lets reopening and closing the panel replace the earlier
            ' split instead of adding a second copy of it.
            RctDataFn.DelHashcol("07", Val(TxtVou.Text), slno, DbService1)
            For Each DRow As DataGridViewRow In ColGrid.Rows
                ' A bill with Adj 0 and Discount 0 is skipped; a bill with only a discount is
                ' still stored.
                If rnull(DRow.Cells("adjamt").Value) + rnull(DRow.Cells("disamt").Value) <> 0 Then
                    Try
                        RctDataFn.AddHashcol("07", Val(TxtVou.Text), ComputerName, _
                        slno, RnullS(DRow.Cells("billno").Value), DRow.Cells("billdt").Value, rnull(DRow.Cells("adjamt").Value), _
                        rnull(DRow.Cells("disamt").Value), 0, 0, Code, Det, DbService1)
                    Catch
                        MessageBox.Show(Err.Description)
                    End Try
                End If
            Next
            ColGrid.Tag = ""
            ' The unallocated rest is kept against the line as "OAC" on the voucher date. Example:
            ' 1,000 received and 800 adjusted leaves LblBal 200, so one OAC row of 200 is added. A
            ' zero or negative balance adds none.
            If Val(LblBal.Text) > 0.001 Then
                RctDataFn.AddHashcol("07", Val(TxtVou.Text), ComputerName, _
                        slno, "OAC", Dtpdt.Value, Val(LblBal.Text), 0, _
                           0, 0, Code, Det, DbService1)
            End If
        Catch
            ColGrid.Tag = ""
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the columns of the bill panel table. The indexes used in ColGrid (2 Billamt, 3
    ''' Adjamt, 4 disamt) follow this order.
    ''' </summary>
    Private Sub ClearColgrid()
        Try
            RtcColDt.Clear()
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billno", GetType(String)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billdt", GetType(String)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Billamt", GetType(Double)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("Adjamt", GetType(Double)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("disamt", GetType(Double)))
            RtcColDt.Columns.Add(New System.Data.DataColumn("cotc", GetType(String)))
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Opens the bill panel for voucher line Slno of account Code in branch Bc. Tc "1" lists bills
    ''' and "2" lists payments. The panel shows saved allocations merged with the open items, and
    ''' the main frames are locked until the panel is closed.
    ''' </summary>
    Private Sub Get_Bills(ByVal Slno As Integer, ByVal Code As String, ByVal Bc As String, ByVal Tc As String)
        Dim BillTable As New DataTable
        Dim Amount As Double
        Dim DRow As DataRow
        Dim CDRow As DataRow
        Try
            ' Lblslno keeps the line number and its Tag keeps the account code, so
            ' ColGrid_LostFocus can pass them to Fill_BillBack later.
            Esc = False
            ColGrid.Tag = ""
            Lblslno.Text = Slno
            Lblslno.Tag = Code
            RtcColDt.Clear()
            RctDataFn.GetHashcolgrid(Val(TxtVou.Text), Slno, "07", Pbilldt, DbService1)
            ' Saved allocations for this voucher line come first, with Adjamt set to the stored
            ' amount and Billamt to the stored amount plus the stored discount. OAC rows are left
            ' out because Fill_BillBack recreates them from the balance.
            For Each DRow In Pbilldt.Rows
                If Trim(RnullS(DRow("hc_bno"))) <> "OAC" Then
                    RtcColDt.Rows.Add(RnullS(DRow("hc_bno")), _
                        Format(DRow("hc_bdt"), "dd/MM/yyyy"), rnull(DRow("hc_amt")) + rnull(DRow("hc_dis")), _
                        rnull(DRow("hc_amt")), rnull(DRow("hc_dis")), Tc)
                End If
            Next
            ColGrid.DataSource = RtcColDt

            If Tc = "1" Then
                RctDataFn.GetPbillshow(Val(TxtVou.Text), Code, Bc, "07", Pbilldt, DbService1)
            Else
                RctDataFn.GetPpayshow(Val(TxtVou.Text), Code, Bc, "07", Pbilldt, DbService1)
            End If

            ' Each open item with an amount above 0.001 is added to a row already showing the same
            ' bill number and date, or else becomes a new row with Adj 0. Example: saved bill 15
            ' with 300 adjusted and 20 discount shows Billamt 320; an open amount of 500 on the
            ' same bill raises it to 820.
            For Each CDRow In Pbilldt.Rows
                If rnull(CDRow("AMOUNT")) > 0.001 Then
                    Amount = rnull(CDRow("AMOUNT"))
                    If Amount > 0.001 Then

                        For Each row As DataGridViewRow In ColGrid.Rows
                            If Trim(RnullS(row.Cells("Billno").Value)) = Trim(RnullS(CDRow("billno"))) And _
                                    Trim(RnullS(row.Cells("Billdt").Value)) = Format(CDRow("bdate"), "dd/MM/yyyy") Then
                                ' The jump skips the Add below, so a matched bill is not listed
                                ' twice.
                                row.Cells("Billamt").Value = rnull(row.Cells("Billamt").Value) + Amount : GoTo line1
                            End If
                        Next
                        ' Only four values are given, so disamt and cotc stay empty for bills that
                        ' have no saved allocation.
                        RtcColDt.Rows.Add(RnullS(CDRow("billno")), Format(CDRow("bdate"), "dd/MM/yyyy"), Amount, 0)
line1:
                    End If
                End If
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
                ' m_IDecpos 2 gives format "N2"; LTrim drops the leading space Str puts before a
                ' positive number.
                .Item("Billamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

                .Item("Adjamt").Width = 110
                .Item("Adjamt").HeaderText = "Adj.Amount"
                .Item("Adjamt").DisplayIndex = 3
                .Item("Adjamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("Adjamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

                .Item("disamt").Width = 110
                .Item("disamt").HeaderText = "Discount"
                .Item("disamt").DisplayIndex = 4
                .Item("disamt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("disamt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Item("disamt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

                .Item("cotc").Visible = False
                .Item("cotc").DisplayIndex = 5

            End With
            ' The panel behaves modally: the voucher frame and the save frame are disabled until
            ' ColGrid_KeyDown or ColGrid_LostFocus turns them back on.
            FraCol.Visible = True
            Framain.Enabled = False
            FraSave.Enabled = False
            Calc_Coltotal()
            ColGrid.Focus()
            ' Three Tabs from the first cell pass Bill No., Date and Amount, leaving the cursor in
            ' Adj.Amount.
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
            SendKeys.Send("{Tab}")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the screen from RctData and SpDt: the header fields (only when Editing), then Acdt and
    ''' the layout of the voucher grid. The numeric column indexes used throughout the form (1 code,
    ''' 3 Ref.No., 4 Dr, 5 Cr, 6 Remark, 9 PC, 10 profit-centre name, 11 account type) follow the
    ''' order in which the columns are added here.
    ''' </summary>
    Sub scatter()
        Dim DRow As DataRow
        Try

            If Editing Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))

                If m_Sysc.BranchAccounting Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt
            End If
            ' A fresh table each time, so a voucher loaded earlier leaves no rows or columns
            ' behind.
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New System.Data.DataColumn("le_sn", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_cod", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("ac_nm", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_rn", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_dramt", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_cramt", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_rem", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_cdt", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_flg", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_pc", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("pr_nm", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("ac_untyp", GetType(String)))
            Acdt.Columns.Add(New System.Data.DataColumn("le_rc", GetType(String)))

            ' Amounts are turned into text by TransformN with width 12 and m_IDecpos decimals; the
            ' serial is read with rnull.
            For Each DRow In SpDt.Rows
                Acdt.Rows.Add(rnull(DRow("le_sn")), RnullS(DRow("le_cod")), RnullS(DRow("ac_nm")), _
                RnullS(DRow("le_rn")), TransformN(rnull(DRow("le_dramt")), 12, m_IDecpos), _
                TransformN(rnull(DRow("le_cramt")), 12, m_IDecpos), RnullS(DRow("le_rem")), DRow("le_cdt"), _
                RnullS(DRow("le_flg")), RnullS(DRow("le_pc")), RnullS(DRow("pr_nm")), RnullS(DRow("ac_untyp")), RnullS(DRow("le_rc")))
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
                .Item("le_sn").SortMode = False

                ' Account codes are limited to 15 characters, Ref.No. to 20 and PC to 3 while
                ' typing.
                DirectCast(DgvVehicle.Columns("le_cod"), DataGridViewTextBoxColumn).MaxInputLength = 15
                .Item("le_cod").Width = 100
                .Item("le_cod").HeaderText = "Code"
                .Item("le_cod").DisplayIndex = 1
                .Item("le_cod").SortMode = False

                .Item("ac_nm").Width = 200
                .Item("ac_nm").HeaderText = "Description"
                .Item("ac_nm").ReadOnly = True
                .Item("ac_nm").DisplayIndex = 2
                .Item("ac_nm").SortMode = False

                .Item("le_rn").Width = 80
                .Item("le_rn").HeaderText = "Ref.No."
                .Item("le_rn").DisplayIndex = 3
                .Item("le_rn").SortMode = False
                DirectCast(DgvVehicle.Columns("le_rn"), DataGridViewTextBoxColumn).MaxInputLength = 20

                .Item("le_dramt").Width = 100
                .Item("le_dramt").HeaderText = "Dr.Amount"
                .Item("le_dramt").DisplayIndex = 4
                .Item("le_dramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_dramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_dramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_dramt").SortMode = False

                .Item("le_cramt").Width = 100
                .Item("le_cramt").HeaderText = "Cr.Amount"
                .Item("le_cramt").DisplayIndex = 5
                .Item("le_cramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_cramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_cramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_cramt").SortMode = False

                .Item("le_rem").Width = 175
                .Item("le_rem").HeaderText = "Remark"
                .Item("le_rem").DisplayIndex = 6
                .Item("le_rem").SortMode = False

                .Item("le_cdt").Width = 70
                .Item("le_cdt").HeaderText = "Cl.Date"
                .Item("le_cdt").DisplayIndex = 7
                .Item("le_cdt").Visible = False

                .Item("le_flg").Width = 10
                .Item("le_flg").HeaderText = "Flg"
                .Item("le_flg").DisplayIndex = 8
                .Item("le_flg").Visible = False

                .Item("le_pc").Width = 40
                .Item("le_pc").HeaderText = "PC"
                .Item("le_pc").DisplayIndex = 9
                DirectCast(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3

                ' Without profit centres the PC and name columns are hidden, Description is
                ' widened to fill the space, and navigation wraps after Remark.
                If Not m_Sysc.Profitcentre Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 6
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    LastCol = 9
                End If
                .Item("le_pc").SortMode = False

                .Item("pr_nm").Width = 125
                .Item("pr_nm").HeaderText = "Profit Centre"
                .Item("pr_nm").DisplayIndex = 10
                .Item("pr_nm").ReadOnly = True
                If Not m_Sysc.Profitcentre Then .Item("pr_nm").Visible = False
                .Item("pr_nm").SortMode = False

                .Item("ac_untyp").Width = 40
                .Item("ac_untyp").HeaderText = "Untyp"
                .Item("ac_untyp").DisplayIndex = 11
                .Item("ac_untyp").Visible = False

                .Item("le_rc").DisplayIndex = 12
                .Item("le_rc").Visible = False
            End With

            ' Fills the totals and serial numbers for the loaded lines.
            Calc_Total()
            DgvVehicle.Tag = ""
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the sum of Adj.Amount in LblAdj and the receipt amount minus that sum in LblBal.
    ''' Discounts are not counted. Example: LblCol 1,000 with adjustments of 600 and 300 gives
    ''' LblBal 100.
    ''' </summary>
    Private Sub Calc_Coltotal()
        Dim Amount As Double
        Dim Adjamt As Double = 0
        Dim Slamount As Integer = 0
        Try
            For Each row As DataGridViewRow In ColGrid.Rows
                Slamount += 1
                If rnull(row.Cells("adjamt").Value) <> 0 Then
                    Amount = rnull(row.Cells("adjamt").Value)
                    Adjamt += Amount
                End If
            Next
            LblAdj.Text = TransformN(Adjamt, 13, m_IDecpos)
            LblBal.Text = TransformN(Val(LblCol.Text) - Val(LblAdj.Text), 12, m_IDecpos)
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Sums debits and credits over rows that have an account code, and renumbers Sn for every row
    ''' except the new-row placeholder. Example: codes A (Dr 500), blank (Cr 90), B (Cr 500) give
    ''' 500/500, and the rows are numbered 1, 2, 3.
    ''' </summary>
    Private Sub Calc_Total()
        Dim Amount As Double
        Dim Cramt As Double = 0
        Dim slno As Integer = 0
        Dim Dramt As Double = 0
        Try
            For Each row As DataGridViewRow In DgvVehicle.Rows
                slno += 1
                If Len(Trim(RnullS(row.Cells("le_cod").Value))) <> 0 Then
                    Amount = rnull(row.Cells("le_DRamt").Value)
                    Dramt += Amount
                    Cramt += rnull(row.Cells("le_CRamt").Value)
                End If
                If Not row.IsNewRow Then row.Cells("le_sn").Value = slno
            Next

            LblTotal.Text = TransformN(Dramt, 12, m_IDecpos)
            LblCramt.Text = TransformN(Cramt, 12, m_IDecpos)
            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the narration and totals, fills in the number from Get_Vou, and shows the emptied
    ''' SpDt in the grid.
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
        ' Nothing is done for a number that was not loaded from the store or when the user does
        ' not answer Yes.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddSRv(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub RctVou_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Save is enabled only when m_SrRight is set, so a user without that right can view
            ' vouchers but not save them.
            CmdSave.Enabled = m_SrRight
            LblBc.Text = ""
            txtBc.Text = m_Sysc.DefaultBranch
            If m_Sysc.BranchAccounting Then
                LblBc.Visible = True
                txtBc.Visible = True
                lblbr.Visible = True
            End If
            Dtpdt.Value = Date.Today()
            ' The bill panel table gets its columns here, before any call to Get_Bills.
            ClearColgrid()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Every time the number box gets focus the screen is cleared and the number is reset, so
    ''' leaving a voucher and coming back discards unsaved edits.
    ''' </summary>
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ClearAll()
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = 1

            ' LastVou caps the number that TxtVou_Validating accepts at the one just offered.
            LastVou = Val(TxtVou.Text)

            ' A number waiting in M_Gvouno is used once and then reset to 0. The Tab runs
            ' validation, which loads that voucher straight away.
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


            ' Leaving for the Exit button skips validation, so the form can close with a blank or
            ' too-high number in the box.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True : Exit Sub
            End If

            ' Numbers above the one offered are refused; for example, with 120 offered, 121 keeps
            ' focus in the box and 87 loads voucher 87.
            If Val(TxtVou.Text) > LastVou Then
                e.Cancel = True : Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = "1"

            RctDataFn.GetSRv(Val(TxtVou.Text), RctData, SpDt, DbService1)

            If Not RctData.VouExists Then
                Editing = False
            Else
                Editing = True
            End If

            ' scatter runs for both new and existing numbers. For a new number it shows whatever
            ' lines GetSRv put in SpDt.
            Call scatter()

        Catch
            ' Any failure while loading keeps focus on the number box.
            e.Cancel = True
        End Try
    End Sub

    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The date must lie within the account period, both ends included.
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then
                e.Cancel = True : Exit Sub
            End If
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        ' Each failing statement below is skipped, so the rest of the handler still runs.
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        ' An edit that leaves Ref.No. empty is committed after validating has set the Cr.No
        ' default, so the default is set again here.
        If e.ColumnIndex = 3 And Len(Trim(RnullS(DgvVehicle.Item(3, e.RowIndex).Value))) = 0 Then DgvVehicle.Item(3, e.RowIndex).Value = Trim(TxtBillno.Text)

        ' A line holds a debit or a credit, not both: a nonzero Dr clears Cr, otherwise Dr is
        ' cleared. Example: Dr 0 and Cr 250 leaves only Cr 250, shown in TransformN format.
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Or DgvVehicle.CurrentCell.ColumnIndex = 5 Then
            If rnull(DgvVehicle.Item(4, e.RowIndex).Value) <> 0 Then
                DgvVehicle.Item(5, e.RowIndex).Value = ""
            Else
                DgvVehicle.Item(4, e.RowIndex).Value = ""
            End If
            DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value), 12, m_IDecpos)
            ' Ending an edit on the amount column opens the bill panel at once for a credit on an
            ' SD account or a debit on an SC account; Exit Sub skips the cursor moves below while
            ' the panel has focus.
            If m_Sysc.Boutstanding = True Then
                If rnull(DgvVehicle.Item(5, e.RowIndex).Value) <> 0 Then
                    If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                        Billrow = DgvVehicle.CurrentRow.Index
                        LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                        Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                        Exit Sub
                    End If
                End If
            End If
            If m_Sysc.BPayment = True Then
                If rnull(DgvVehicle.Item(4, e.RowIndex).Value) <> 0 Then
                    If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                        Billrow = DgvVehicle.CurrentRow.Index
                        LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                        Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Enter has already moved down a row when it committed the edit, so Tab then Up leaves the
        ' cursor one column to the right on the same line. The last column goes Home, and after
        ' the code column Up and Right land on the next field.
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
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            If DgvVehicle.CurrentCell.ReadOnly Then
                ' Read-only cells are passed over with Tab. The Left arrow sets TxtVou.Tag to "Y",
                ' which lets the cursor rest on them when moving back; the flag lasts for one cell
                ' entry.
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
    ''' Checks a voucher cell before it is committed. An amount needs an account code, a blank
    ''' Ref.No. takes the Cr.No default, and profit-centre and account codes are looked up, with the
    ''' search opened when a code is unknown.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If e.ColumnIndex = 3 Then
                ' A blank Ref.No. defaults to the text of TxtBillno.
                If Len(Trim(e.FormattedValue)) = 0 Then DgvVehicle.Item(3, e.RowIndex).Value = Trim(TxtBillno.Text)
            End If
            If e.ColumnIndex = 9 Then
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Not Profitdata.PrExists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        ' LblError carries the typed text into the search routine and the chosen
                        ' code back out. A code that is picked is written to the cell and
                        ' committed with Enter; the original validation is cancelled either way.
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")

                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    DgvVehicle.Item(10, e.RowIndex).Value = Profitdata.Prnm
                End If
            End If
            If e.ColumnIndex = 1 Then
                ' Typing "." in the code column ends line entry and moves to the narration.
                If Trim(e.FormattedValue) = "." Then
                    TxtNar.Focus() : Exit Sub
                End If
                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)

                If Not Acdata.Acexists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_ACSrch(LblError)
                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""

                    End If
                    e.Cancel = True
                    Exit Sub
                Else
                    ErrMsg.Clear()
                    ' A known account fills the code, its name (column 2) and its type (column
                    ' 11). Column 11 is the SD/SC value that decides whether the bill panel opens.
                    DgvVehicle.Item(1, e.RowIndex).Value = e.FormattedValue
                    DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm
                    DgvVehicle.Item(11, e.RowIndex).Value = Acdata.Acuntyp
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Text that does not fit the cell, for example a value the column cannot take, is kept in the
    ''' cell for correction, and the message appears next to LblError.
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
    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        ' Skipped while Fill_BillBack is writing allocations.
        If ColGrid.Tag = "Y" Then Exit Sub
        Calc_Total()
    End Sub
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
                ' Marks a leftward move so the next CellEnter does not Tab forward out of a
                ' read-only cell.
                TxtVou.Tag = "Y"
            End If
            ' F12 on a Cr.Amount cell of an SD account, or on a Dr.Amount cell of an SC account,
            ' opens the bill panel for the amount already entered, without editing the cell.
            If e.KeyCode = Keys.F12 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 5 Then
                    If m_Sysc.Boutstanding = True Then
                        If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SD" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(5, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "1")
                            Exit Sub
                        End If
                    End If
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If m_Sysc.BPayment = True Then
                        If Trim(RnullS(DgvVehicle.Item(11, DgvVehicle.CurrentCell.RowIndex).Value)) = "SC" Then
                            Billrow = DgvVehicle.CurrentRow.Index
                            LblCol.Text = TransformN(rnull(DgvVehicle.Item(4, DgvVehicle.CurrentCell.RowIndex).Value), 13, m_IDecpos)
                            Get_Bills(DgvVehicle.CurrentCell.RowIndex + 1, Trim(RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentCell.RowIndex).Value)), Trim(txtBc.Text), "2")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' F3 opens the account search in column 1 or the profit-centre search in column 9,
            ' seeded with the cell's current text.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    m_ACSrch(LblError)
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
            Else
                If e.KeyCode = Keys.Enter Then
                    If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                        ' Enter on the last row does not move down, so Up is sent only when a row
                        ' exists below.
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
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' KeyDown handler of the cell's editing TextBox, attached by EditingControlShowing. F3 runs
    ''' the search chosen by sSrchFlg and writes the result to both the cell and the editor.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    m_ACSrch(LblError)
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
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "A"
                    ' The grid reuses one editing control, so each handler is removed before it is
                    ' added to keep it from being attached twice.
                    RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown

                End If
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 0 Then
                If TypeOf e.Control Is TextBox Then

                    RemoveHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                    AddHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno

                End If
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "P"
                    RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown

                End If
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 6 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "R"
                    RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown

                End If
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
        ' Refreshes the adjusted total and the balance after each edit in the bill panel.
        Calc_Coltotal()
    End Sub
    ''' <summary>
    ''' Adjusted amount plus discount may not exceed the bill amount. Example: bill 1,000 with
    ''' discount 50 refuses an adjustment of 960, because 1,010 is more than 1,000.
    ''' </summary>
    Private Sub ColGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles ColGrid.CellValidating
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            LblError.Text = ""
            If e.ColumnIndex = 3 Then
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(4, e.RowIndex).Value) Then
                    e.Cancel = True : Exit Sub
                End If
            End If
            If e.ColumnIndex = 4 Then
                If rnull(ColGrid.Item(2, e.RowIndex).Value) < rnull(e.FormattedValue) + rnull(ColGrid.Item(3, e.RowIndex).Value) Then
                    e.Cancel = True : Exit Sub
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub ColGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ColGrid.KeyDown
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            If e.KeyCode = Keys.F12 Then
                If ColGrid.CurrentCell.ColumnIndex = 3 Then
                    ' F12 in Adj.Amount copies the full bill amount into it; the discount is not
                    ' taken off.
                    ColGrid.Item(3, ColGrid.CurrentRow.Index).Value = ColGrid.Item(2, ColGrid.CurrentRow.Index).Value
                    Calc_Coltotal()
                End If
                Exit Sub
            End If
            ' Escape closes the panel only if the balance is not negative. Hiding the panel and
            ' focusing the voucher grid makes ColGrid lose focus, and with Esc set,
            ' ColGrid_LostFocus stores the split through Fill_BillBack.
            If e.KeyCode = Keys.Escape Then
                Esc = True
                If CheckColtotal() Then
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
    ''' Refuses a split whose balance is negative. Example: 1,000 received and 1,200 adjusted gives
    ''' LblBal -200, so the message is shown, Esc is cleared and the result is False. An exception
    ''' also ends with the function's default of False.
    ''' </summary>
    Private Function CheckColtotal() As Boolean
        Try
            If Val(LblBal.Text) < 0 Then
                MessageBox.Show("Adjusted Amount is more than the Receipt amount")
                Esc = False
                Return False
            End If
            Return True
        Catch
        End Try
    End Function
    Private Sub ColGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColGrid.LostFocus
        Try
            If ColGrid.Tag = "Y" Then Exit Sub
            ' Mono takes the focus from the grid to its own editing control when an edit begins;
            ' that does not leave the panel.
            If ColGrid.IsCurrentCellInEditMode Then Exit Sub
            ' The panel is closed when Escape was pressed or focus has left the grid, which
            ' happens when the user clicks or tabs elsewhere.
            If Esc Or Me.ActiveControl.Name <> "ColGrid" Then
                If CheckColtotal() Then
                    ' The line number and account code stashed by Get_Bills identify which voucher
                    ' line the allocations belong to.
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

    Private Sub ColGrid_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles ColGrid.RowValidating
        If ColGrid.Tag = "Y" Then Exit Sub
        Calc_Coltotal()
    End Sub

    Private Sub DgvVehicle_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' Serial numbers follow the row position, so the first row shows 1, and the new-row
            ' placeholder is numbered once entered.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub

End Class
