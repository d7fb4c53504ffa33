' Enters, edits and deletes vouchers made of a branch, a date, a voucher number and a grid of
' debit lines, each holding an account code, an amount and an optional profit centre code. Focus
' on the voucher number clears the form and takes a number from RctDataFn.Get_Vou, which becomes
' the highest number the field accepts. Validating that number loads any existing voucher into
' SpDt, and scatter rebuilds those rows as the string table Acdt bound to the grid. Cell
' validation looks up accounts and profit centres and opens search dialogs, using LblError to
' carry text, when a code is not found. Saving writes the grid rows as XML and passes them with
' the header to RctDataFn.AddCLVou, whose editdata flag chooses insert, update or delete.
Imports System.IO
Public Class CLVou
    Public Shared i As Integer
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Index of the last editable grid column. scatter sets it to 3 when profit centres are off, so
    ''' the amount is last, or to 4 when they are on; the Enter-key navigation in CellEndEdit and
    ''' KeyDown wraps to the first column after this one.
    ''' </summary>
    Dim LastCol As Integer
    Dim Billrow As Integer
    Dim Crow As Integer
    Dim Ccol As Integer
    ''' <summary>
    ''' Set by the voucher-number validation when GetCLVou finds an existing voucher; scatter only
    ''' copies the stored branch and date onto the screen when it is True.
    ''' </summary>
    Dim Esc As Boolean
    ''' <summary>
    ''' Search mode of the cell being edited: "A" for account code (column 1), "P" for profit centre
    ''' (column 4), or empty. CellKeyDown reads it and clears it after one search.
    ''' </summary>
    Dim sSrchFlg As String
    Dim Editing As Boolean
    Dim Acdata As New ClassAcmas
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim AcdataFn As New ClassAcmasFn
    Dim RctData As New ClassCLVou
    Dim RctDataFn As New ClassCLVouFn
    Dim Profitdata As New ClassPrmas
    Dim ProfitDataFn As New ClassPrmasFn
    ''' <summary>
    ''' Detail rows of the loaded voucher, filled by GetCLVou; scatter copies them into Acdt for
    ''' display.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim ColDt As New DataTable
    Dim Pbilldt As New DataTable
    Dim RtcColDt As New DataTable
    Dim Acdt As New DataTable
    ''' <summary>
    ''' Upper bound for the voucher number field. It is taken from the number Get_Vou returns, or
    ''' from M_Gvouno when one is pending.
    ''' </summary>
    Dim LastVou As Double
    ''' <summary>
    ''' Grid rows as saved, written to XML in CmdSave_Click_1.
    ''' </summary>
    Dim M_VehRDt As New DataTable
    Dim m_EditingRow As Integer
    Dim m_EditCol As Integer

    Private Sub RctVou_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Turning off validation first lets the form close even when a Validating handler
            ' would cancel, for example when the voucher number is blank.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
        Catch
        End Try
    End Sub

    Private Sub RctVou_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter acts as Tab for ordinary inputs. Buttons keep Enter for clicking, and
                ' grids keep it for their own row and column navigation.
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Or TypeOf Me.ActiveControl Is DataGrid Then Exit Sub
                SendKeys.Send("{tab}")
            End If
        Catch
        End Try
    End Sub

    Private Sub RctVou_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub
    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        Try
            If e.KeyCode = Keys.F3 Then m_SrchBranch(txtBc)
        Catch
        End Try
    End Sub
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        Try
            ' A blank or unknown branch code cancels validation, which keeps focus in the field.
            ' Only a found branch has its name shown.
            If Len(Trim(txtBc.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If
            BrdataFn.GetBrmas(Trim(txtBc.Text), Brdata, DbService1)
            If Not Brdata.BrExists Then
                e.Cancel = True
                Exit Sub
            End If
            LblBc.Text = Brdata.Brnm
        Catch
        End Try
    End Sub

    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Dim stw As New StringWriter
        Dim Writer As New StringWriter
        Try

            ' The grid's lines less the blank one are serialised as the voucher detail. WriteXml
            ' needs a table name, so it is set to "Table" before writing.
            M_VehRDt = FilledLines(DgvVehicle.DataSource)
            M_VehRDt.TableName = "Table"
            M_VehRDt.WriteXml(stw)

            ' The branch check runs after the XML has been built, but nothing is sent before it.
            If Len(Trim(txtBc.Text)) = 0 Then
                MessageBox.Show("Branch  Blank ! Cannot Save")
                Exit Sub
            End If
            ' Refreshes the serial numbers and the total label before the header is saved.
            Calc_Total()
            ' editdata tells AddCLVou what to do: 1 updates the loaded voucher, 0 inserts a new
            ' one, and cmdDelete_Click sends 2 to delete.
            If RctData.VouExists Then
                RctData.editdata = 1
            Else
                RctData.editdata = 0
            End If
            RctData.Brcod = Trim(txtBc.Text)
            RctData.Ledt = Dtpdt.Value()
            ' Val turns the text into a number, so text such as "12a" is saved as voucher 12.
            RctData.Vouno = Val(TxtVou.Text)
            RctData.Det = stw.ToString
            RctDataFn.AddCLVou(RctData, RctData.Det, DbService1)
            ' Resets the form to a fresh voucher number. Focusing TxtVou then runs ClearAll again
            ' through its GotFocus handler.
            ClearAll()
            TxtVou.Focus()
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub
    Public Sub scatter()
        Try
            ' Branch and date are only copied back for an existing voucher. A new number keeps
            ' whatever branch and date are already on screen.
            If Editing Then
                txtBc.Text = RctData.Brcod
                LblBc.Text = RctData.Brnm
                If m_Sysc.BranchAccounting Then
                    LblBc.Visible = True
                    txtBc.Visible = True
                End If
                Dtpdt.Value() = RctData.Ledt
            End If

            ' Every column is typed String, so amounts are held already formatted by TransformN
            ' with m_IDecpos decimals. Other handlers reach these columns by index, so this order
            ' (0 sn, 1 code, 2 name, 3 amount, 4 profit centre, 5 profit centre name) must not
            ' change.
            Acdt = New DataTable
            Acdt.Clear()
            Acdt.Columns.Add(New Data.DataColumn("le_sn", GetType(String)))
            Acdt.Columns.Add(New Data.DataColumn("le_cod", GetType(String)))
            Acdt.Columns.Add(New Data.DataColumn("ac_nm", GetType(String)))
            Acdt.Columns.Add(New Data.DataColumn("le_amt", GetType(String)))
            Acdt.Columns.Add(New Data.DataColumn("le_pc", GetType(String)))
            Acdt.Columns.Add(New Data.DataColumn("pr_nm", GetType(String)))
            For Each drw As DataRow In SpDt.Rows
                Acdt.Rows.Add(rnull(drw.Item("le_sn")), RnullS(drw.Item("le_cod")), RnullS(drw.Item("ac_nm")), TransformN(rnull(drw.Item("le_amt")), 12, m_IDecpos, False, ""), RnullS(drw.Item("le_pc")), RnullS(drw.Item("pr_nm")))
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

                ' Account codes are limited to 15 characters in the editor, and profit centre
                ' codes to 3 below.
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
                ' Builds a standard numeric format string. For example, with m_IDecpos = 2 it
                ' gives "N2".
                .Item("le_amt").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
                .Item("le_amt").SortMode = DataGridViewColumnSortMode.NotSortable

                .Item("le_pc").Width = 40
                .Item("le_pc").HeaderText = "PC"
                .Item("le_pc").DisplayIndex = 4
                CType(DgvVehicle.Columns("le_pc"), DataGridViewTextBoxColumn).MaxInputLength = 3
                ' With profit centres off, both profit centre columns are hidden, the description
                ' widens to use the space and the amount becomes the last column. With them on,
                ' the total and sequence labels are moved left.
                If m_Sysc.Profitcentre = False Then
                    .Item("le_pc").Visible = False
                    .Item("ac_nm").Width = 350
                    LastCol = 3
                Else
                    LblTotal.Left = 345
                    lblseqno.Left = 280
                    LastCol = 4
                End If
                .Item("le_pc").SortMode = DataGridViewColumnSortMode.NotSortable

                .Item("pr_nm").Width = 125
                .Item("pr_nm").HeaderText = "Profit Centre"
                .Item("pr_nm").DisplayIndex = 5
                .Item("pr_nm").ReadOnly = True
                If m_Sysc.Profitcentre = False Then
                    .Item("pr_nm").Visible = False
                End If
                .Item("pr_nm").SortMode = DataGridViewColumnSortMode.NotSortable

            End With
            Calc_Total()
            DgvVehicle.Tag = ""
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Walks every grid row, including the blank new row at the end. It counts each row for
    ''' numbering and adds the amount only where the code is not blank. For example, rows (A, 100),
    ''' (blank, 50) and (B, 25.5) give a total of 125.5 and serial numbers 1, 2, 3.
    ''' </summary>
    Private Sub Calc_Total()
        Dim i As Integer
        Try

            Dim Debit As Double
            Dim LDbt As Double
            For Each row As DataGridViewRow In DgvVehicle.Rows
                i = i + 1

                If Len(Trim(RnullS(row.Cells("le_cod").Value))) <> 0 Then
                    LDbt = rnull(row.Cells("le_amt").Value)
                    Debit = Debit + LDbt

                End If
                ' The new row is still counted in i but gets no serial number, so an uncommitted
                ' line is never numbered.
                If Not row.IsNewRow Then row.Cells("le_sn").Value = i
            Next
            LblTotal.Text = TransformN(Debit, 12, m_IDecpos, False, "")
            DgvVehicle.Tag = ""
        Catch
        End Try
    End Sub
    Public Sub ClearAll()
        Try
            ' Takes the voucher number from Get_Vou and empties SpDt. Rebinding the grid to SpDt
            ' drops the Acdt table that scatter bound.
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
        ' Only a voucher that was loaded, and so exists, can be deleted. The detail string is
        ' empty because no lines are written.
        If Not RctData.VouExists Then Exit Sub
        If MsgBox("Delete this voucher ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        RctData.Vouno = Val(TxtVou.Text)
        RctData.editdata = 2
        RctDataFn.AddCLVou(RctData, "", DbService1)
        Call ClearAll()
        TxtVou.Focus()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub RctVou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            LblBc.Text = ""
            txtBc.Text = m_Sysc.DefaultBranch
            ' Branch controls stay hidden unless branch accounting is on. When it is off, the
            ' default branch in txtBc is still what gets saved.
            If m_Sysc.BranchAccounting Then LblBc.Visible = True : txtBc.Visible = True : lblbr.Visible = True
            Dtpdt.Value() = Date.Today()
        Catch
        End Try
    End Sub

    Private Sub TxtVou_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVou.GotFocus
        Try
            ' Each time focus enters the voucher number, any unsaved grid is discarded and a fresh
            ' number is fetched.
            ClearAll()
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = 1
            End If

            LastVou = Val(TxtVou.Text)
            ' M_Gvouno is a pending voucher number set from outside this form. It is used once,
            ' reset to 0, and then Tab moves on so the voucher loads at once through validation.
            If M_Gvouno > 0 Then
                LastVou = M_Gvouno
                M_Gvouno = 0
                TxtVou.Text = LastVou
                SendKeys.Send("{TAB}")
            End If
        Catch
        End Try
    End Sub

    Private Sub TxtVou_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVou.Validating
        Try
            ' Skips validation when Exit is the target, so a bad number does not block leaving the
            ' form.
            If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
            If Len(Trim(TxtVou.Text)) = 0 Then
                e.Cancel = True
                Exit Sub
            End If

            ' Numbers above LastVou are refused. For example, if Get_Vou returned 57, typing 60
            ' cancels and keeps focus, while 12 loads voucher 12 if it exists or starts a new one.
            If Val(TxtVou.Text) > LastVou Then
                e.Cancel = True
                Exit Sub
            End If
            If Val(TxtVou.Text) = 0 Then
                TxtVou.Text = "1"
            End If

            ' Fills RctData and SpDt for this number. VouExists then decides between edit mode and
            ' new mode.
            RctDataFn.GetCLVou(Val(TxtVou.Text), RctData, SpDt, DbService1)
            If Not RctData.VouExists Then
                Editing = False
            Else
                Editing = True
            End If
            scatter()
        Catch
            ' Any failure while loading or displaying keeps focus in the voucher number field.
            e.Cancel = True
        End Try
    End Sub

    Private Sub Dtpdt_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Dtpdt.Validating
        Try
            ' The voucher date must fall within the accounting period from AcStartDate to
            ' AcEndDate, inclusive. A date outside it cancels validation.
            If Dtpdt.Value() < m_Sysc.AcStartDate Or Dtpdt.Value() > m_Sysc.AcEndDate Then
                e.Cancel = True
                Exit Sub
            End If
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.CellEndEdit

        ' Errors are ignored so a failed reformat does not stop the navigation below.
        On Error Resume Next

        ' The amount cell is rewritten as formatted text because the column holds strings.
        If DgvVehicle.CurrentCell.ColumnIndex = 3 Then
            DgvVehicle.Item(3, e.RowIndex).Value = TransformN(rnull(DgvVehicle.Item(3, e.RowIndex).Value), 12, m_IDecpos, False, "")

        End If
        ' After an edit the grid has already moved down a row on Enter. Tab then Up moves right on
        ' the same row, Home at LastCol goes to the first column of the next row, and Up then
        ' Right after the code returns to the row and steps to the next column.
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
            If Not DgvVehicle.CurrentCell.ReadOnly Then
            Else
                ' Read-only cells (serial number, description, profit centre name) are skipped by
                ' tabbing forward. The exception is when the Left arrow set TxtVou.Tag to "Y", so
                ' moving left is not pushed back to the right. The tag is cleared on every cell
                ' entry.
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
            If e.ColumnIndex = 3 Then
                ' A nonzero amount is refused on a row with no account code. A zero amount is
                ' allowed.
                If Len(Trim(RnullS(DgvVehicle.Item(1, e.RowIndex).Value))) = 0 And rnull(e.FormattedValue) <> 0 Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            If e.ColumnIndex = 4 Then
                ' A blank profit centre is accepted. An unknown one opens the profit centre
                ' search, seeded with the typed text through LblError. The chosen code is written
                ' to the cell, Enter is sent to commit it if one was picked, and this validation
                ' is still cancelled, so the new value is checked again.
                If Len(Trim(e.FormattedValue)) = 0 Then

                    Exit Sub
                End If
                ProfitDataFn.Get_Profit(Trim(RnullS(e.FormattedValue)), Profitdata, DbService1)
                If Not Profitdata.PrExists Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_SrchPROFIT(LblError)
                        DgvVehicle.Item(4, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                        DgvVehicle.RefreshEdit()
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
                ErrMsg.Clear()
                ' Fills the read-only profit centre name column (index 5) from the lookup.
                DgvVehicle.Item(5, e.RowIndex).Value = Profitdata.Prnm

                Exit Sub
            End If
            If e.ColumnIndex = 1 Then
                ' Typing "." as an account code ends line entry and moves focus to Save.
                If Trim(e.FormattedValue) = "." Then
                    CmdSave.Focus()
                    Exit Sub
                End If

                If Len(Trim(e.FormattedValue)) = 0 Then
                    Exit Sub
                End If

                AcdataFn.GetAcmas(RnullS(e.FormattedValue), Acdata)
                ' Only accounts whose Actyp is "4" are accepted here, and the search dialog is
                ' limited to the same type with the filter AC_TYP='4'.
                If Not Acdata.Acexists Or Not Acdata.Actyp = "4" Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        LblError.Text = e.FormattedValue
                        m_ACSrch(LblError, "AC_TYP='4'")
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
                ' Copies the account name into the read-only description column (index 2).
                DgvVehicle.Item(2, e.RowIndex).Value = Acdata.Acnm
            End If

        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvVehicle.DataError
        Try
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
            ErrMsg.SetError(LblError, "Invalid Data Entered")
            LblError.Text = "Invalid Data Entered"
            ' Cancelling keeps the grid from raising its own error dialog for a value that does
            ' not fit the cell.
            e.Cancel = True
        Catch
        End Try
    End Sub

    Private Sub DgvVehicle_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvVehicle.RowValidating
        ' The total and serial numbers are recalculated each time the user leaves a row.
        Calc_Total()
    End Sub

    Private Sub DgvVehicle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvVehicle.KeyDown
        ' Escape is left to the grid's default handling, which cancels the cell edit.
        If e.KeyCode = Keys.Escape Then

            Exit Sub
        End If
        Try
            If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                If e.KeyCode = Keys.Escape Then

                    Exit Sub
                End If
            End If
            If e.KeyCode = Keys.Left Then
                ' Marks a leftward move so DgvVehicle_CellEnter does not tab forward past a
                ' read-only cell.
                TxtVou.Tag = "Y"
            End If
            ' F3 outside edit mode opens the account search (type 4 only) in column 1, or the
            ' profit centre search in column 4, seeded with the cell's current value.
            If e.KeyCode = Keys.F3 Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value)
                    m_ACSrch(LblError, "AC_TYP='4'")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
                If DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    LblError.Text = RnullS(DgvVehicle.Item(4, DgvVehicle.CurrentRow.Index).Value)
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(4, DgvVehicle.CurrentRow.Index).Value = LblError.Text

                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    Exit Sub
                End If
            End If


            ' Enter outside edit mode moves down a row by default. Up undoes that except on the
            ' last row, where there is no row below, and Right, Tab or Home then gives the same
            ' left-to-right movement as CellEndEdit.
            If e.KeyCode = Keys.Enter Then
                If DgvVehicle.CurrentCell.ColumnIndex = 1 Or DgvVehicle.CurrentCell.ColumnIndex = 4 Then
                    If DgvVehicle.CurrentRow.Index + 1 < DgvVehicle.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                    SendKeys.Send("{RIGHT}")

                ElseIf (DgvVehicle.CurrentCell.ColumnIndex > 2 And DgvVehicle.CurrentCell.ColumnIndex < LastCol) Then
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
    ''' KeyDown handler attached to the cell's editing TextBox. F3 runs the search chosen by
    ''' sSrchFlg, writes the result both to the grid cell and to the editor text, then tabs on.
    ''' Since sSrchFlg is cleared afterwards, a second F3 does nothing until the editor is shown
    ''' again.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Exit Sub
        End If
        Try
            If e.KeyCode = Keys.F3 Then
                If sSrchFlg = "A" Then
                    LblError.Text = sender.text
                    ' This account search passes no type filter, unlike the F3 search in grid
                    ' KeyDown and the search during cell validation.
                    m_ACSrch(LblError, "")
                    DgvVehicle.Item(1, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
                ElseIf sSrchFlg = "P" Then
                    LblError.Text = sender.text
                    m_SrchPROFIT(LblError)
                    DgvVehicle.Item(4, DgvVehicle.CurrentRow.Index).Value = LblError.Text
                    sender.text = LblError.Text
                    SendKeys.Send("{Tab}")
                    LblError.Text = ""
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
            ' The grid reuses its editing TextBox from cell to cell. Each handler is removed
            ' before it is added so it is attached once, not once per edit.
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
            If DgvVehicle.CurrentCell.ColumnIndex = 4 AndAlso TypeOf e.Control Is TextBox Then
                sSrchFlg = "P"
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
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DgvVehicle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvVehicle.RowEnter
        Try
            ' Writes the 1-based position into the serial column as a row is entered. Calc_Total
            ' later renumbers every committed row the same way.
            DgvVehicle.Item(0, e.RowIndex).Value = e.RowIndex + 1
        Catch
        End Try
    End Sub


End Class
