' Lets the user enter, load, save and delete a voucher made of a header (branch, date, narration,
' bill number) and account lines with debit or credit amounts, profit centre and remark. Focus on
' TxtVou clears the screen and fetches the next voucher number. Validating it loads the header
' into RctData and the lines into SpDt, and scatter copies those lines into Acdt, which is bound
' to DgvVehicle. Grid handlers check account and profit-centre codes against their masters, keep
' each line to one side, and call Calc_Total to refresh the labels. Save needs the two totals
' equal and sends the header with the lines as XML to AddSv.
Imports System.IO

Public Class SV

    Private DbService1 As New ClassServer
    ''' <summary>
    ''' Index of the last editable grid column, set by scatter: 6 (Remark) without profit centres, 9
    ''' (PC) with them. Enter and CellEndEdit send Home when this column is reached.
    ''' </summary>
    Private LastCol As Integer
    Private Billrow As Integer
    Private Crow As Integer
    Private Ccol As Integer
    Private Esc As Boolean
    ''' <summary>
    ''' Set by EditingControlShowing to "A" for the code column, "P" for the profit-centre column
    ''' and "R" for the remark column. CellKeyDown reads it on F3 to choose the search, then resets
    ''' it to "".
    ''' </summary>
    Private sSrchFlg As String
    ''' <summary>
    ''' True when the voucher loaded by TxtVou_Validating exists; scatter copies the header fields
    ''' only in that case.
    ''' </summary>
    Private Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' Header of the voucher on screen. Its VouExists, filled by GetSv, picks editdata 1 or 0 on
    ''' save and allows delete.
    ''' </summary>
    Dim RctData As New ClassSV
    Dim RctDataFn As New ClassSVFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Detail rows filled by GetSv. scatter copies them into Acdt, and ClearAll empties this table
    ''' and binds it to the grid.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim ColDt As New DataTable
    Dim Pbilldt As New DataTable
    Dim RtcColDt As New DataTable
    ''' <summary>
    ''' Table bound to the grid while a voucher is shown. Every column is a string, so amounts are
    ''' held as TransformN text and read back with rnull.
    ''' </summary>
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number TxtVou_Validating accepts. It is set on focus from the next number,
    ''' or from M_Gvouno when that is preset.
    ''' </summary>
    Dim LastVou As Double
    ''' <summary>
    ''' Filled grid lines captured at save time and serialized as the voucher detail.
    ''' </summary>
    Private M_VehRDt As New DataTable
    Private m_EditingRow As Integer
    Private m_EditCol As Integer
    Public Shared i As Integer

    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' With validation off, the Validating handlers, which cancel on blank or unknown
            ' input, do not run while the form closes.
            AutoValidate = Windows.Forms.AutoValidate.Disable
            Dispose()
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter moves focus like Tab on ordinary controls. Buttons and grids keep Enter, and
            ' the grid's Enter is handled in DgvVehicle_KeyDown.
            If e.KeyCode = Keys.Enter Then
                If TypeOf ActiveControl Is Button Or TypeOf ActiveControl Is DataGridView Or TypeOf ActiveControl Is DataGrid Then
                    Exit Sub
                End If
                SendKeys.Send("{tab}")
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is swallowed by replacing it with the null character.
        If CStr(e.KeyChar) = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub
    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            ' F3 opens the branch search, which works on the branch box itself.
            If e.KeyCode = Keys.F3 Then
                m_SrchBranch(txtBc)
            End If
        Catch
        End Try
    End Sub
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            ' A blank branch, or one GetBrmas reports as missing, keeps focus here. A known branch
            ' shows its name in LblBc. Exceptions are swallowed, so a failed lookup lets focus
            ' leave.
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
    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            Dim MyStringWriter As New StringWriter
            Dim MyStringtable As New StringWriter
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            ' WriteXml names each row element after TableName, so every line is written as a
            ' "Table" element.
            M_VehRDt.TableName = "Table"
            ' The XML holds every row of the bound table, hidden columns included, but the blank
            ' line, which Calc_Total also leaves out of the totals.
            M_VehRDt.WriteXml(MyStringWriter)

            ' The tally uses the two label totals of the grid at save time.
            Calc_Total()
            ' Val reads the formatted label texts. For example, 1500.00 against 1500.00 goes on to
            ' save; any difference stops here and nothing is written.
            If Not Val(LblTotal.Text) = Val(LblCramt.Text) Then
                MessageBox.Show("Debit/Credit Not tallied ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If

            ' An existing voucher is resaved with editdata 1 and a new one with 0; delete uses 2.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
            End If

            RctData.Brcod = Trim(txtBc.Text)
            RctData.Nar = Trim(TxtNar.Text)
            RctData.Ledt = Dtpdt.Value
            RctData.Vouno = Val(TxtVou.Text)
            ' The header carries the XML lines in Det, and the same string is also passed to AddSv
            ' as its second argument.
            RctData.Det = MyStringWriter.ToString()
            RctData.Lern = Trim(TxtBillno.Text)

            RctDataFn.AddSv(RctData, RctData.Det, DbService1)
            ' ClearAll loads the next voucher number. Focusing TxtVou then fires TxtVou_GotFocus,
            ' which clears again and resets LastVou.
            ClearAll()
            TxtVou.Focus()
        Catch
            ' Any exception while building or saving shows its message and leaves the entered
            ' voucher on screen.
            MsgBox(Err.Description)
        End Try
    End Sub
    Public Sub scatter()
        Try
            ' For a new voucher the header fields keep what ClearAll and the form load left in
            ' them.
            If Editing Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                TxtBillno.Text = RctData.Lern
                If m_Sysc.BranchAccounting Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt
            End If

            ' A new table on each call rebuilds the grid columns. Their order fixes the grid
            ' column indexes the handlers use: 0 Sn, 1 code, 2 name, 3 ref, 4 debit, 5 credit, 6
            ' remark, 9 PC, 10 profit-centre name, 11 untyp. Reordering these columns breaks those
            ' handlers.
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

            Dim R1 As DataRow
            For Each R1 In SpDt.Rows
                ' rnull and RnullS turn database nulls into values. Amounts are formatted by
                ' TransformN with width 12 and m_IDecpos decimals before they enter the string
                ' columns. le_cdt is copied as it stands.
                Acdt.Rows.Add(rnull(R1("le_sn")), RnullS(R1("le_cod")), RnullS(R1("ac_nm")), RnullS(R1("le_rn")), _
                TransformN(rnull(R1("le_dramt")), 12, m_IDecpos, False, ""), _
                TransformN(rnull(R1("le_cramt")), 12, m_IDecpos, False, ""), RnullS(R1("le_rem")), R1("le_cdt"), _
                RnullS(R1("le_flg")), RnullS(R1("le_pc")), RnullS(R1("pr_nm")), RnullS(R1("ac_untyp")), RnullS(R1("le_rc")))
            Next R1
            DgvVehicle.DataSource = Acdt
            KeepNewLine(DgvVehicle)

            With DgvVehicle
                .EnableHeadersVisualStyles = False
                .ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                With .Columns
                    .Item("le_sn").Width = 30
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

                    .Item("le_dramt").Width = 100
                    .Item("le_dramt").HeaderText = "Dr.Amount"
                    .Item("le_dramt").DisplayIndex = 4
                    .Item("le_dramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Item("le_dramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Str puts a leading space before a positive number and LTrim removes it, so 2
                    ' decimals give the format "N2".
                    .Item("le_dramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                    .Item("le_dramt").SortMode = DataGridViewColumnSortMode.NotSortable

                    .Item("le_cramt").Width = 100
                    .Item("le_cramt").HeaderText = "Cr.Amount"
                    .Item("le_cramt").DisplayIndex = 5
                    .Item("le_cramt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Item("le_cramt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Item("le_cramt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                    .Item("le_cramt").SortMode = DataGridViewColumnSortMode.NotSortable

                    .Item("le_rem").Width = 175
                    .Item("le_rem").HeaderText = "Remark"
                    .Item("le_rem").DisplayIndex = 6
                    .Item("le_rem").SortMode = DataGridViewColumnSortMode.NotSortable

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
                    CType(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3

                    ' Without profit centres, PC is hidden, the description widens and navigation
                    ' ends at Remark. With them, the total labels shift and navigation ends at PC.
                    If m_Sysc.Profitcentre = False Then
                        .Item("le_pc").Visible = False
                        .Item("ac_nm").Width = 350
                        LastCol = 6
                    Else
                        LblTotal.Left = 345
                        lblseqno.Left = 280
                        LastCol = 9
                    End If
                    .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable

                    .Item("pr_nm").Width = 125
                    .Item("pr_nm").HeaderText = "Profit Centre"
                    .Item("pr_nm").DisplayIndex = 10
                    .Item("pr_nm").ReadOnly = True
                    If m_Sysc.Profitcentre = False Then
                        .Item("pr_nm").Visible = False
                    End If
                    .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable

                    .Item("ac_untyp").Width = 40
                    .Item("ac_untyp").HeaderText = "Untyp"
                    .Item("ac_untyp").DisplayIndex = 11
                    .Item("ac_untyp").Visible = False

                    .Item("le_rc").DisplayIndex = 12
                    .Item("le_rc").Visible = False

                End With
            End With
            ' Recomputes the totals and renumbers Sn for the loaded lines.
            Calc_Total()
            DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every grid row, the new row included. Only lines with a code count toward the totals,
    ''' but every row except the new one gets its 1-based position in Sn. For example, code A with
    ''' Dr 100, a blank code with Dr 50, and code B with Cr 100 give debit 100, credit 100 and Sn 1,
    ''' 2, 3.
    ''' </summary>
    Private Sub Calc_Total()
        Try
            Dim R4 As DataGridViewRow
            Dim NetBillamt As Double = 0
            Dim rowcount As Integer = 0
            Dim TotDramt = 0.0, DrAmt As Double

            For Each R4 In DgvVehicle.Rows
                rowcount += 1
                If Not Len(Trim(RnullS(R4.Cells("le_cod").Value))) = 0 Then
                    ' Column lookup by name ignores case, so "le_DRamt" finds le_dramt.
                    DrAmt = rnull(R4.Cells("le_DRamt").Value)
                    TotDramt = TotDramt + DrAmt
                    NetBillamt = NetBillamt + rnull(R4.Cells("le_CRamt").Value)
                End If
                If Not R4.IsNewRow Then R4.Cells("le_sn").Value = rowcount

            Next R4
            LblTotal.Text = TransformN(TotDramt, 12, m_IDecpos, False, "")
            LblCramt.Text = TransformN(NetBillamt, 12, m_IDecpos, False, "")

            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    Public Sub ClearAll()
        Try
            TxtBillno.Text = ""
            TxtNar.Text = ""
            LblTotal.Text = ""
            LblCramt.Text = ""
            ' Get_Vou supplies the next voucher number. Rebinding the emptied SpDt drops Acdt from
            ' the grid until scatter runs again.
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
        ' Nothing happens unless the loaded voucher exists and the user answers Yes.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddSv(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Save is enabled only with the m_SvRight permission. The branch box starts at the
            ' default branch, and branch controls are shown only under branch accounting.
            CmdSave.Enabled = m_SvRight
            LblBc.Text = ""
            txtBc.Text = m_Sysc.DefaultBranch
            If m_Sysc.BranchAccounting Then
                LblBc.Visible = True
                txtBc.Visible = True
                lblbr.Visible = True
            End If
            Dtpdt.Value = Date.Today
        Catch
        End Try
    End Sub
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ' Every time this box gains focus the screen is cleared, so returning here drops
            ' unsaved lines.
            ClearAll()

            ' A blank or zero next number becomes 1, and that number is the cap stored in LastVou.
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = 1
            LastVou = Val(TxtVou.Text)
            ' A voucher number preset in M_Gvouno is opened once. It becomes the number and the
            ' cap, is reset to 0, and Tab fires Validating to load it.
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
            ' Leaving toward the Exit button skips the checks so the form can close.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            ' Numbers above the cap are refused. With a next number of 25, entering 26 is
            ' rejected, 25 starts a new voucher and 1 to 24 load existing ones.
            If Val(TxtVou.Text) > LastVou Then
                e.Cancel = True
                Exit Sub
            End If
            ' Text that Val reads as 0, such as "0" or "abc", becomes voucher 1.
            If Val(TxtVou.Text) = 0 Then TxtVou.Text = "1"

            RctDataFn.GetSv(Val(TxtVou.Text), RctData, SpDt, DbService1)

            If Not RctData.VouExists Then
                Editing = False
            Else : Editing = True
            End If
            scatter()
        Catch
            ' A failed load keeps focus in the voucher box.
            e.Cancel = True
        End Try
    End Sub
    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The date must fall inside the accounting period; both bounds are allowed.
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then
                e.Cancel = True
                Exit Sub
            End If
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        ' Errors skip to the next statement, so later steps still run after a failed one.
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()
        ' A blank Ref.No. takes the bill number from the header.
        If e.ColumnIndex = 3 Then
            If Len(Trim(RnullS(DgvVehicle.Item(3, e.RowIndex).Value))) = 0 Then

                DgvVehicle.Item(3, e.RowIndex).Value = Trim(TxtBillno.Text)

            End If
        End If
        ' This test reads the current cell, not the edited one. A nonzero debit clears the credit,
        ' otherwise the debit is cleared, so each line holds one side. For example, typing 200 as
        ' debit blanks the credit and reformats 200 through TransformN.
        If DgvVehicle.CurrentCell.ColumnIndex = 4 Or DgvVehicle.CurrentCell.ColumnIndex = 5 Then
            If Not rnull(DgvVehicle.Item(4, e.RowIndex).Value) = 0 Then

                DgvVehicle.Item(5, e.RowIndex).Value = ""

            Else : DgvVehicle.Item(4, e.RowIndex).Value = ""

            End If
            DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(e.ColumnIndex, e.RowIndex).Value), 12, m_IDecpos, False, "")
        End If
        ' Tab then Up puts the cursor on the next column of the same line. The last column sends
        ' Home, and the code column goes Up and Right.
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
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            ' Read-only cells (Sn, Description, Profit Centre) are skipped with Tab. The exception
            ' is just after Left arrow, which sets TxtVou.Tag to "Y"; the Tag is cleared on every
            ' cell entry, so that exception lasts one move.
            If DgvVehicle.CurrentCell.ReadOnly Then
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
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""

            ' A nonzero amount on a line without an account code is refused.
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And Not rnull(e.FormattedValue) = 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf e.ColumnIndex = 3 Then
                If Len(Trim(CStr(e.FormattedValue))) = 0 Then
                    DgvVehicle.Item(3, e.RowIndex).Value = Trim(TxtBillno.Text)
                End If
            ElseIf e.ColumnIndex = 9 Then
                If Len(Trim(CStr(e.FormattedValue))) = 0 Then Exit Sub
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Profitdata.PrExists = False Then
                    If Len(Trim(CStr(e.FormattedValue))) <> 0 Then
                        LblError.Text = CStr(e.FormattedValue)
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Not Len(Trim(LblError.Text)) = 0 Then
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
            ElseIf e.ColumnIndex = 1 Then
                ' Typing "." as a code ends line entry and jumps to the narration.
                If Trim(CStr(e.FormattedValue)) = "." Then
                    TxtNar.Focus()
                    Exit Sub
                End If
                If Len(Trim(CStr(e.FormattedValue))) = 0 Then Exit Sub
                ' Unknown codes are handled like profit centres. A known account writes its code,
                ' its name in column 2 and its untyp in column 11.
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                If Acdata.Acexists = False Then
                    If Len(Trim(CStr(e.FormattedValue))) <> 0 Then
                        LblError.Text = CStr(e.FormattedValue)
                        m_ACSrch(LblError, "")
                        DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Not Len(Trim(LblError.Text)) = 0 Then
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
    ''' Shows a message for a value the bound column rejects; cancelling the event keeps the user in
    ''' the cell.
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
        Calc_Total()
    End Sub
    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then
                    Exit Sub
                End If
            End If

            If e.KeyCode = Keys.Left Then
                TxtVou.Tag = "Y"
            End If

            ' F3 here works when the cell is selected but not in edit; during editing CellKeyDown
            ' handles F3.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Not Len(Trim(LblError.Text)) = 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                    LblError.Text = RnullS(DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(9, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Not Len(Trim(LblError.Text)) = 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                End If
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter on the code or PC column goes Up, unless on the last row, then Right. This
                ' is the same move CellEndEdit makes after the grid steps down.
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 9 Then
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
    ''' Attached to the grid's editing TextBox. F3 runs the search chosen by sSrchFlg, writes the
    ''' result to both the cell and the TextBox, and sends Tab to commit it.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Exit Sub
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
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox between cells, so each RemoveHandler before AddHandler
    ''' keeps a single subscription. The handlers stay attached in other columns, but sSrchFlg is
    ''' reset to "" so F3 there does nothing.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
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
            If DgvVehicle.CurrentCell.ColumnIndex = 9 Then
                If TypeOf e.Control Is TextBox Then
                    sSrchFlg = "P"
                    RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                    RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                    AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                End If
            End If

            If DgvVehicle.CurrentCell.ColumnIndex = 6 Then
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
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub DgvVehicle_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvVehicle.RowsAdded
        Try

        Catch ex As Exception
        End Try
    End Sub
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' Numbers the row on entry, including the new row, so a fresh line shows its Sn before
            ' Calc_Total runs.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub
    Private Sub FraCol_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub lblbr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblbr.Click

    End Sub
    Private Sub DgvVehicle_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellContentClick

    End Sub
End Class
