' Edits purchase vouchers: a header with a credit account of type "1", a branch, dates, narration
' and remark, plus a grid of debit lines, each with an account code, an amount and an optional
' profit centre. Leaving TxtVou loads that number through GetPuVou into RctData and SpDt, and
' scatter copies the header to the controls and rebuilds the grid table. While lines are typed,
' CellValidating looks up codes, Calc_Total renumbers lines and totals the amounts, and SendKeys
' moves the cursor. Save sends the header and the grid's XML to AddPuVou with editdata 0 or 1;
' Delete sends editdata 2; both then call ClearAll.
Imports System.ComponentModel
Public Class PuVou

    Private DbService1 As New ClassServer
    ''' <summary>
    ''' Grid column index where a line's entry ends: 3 (amount) without profit centres, 6 (PC) with
    ''' them. Set in scatter; CellEndEdit and KeyDown send Home when the cursor leaves this column.
    ''' </summary>
    Private LastCol As Integer
    Private Billrow As Integer
    Private Crow As Integer
    Private Ccol As Integer
    Private Esc As Boolean
    ''' <summary>
    ''' "A" while the editing box belongs to the code column and "P" for the PC column.
    ''' EditingControlShowing sets it, CellKeyDown reads it on F3 and then clears it.
    ''' </summary>
    Private sSrchFlg As String
    ''' <summary>
    ''' True when the voucher number typed in TxtVou already exists; scatter copies header fields
    ''' only in that case.
    ''' </summary>
    Private Editing As Boolean
    ''Classes
    Private Acdata As New ClassAcmas
    Private Brdata As New ClassBrmas
    ''Class Function
    Private BrdataFn As New ClassBrmasFn
    Private AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' Header of the voucher on screen, filled by GetPuVou. Its VouExists decides the editdata sent
    ''' on save and whether Delete runs at all.
    ''' </summary>
    Private RctData As New ClassPUVou
    Private RctDataFn As New ClassPuVouFn
    Private Profitdata As New ClassPrmas
    Private ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' SpDt receives the stored detail lines from GetPuVou and is also the empty grid source that
    ''' ClearAll binds.
    ''' </summary>
    Private SpDt, ColDt As New DataTable
    Private Pbilldt As New DataTable
    Private RtcColDt As New DataTable
    ''' <summary>
    ''' Grid data source, rebuilt by scatter with every column typed as String.
    ''' </summary>
    Private Acdt As New DataTable
    ''' <summary>
    ''' Highest voucher number TxtVou_Validating accepts. It is taken from the number in TxtVou each
    ''' time that box gets focus.
    ''' </summary>
    Dim LastVou As Double
    Private M_VehRDt As New DataTable
    Public Shared i As Integer


    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then
                ' The search is limited to ac_typ='1', the same type that txtcode_Validating
                ' requires.
                ModuleSrch.m_ACSrch(txtcode, "ac_typ='1'")
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Turning off automatic validation keeps this form's cancelling Validating handlers
            ' from running while it is torn down.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter acts as Tab except on buttons and grids, where Enter keeps its own role;
                ' the grid's Enter is handled in DgvVehicle_KeyDown.
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Or TypeOf Me.ActiveControl Is DataGrid Then
                Else
                    SendKeys.Send("{tab}")
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' The credit account must be non-blank, exist and have type "1"; each failure cancels and
    ''' keeps focus here. GetAcmas writes into Acdata, the same object the grid's code lookup uses,
    ''' so Acdata holds whichever code was looked up last.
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
            If Acdata.Actyp <> "1" Then  'Not account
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
                ModuleSrch.m_SrchBranch(txtBc)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The branch must be non-blank and exist. Unlike txtcode, an exception here is swallowed
    ''' without cancelling.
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
    ''' Steps run in order: serialise the grid lines, check the code and branch, total, fill
    ''' RctData, pass the header and XML to AddPuVou, then clear the form for the next number.
    ''' </summary>
    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try
            Dim sw As New System.IO.StringWriter()
            Dim sw1 As New System.IO.StringWriter()
            ' The grid table is written to XML before the blank checks and before Calc_Total
            ' renumbers Sn, so the saved lines carry the Sn values the grid held when Save was
            ' clicked. Renaming the table to "Table" sets the element name wrapping each row in
            ' that XML, and hidden columns are written too; the blank line is left out.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(sw)
            If Len(Trim(txtcode.Text)) = 0 Then
                MessageBox.Show("Code Blank ! Cannot Save")
                Exit Sub
            End If
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If
            ' Refreshes LblTotal so LeAmt is the grid total at save time. For example, lines of
            ' 100 and 250.5 give 350.5.
            Calc_Total()
            RctData.Accod = Trim(txtcode.Text)
            RctData.LeAmt = Val(LblTotal.Text)
            RctData.Bdt = Format(DtpBdt.Value, "yyyy/MM/dd")
            ' An existing voucher is sent with editdata 1, and the fields set only in the Else
            ' branch keep what GetPuVou loaded. A new voucher takes its closing date from the
            ' voucher date and gets empty flag fields.
            If RctData.VouExists = True Then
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
            RctData.Lern = Trim(txtRem.Text)
            ' Taken from column 1 (le_cod) of the first grid row, so it is the first line's
            ' account code.
            RctData.Leopc = Trim(RnullS(DgvVehicle.Item(1, 0).Value))
            ' Val reads the leading number, so "12a" is saved as voucher 12.
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = sw.ToString
            ''''''''''''save master
            RctDataFn.AddPuVou(RctData, RctData.Det, DbService1)
            Call ClearAll()
            TxtVou.Focus()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' The header is copied only for an existing voucher; for a new number, the code, branch and
    ''' dates keep what is on screen. The grid table is always rebuilt in a fixed column order, and
    ''' the other handlers rely on those indexes: 1 code, 2 name, 3 amount, 6 PC, 7 PC name, 8
    ''' Untyp.
    ''' </summary>
    Sub scatter()
        Try
            If Editing = True Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                TxtNar.Text = Trim(RnullS(RctData.Nar))
                txtRem.Text = Trim(RnullS(RctData.Lern))
                txtcode.Text = Trim(RnullS(RctData.Accod))
                ' CDate reads the date with its time of day, which Mono's picker text refuses.
                DtpBdt.Value = CDate(RctData.Bdt)
                LblCabank.Text = Trim(RnullS(RctData.Acnm))
                ' The branch fields are only ever made visible here and never hidden, following
                ' the branch-accounting setting.
                If m_Sysc.BranchAccounting = True Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value = RctData.Ledt
            End If
            ' A new table each time stops the previous voucher's lines from showing; Clear on the
            ' fresh table has nothing to remove.
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New Data.DataColumn("le_sn", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_cod", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("ac_nm", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_amt", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_cdt", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_flg", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_pc", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("pr_nm", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("ac_untyp", GetType(System.String)))
            Acdt.Columns.Add(New Data.DataColumn("le_rc", GetType(System.String)))

            ' SpDt is filled by GetPuVou. For a new voucher it may be empty, and the grid then
            ' starts with its blank line only.
            For Each dRow As DataRow In SpDt.Rows
                ' The amount goes through TransformN with width 12 and m_IDecpos places, the same
                ' call Calc_Total uses for the total.
                Acdt.Rows.Add(rnull(dRow("le_sn")), RnullS(dRow("le_cod")), RnullS(dRow("ac_nm")), TransformN(rnull(dRow("le_amt")), 12, m_IDecpos, False, ""), dRow("le_cdt"), RnullS(dRow("le_flg")), RnullS(dRow("le_pc")), RnullS(dRow("pr_nm")), RnullS(dRow("ac_untyp")), RnullS(dRow("le_rc")))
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
                .Item("le_amt").Width = 100
                .Item("le_amt").HeaderText = "Dr.Amount"
                .Item("le_amt").DisplayIndex = 3
                .Item("le_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Item("le_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Str puts a leading space before a positive number, and LTrim removes it, so 2
                ' places give the format "N2", not "N 2".
                .Item("le_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_amt").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("le_cdt").Width = 70
                .Item("le_cdt").HeaderText = "Cl.Date"
                .Item("le_cdt").DisplayIndex = 4
                .Item("le_cdt").Visible = False
                .Item("le_flg").Width = 10
                .Item("le_flg").HeaderText = "Flg"
                .Item("le_flg").DisplayIndex = 5
                .Item("le_flg").Visible = False
                .Item("le_pc").Width = 40
                .Item("le_pc").HeaderText = "PC"
                .Item("le_pc").DisplayIndex = 6
                CType(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3
                ' Without profit centres, the PC and its name are hidden, the description widens
                ' to 350 and entry ends at the amount (LastCol 3). With them, the total labels
                ' move left and entry ends at PC (LastCol 6).
                If m_Sysc.Profitcentre = False Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 3
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    LastCol = 6
                End If
                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("pr_nm").Width = 125
                .Item("pr_nm").HeaderText = "Profit Centre"
                .Item("pr_nm").DisplayIndex = 7
                .Item("pr_nm").ReadOnly = True
                If m_Sysc.Profitcentre = False Then .Item("pr_nm").Visible = False
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable
                .Item("ac_untyp").Width = 40
                .Item("ac_untyp").HeaderText = "Untyp"
                .Item("ac_untyp").DisplayIndex = 8
                .Item("ac_untyp").Visible = False
                .Item("le_rc").DisplayIndex = 9
                .Item("le_rc").Visible = False

            End With

            Calc_Total()
            DgvVehicle.Tag = "" '''reset navigation

        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try

    End Sub
    ''' <summary>
    ''' Walks every grid row and counts each one, the blank new row included. Only rows with a
    ''' non-blank code add their amount, and the count is written to Sn on committed rows only. For
    ''' example, rows (A, 100), (blank, 50) and (B, 25) give Sn 1, 2, 3 and a total of 125. On an
    ''' exception, LblTotal keeps its previous value.
    ''' </summary>
    Private Sub Calc_Total()
        Try
            Dim itm As Integer = 0
            Dim nettamt As Double = 0
            Dim Xamt As Double
            For Each rw As DataGridViewRow In DgvVehicle.Rows
                itm += 1
                If Len(Trim(RnullS(rw.Cells("le_cod").Value))) <> 0 Then
                    Xamt = rnull(rw.Cells("le_amt").Value)
                    nettamt += Xamt
                End If
                If Not rw.IsNewRow Then rw.Cells("le_sn").Value = itm
            Next

            ' LblTotal is what Save reads as the voucher amount.
            LblTotal.Text = TransformN(nettamt, 12, m_IDecpos, False, "")
            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Only the narration, remark, voucher number and grid are reset; txtcode, txtBc, both dates
    ''' and RctData are left as they were.
    ''' </summary>
    Sub ClearAll()
        Try
            TxtNar.Text = ""
            txtRem.Text = ""
            ' This number becomes LastVou the next time TxtVou gets focus.
            TxtVou.Text = RctDataFn.Get_Vou(DbService1)
            SpDt.Clear() '''Clear Grid
            ' The grid shows the emptied SpDt until scatter binds a fresh Acdt.
            DgvVehicle.DataSource = SpDt
        Catch ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the voucher on screen: its save is sent with editdata 2, which removes the voucher.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' RctData reflects the number last validated in TxtVou, so nothing happens unless that
        ' voucher was found.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.Bdt = Format(DtpBdt.Value, "yyyy/MM/dd")
        RctData.editdata = 2
        ' No detail XML is sent with a delete.
        RctDataFn.AddPuVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The save button follows m_PuRight, the branch defaults from the system settings, and the
    ''' posting date starts at today.
    ''' </summary>
    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CmdSave.Enabled = m_PuRight
            LblBc.Text = ""
            txtcode.Text = ""
            txtBc.Text = m_Sysc.DefaultBranch
            LblCabank.Text = ""
            If m_Sysc.BranchAccounting = True Then
                LblBc.Visible = True
                txtBc.Visible = True
                lblbr.Visible = True
            End If
            Dtpdt.Value = Date.Today
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each time the box gets focus, the form is cleared and refilled with the number from Get_Vou,
    ''' so returning here drops any unsaved lines. That number, or 1 if it reads as 0, becomes
    ''' LastVou. For example, if Get_Vou gives 15, typing 16 is refused, 15 opens voucher 15 if it
    ''' is not stored, and 7 loads voucher 7.
    ''' </summary>
    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            Call ClearAll()
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = 1
            End If
            LastVou = Val(TxtVou.Text)
            ' A number left in M_Gvouno is used once: it replaces the number in the box and raises
            ' LastVou to itself, then is reset to 0 so the next focus ignores it. The Tab moves
            ' focus on, which runs TxtVou_Validating to load it.
            If M_Gvouno > 0 Then
                LastVou = M_Gvouno
                M_Gvouno = 0 ''reset
                TxtVou.Text = LastVou
                SendKeys.Send("{TAB}")
            End If
        Catch
        End Try
    End Sub

    Private Sub TxtVou_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            ' Moving to the exit button skips the checks so the form can close with a blank or
            ' refused number.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            ' Numbers above LastVou are refused, so a voucher cannot be opened past the number
            ' offered on focus.
            If Val(TxtVou.Text) > LastVou Then ''Invalid Vou
                e.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = 1
            End If
            ' GetPuVou fills both RctData and SpDt. Editing then follows VouExists, and scatter
            ' shows the result; any exception on the way cancels the move.
            RctDataFn.GetPuVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If RctData.VouExists = False Then
                Editing = False
            Else
                Editing = True
            End If
            Call scatter()
        Catch
            e.Cancel = True
        End Try
    End Sub

    Private Sub Dtpdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The posting date must lie within the accounting year, both ends included; otherwise
            ' focus stays on the picker.
            If Dtpdt.Value < m_Sysc.AcStartDate Or Dtpdt.Value > m_Sysc.AcEndDate Then
                e.Cancel = True
                Exit Sub
            End If
        Catch
        End Try
    End Sub
    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit
        ' Each failing statement below is skipped and the next one runs.
        On Error Resume Next
        ' Mono raises no RowValidating, so the totals are kept here as each cell is left.
        Calc_Total()

        ' The amount text is passed through TransformN again after each edit of column 3.
        If DgvVehicle.CurrentCell.ColumnIndex = 3 Then DgvVehicle.Item(3, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(3, e.RowIndex).Value), 12, m_IDecpos, False, "")
        ' After Enter has moved the cursor down a row, Tab then Up lands one column right on the
        ' same line. Leaving LastCol sends Home to the first column of the line the cursor is on,
        ' and leaving the code column goes Up then Right, to the next column of the edited line.
        If (e.ColumnIndex >= 2) And (e.ColumnIndex < LastCol) Then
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
    ''' Read-only cells (Sn, Description, Profit Centre) are passed with a Tab. The exception is a
    ''' cell reached after Left was pressed (TxtVou.Tag "Y"), so moving left can still stop on them.
    ''' The tag is cleared on every cell entry.
    ''' </summary>
    Private Sub DgvVehicle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEnter
        Try
            If DgvVehicle.CurrentCell.ReadOnly = True Then
                If TxtVou.Tag <> "Y" Then SendKeys.Send("{Tab}")
            End If
            TxtVou.Tag = "" '''Reset navigating Status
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
    ''' LblError text is cleared and reused as the search box's input and output for lookups.
    ''' </summary>
    Private Sub DgvVehicle_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvVehicle.CellValidating
        Try
            LblError.Text = ""
            If e.ColumnIndex = 3 Then
                ' An amount is refused on a line that has no account code.
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' A blank PC is allowed. An unknown one opens the profit-centre search seeded with the
            ' typed text, writes the choice into the cell, and sends Enter to commit it if
            ' something was chosen; the current edit is still cancelled. A known PC puts its name
            ' in column 7.
            If e.ColumnIndex = 6 Then ''''pc
                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Profitdata.PrExists = False Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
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
                DgvVehicle.Item(7, e.RowIndex).Value = Profitdata.Prnm
                Exit Sub
            End If

            If e.ColumnIndex = 1 Then ''''Code
                ' A single "." in the code column ends line entry and jumps to the narration.
                If Trim(e.FormattedValue) = "." Then
                    TxtNar.Focus()
                    Exit Sub
                End If
                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If
                ' A line may not use the header's credit account code.
                If Trim(e.FormattedValue) = Trim(txtcode.Text) Then
                    LblError.Text = "Duplicate Code"
                    e.Cancel = True
                    Exit Sub
                End If

                ' An unknown code opens the account search the same way as for PC. A known one
                ' fills columns 1, 2 and 8 from Acdata, replacing whatever the header lookup left
                ' there.
                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                If Acdata.Acexists = False Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        ModuleSrch.m_ACSrch(LblError, "")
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
                DgvVehicle.Item(8, e.RowIndex).Value = Acdata.Acuntyp
            End If


        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Bad data is refused and reported in LblError rather than through the grid's default error
    ''' dialog.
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
    ''' Where the runtime raises this event, the totals are computed again when a row is left.
    ''' </summary>
    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        Call Calc_Total()
    End Sub
    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        ' Escape is left to the grid's default handling.
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try

            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then
                    Exit Sub
                End If
            End If

            ' Marks the next cell entry so CellEnter does not Tab past a read-only cell.
            If e.KeyCode = Keys.Left Then
                TxtVou.Tag = "Y"
            End If

            ' F3 on a code or PC cell that is not being edited opens the matching search. Keys
            ' typed while a cell is being edited go to its editing box and are handled in
            ' CellKeyDown.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    ModuleSrch.m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = 6 Then
                    LblError.Text = RnullS(DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value)
                    ModuleSrch.m_SrchPROFIT(LblError)
                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                ' On the code or PC column, Up undoes the grid's own move down, which does not
                ' happen on the last row, and Right moves on. Amount-range columns use Tab then
                ' Up, and LastCol goes Home.
                If (DgvVehicle.CurrentCell.ColumnIndex = 1) Or (DgvVehicle.CurrentCell.ColumnIndex = 6) Then
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                    SendKeys.Send("{RIGHT}")
                ElseIf (DgvVehicle.CurrentCell.ColumnIndex > 2) And (DgvVehicle.CurrentCell.ColumnIndex < LastCol) Then
                    SendKeys.Send("{TAB}")
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then SendKeys.Send("{UP}")
                ElseIf DgvVehicle.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the code and PC editing boxes. On F3, sSrchFlg picks the search, the result is
    ''' written both to the cell and to the box being edited, and Tab moves on. The flag is then
    ''' cleared, so a second F3 does nothing until editing starts again.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Exit Sub
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    ModuleSrch.m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    ModuleSrch.m_SrchPROFIT(LblError)
                    DgvVehicle.Item(6, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                End If
                sSrchFlg = ""
            End If
        Catch
        End Try
    End Sub
    Private Sub CellKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private m_EditingRow As Integer
    Private m_EditCol As Integer

    ''' <summary>
    ''' The grid may reuse one TextBox across columns, so each handler is removed before being added
    ''' to keep it from firing twice. A handler left attached while the box edits another column
    ''' finds sSrchFlg empty and does nothing.
    ''' </summary>
    Private Sub DgvVehicle_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvVehicle.EditingControlShowing
        Try
            m_EditingRow = DgvVehicle.CurrentRow.Index
            m_EditCol = DgvVehicle.CurrentCell.ColumnIndex
            sSrchFlg = ""
            If DgvVehicle.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "A"
                RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
                RemoveHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                AddHandler CType(e.Control, TextBox).GotFocus, AddressOf SkipSlno
            End If
            If DgvVehicle.CurrentCell.ColumnIndex = 6 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "P"
                RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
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
    ''' <summary>
    ''' Puts the line number on the entered row, the new row included, which Calc_Total skips when
    ''' numbering.
    ''' </summary>
    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub

    Private Sub Framain_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Framain.Enter

    End Sub

    Private Sub lblaccountmaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblaccountmaster.Click

    End Sub


    Private Sub TxtVou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVou.TextChanged

    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub
End Class
