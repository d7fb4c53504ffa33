' Runs a voucher-entry form that loads, edits and saves one record: a header with bill date, party
' code and branch, plus a grid of item lines. Leaving the voucher-number box calls
' RctdataFn.GetTRct to fill RctData and the line table Dt. It sets Editing by whether that record
' exists, and Scatter then rebuilds the grid from Dt. Grid events look up typed codes through
' ProDataFn and move the cursor with SendKeys, while Calc_Total and the Add/Less handlers
' recompute the net in LblNet. Saving runs Calc_Total and Setdata, which packs the header and the
' item lines as XML into RctData, and then RctdataFn.Insertdata. Most routines start with On Error
' Resume Next, so a failing statement is skipped and the next one runs.
Imports System.IO
Public Class SaleEntry
    Dim Nogroup As Boolean
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    ''' <summary>
    ''' Row index that BtnSclose_Click returns the cursor to.
    ''' </summary>
    Dim NewProdRow As Integer
    ''' <summary>
    ''' Passed to GetBarcode when a code is validated; nothing in this class assigns it, so it keeps
    ''' its default of 0.
    ''' </summary>
    Dim Stid As Double
    ''' <summary>
    ''' Set to "I" whenever a code or description editor is shown; CellKeyDown acts on F3 only while
    ''' it holds "I", then clears it.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the voucher number just validated matched an existing record; Scatter copies
    ''' header fields and moves to the last row only in that case.
    ''' </summary>
    Private Editing As Boolean
    ''' <summary>
    ''' Single header record shared by load (GetTRct fills it), Scatter (reads it) and
    ''' Setdata/Insertdata (write and store it).
    ''' </summary>
    Private RctData As New ClassSalesEntry
    Private Cusdata As New ClassCustomer
    Private cusdataFn As New ClassCustomerFn
    Private M_SpRDt As New DataTable
    Private M_SpRAcpostDt As New DataTable
    Private RctdataFn As New ClassSalesEntryFn
    ''' <summary>
    ''' Data source of DgvItem, built by Scatter; ClearAll empties its rows but keeps its columns so
    ''' the grid stays bound.
    ''' </summary>
    Private SpDt As New DataTable
    Private AcDt As New DataTable
    Private Brdata As New ClassBranch
    Private Proediting As Boolean
    Private BrdataFn As New ClassBranchFn
    Private ProData As New ClassProduct
    Private ProDataFn As New ClassProductFn
    Private StockData As New ClassStock
    Private StockDataFn As New ClassStockFn
    ''' <summary>
    ''' Index of the Amount column, set to 4 by Scatter; the navigation handlers treat it as the end
    ''' of a line, and it is 0 until Scatter has run.
    ''' </summary>
    Private LastCol As Integer
    Private Sysc As New ClassSettings
    Private syscFn As New ClassSettingFn
    ''' <summary>
    ''' Filled by GetTRct with the stored lines; Calc_Total later points it at the grid's
    ''' DataSource, so after the first total it is the same table as SpDt.
    ''' </summary>
    Private Dt As New DataTable
    Private Qtyvalidate As Boolean
    Private Codevalidate As Boolean
    Private NewProd As Boolean
    Private Tustock As Double

    ''' <summary>
    ''' Copies a loaded header to the screen, then always rebuilds the grid from Dt with six String
    ''' columns, so quantity and amount are held as formatted text.
    ''' </summary>
    Private Sub Scatter()
        On Error Resume Next

        Dim Row As DataRow
        Dim Col As DataGridViewColumn
        Dim St As ClassSalesEntry = RctData

        If Editing = True Then
            With St
                DtpBdt.Text = .Trhbilldt
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .Trhbc
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm
            End With
            ' Only the local reference is dropped; RctData still holds the loaded record.
            St = Nothing
        End If
        ' A new table replaces the old one, so the grid's columns are recreated on every load.
        SpDt = New DataTable
        SpDt.Clear()

        SpDt.Columns.Add(New DataColumn("TD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TD_AMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TD_OCOD", GetType(String)))


        ' Each stored line becomes one grid row; quantity and amount pass through TransformN with
        ' the quantity and money decimal-place settings.
        For Each Row In Dt.Rows
            SpDt.Rows.Add(rnull(Row!TD_SNO), RnullS(Row!TD_PC), RnullS(Row!PM_NM), _
            TransformN(rnull(Row!TD_QTY), 12, m_IQtypos, False), TransformN(rnull(Row!TD_AMT), 12, m_IDecpos, False), RnullS(Row!TD_OCOD))
        Next

        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Sorting is turned off so row order stays in step with the serial numbers that RowEnter
        ' and Calc_Total derive from row index.
        For Each Col In DgvItem.Columns
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        With DgvItem.Columns
            .Item("TD_SNO").Width = 30
            .Item("TD_SNO").HeaderText = "Sn"
            .Item("TD_SNO").DisplayIndex = 0
            .Item("TD_SNO").ReadOnly = True

            ' MaxInputLength exists only on the text-box column type, hence the cast; codes are
            ' limited to 15 characters.
            CType(DgvItem.Columns("TD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("TD_PC").Width = 110
            .Item("TD_PC").HeaderText = "Code"
            .Item("TD_PC").DisplayIndex = 1

            .Item("PM_NM").Width = 410
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2

            .Item("TD_QTY").Width = 100
            .Item("TD_QTY").HeaderText = "Qty"
            .Item("TD_QTY").DisplayIndex = 3
            .Item("TD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a positive number, so LTrim is needed: with
            ' m_IQtypos of 3, Str gives " 3" and the format becomes "N3".
            .Item("TD_QTY").DefaultCellStyle.Format = "N" & LTrim(Str(m_IQtypos))

            .Item("TD_AMT").Width = 100
            .Item("TD_AMT").HeaderText = "Amount"
            .Item("TD_AMT").DisplayIndex = 4
            .Item("TD_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TD_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TD_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' CellEndEdit, CellEnter and DgvItem_KeyDown compare against this, so adding or
            ' reordering columns must keep it equal to the Amount column's index.
            LastCol = 4
            ' The hidden column stays in the table; CellValidating stores the typed code in column
            ' 5 to tell whether the code changed.
            .Item("TD_OCOD").Width = 0
            .Item("TD_OCOD").Visible = False
            .Item("TD_OCOD").DisplayIndex = 5

        End With
        Calc_Total()

        DgvItem.Tag = ""

        If Editing = True Then

            ' For a loaded voucher, PgDn then Up are queued, DoEvents lets the focused grid
            ' process them, and the code cell of the last row (the blank entry row) becomes
            ' current so typing continues after the existing lines.
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)

        Else

        End If
    End Sub
    Private Sub ClearItems()
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Calc_Total runs first so LblNet is current when Setdata reads it. Insertdata is called only
    ''' when Setdata returns True, and any error it raises is skipped without a message.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next

        DgvItem.Tag = "Y"
        Calc_Total()

        If Setdata() = True Then

            RctdataFn.Insertdata(RctData)

        End If

    End Sub
    ''' <summary>
    ''' Copies the screen into RctData. The item lines, less the blank one, are sent as one XML
    ''' string, with each row written as an element named "Table".
    ''' </summary>
    Private Function Setdata() As Boolean
        ' Reads LblNet, LblCoin and the Add/Less boxes as they stand, so the totals must already
        ' be recomputed.
        Dim swriter As New StringWriter
        ' DataSource is the table Scatter bound, SpDt.
        M_SpRDt = FilledLines(DgvItem.DataSource)

        ' DataTable.WriteXml requires a table name and raises an error when none is set.
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(swriter)
        M_SpRDt.TableName = "Table"

        With RctData

            ' Fields with no control on this form are written as fixed values.
            .Trhtyp = 0
            .Trhbilldt = DtpBdt.Text
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            ' Val reads only the leading number: "12A" gives 12 and blank gives 0, and
            ' cmdSave_Click tests this value for 0 after saving.
            .Trhvn = Val(txtVouNo.Text)
            .Tdet = swriter.ToString
            .TrhAdd = Val(TxtAdd.Text)
            .Trhless = Val(TxtLess.Text)
            .TrhDisamt = Val(LblDis.Text)
            .TrhTaxamt = Val(LblTax.Text)
            .TrhFri = 0
            .TrhTot = Val(LblNet.Text)
            .TrhOrdNo = ""
            .TrhCrp = 0
            .TrhExp = 0
            ' Coin is the rounding difference that the Add/Less handlers leave in LblCoin.
            .Coi = Val(LblCoin.Text)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Resets header and totals, takes the next voucher number from GetVouno and empties the grid;
    ''' txtBranch is left as it was, so the branch carries over to the next voucher.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        LblTax.Text = ""
        LblCoin.Text = ""
        NewProd = False
        DtpBdt.Text = Now
        txtSupCode.Text = ""
        lblSuplier.Text = ""
        TxtAdd.Text = ""
        TxtLess.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""
        txtVouNo.Text = RctdataFn.GetVouno
        SpDt.Clear()
        DgvItem.DataSource = SpDt
    End Sub
    ''' <summary>
    ''' Moves to the next cell after an edit; the Up keys undo the one-row downward move that Enter
    ''' makes when it ends an edit. Quantity goes right to Amount, Amount goes Home, and Code goes
    ''' right to Description.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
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
    ''' Read-only cells (Sn, Description) are skipped by sending Tab. No Tab is sent when the cell
    ''' was reached with the Left arrow, flagged by txtBranch.Tag = "Y", or when it is the Amount
    ''' column.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly = True Then

            If txtBranch.Tag <> "Y" And Not e.ColumnIndex = LastCol Then
                SendKeys.Send("{Tab}")

            End If
        Else
        End If
        ' The flag is cleared after every cell entry, so one Left arrow affects only the next
        ' cell.
        txtBranch.Tag = ""
    End Sub
    ''' <summary>
    ''' Validates the code column only. "." jumps to Save and blank is accepted. Other text is
    ''' turned into a product code by GetBarcode and looked up with GetProMas.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next
        Dim val As String
        Dim Exm As Boolean
        If e.ColumnIndex = 1 Then
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then GoTo Line1
            val = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(val, ProData)
            Exm = ProData.CPM_EXIST
            ' Unknown code: the search is opened with the typed text, its result is written back
            ' into the cell, and e.Cancel keeps the cell in edit; Enter is sent only when the
            ' search returned something.
            If Exm = False Then
                LblError.Text = e.FormattedValue

                m_srchpromas(LblError)

                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                DgvItem.RefreshEdit()
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
                e.Cancel = True
            Else

                ' Known code: the resolved code replaces what was typed and the name fills column
                ' 2.
                DgvItem(1, e.RowIndex).Value = val

                DgvItem.RefreshEdit()

                DgvItem(2, e.RowIndex).Value = ProData.CPM_NM

                ' Column 6 gets the product's CPM_SRT only when the typed text differs from the
                ' one last stored in column 5. Validating the same code again leaves an edited
                ' value in place.
                If Trim(RnullS(DgvItem(5, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then

                    DgvItem(6, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False)

                End If
                DgvItem(5, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
                Exit Sub
            End If
        Else

        End If
Line1:

    End Sub

    ''' <summary>
    ''' Entering the voucher box clears the whole screen, so unsaved lines are lost when focus
    ''' returns here.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll()
        ClearItems()
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = 1
    End Sub
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        ' A blank voucher number keeps focus in the box; 0 or non-numeric text becomes 1.
        If Len(Trim(txtVouNo.Text)) = 0 Then e.Cancel = True : Exit Sub

        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = "1"
        ' Loads header into RctData and lines into Dt; TrhExists then decides whether this is an
        ' edit or a new voucher.
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)

        If RctData.TrhExists = False Then
            Editing = False

        Else
            Editing = True

        End If
        txtVouNo.Tag = "Y"
        Scatter()
        txtVouNo.Tag = ""
    End Sub
    Private Sub SpRct_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' False converts to AutoValidate.Disable, so closing does not run the Validating handlers,
        ' which could otherwise cancel on a bad code.
        Me.AutoValidate = False
        Me.Dispose()
    End Sub
    Private Sub SpRct_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            ' Confirming exit also saves when lines exist; declining keeps the form open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbYes Then
                ' Rows.Count includes the blank entry row, so Escape saves when at least one
                ' item line exists.
                If DgvItem.Rows.Count > 1 Then
                    SaveData()
                End If
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab except on buttons and the grid, which handle Enter themselves.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")

        End If
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        ' A typed semicolon is replaced before the focused control receives it.
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub
    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Without branch accounting the fixed branch code is used and the branch controls are
        ' hidden; ClearAll never clears txtBranch, so the code stays for every voucher.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If

        syscFn.GetSysc(Sysc)
        ClearAll()
    End Sub
    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Serial shown is one more than the row index: row 0 shows 1.
        DgvItem(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub
    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating
        On Error Resume Next
        Dim dtse As String = Format(m_Date, "yyyy-MM-dd").ToString
        Dim dtpe As String = Format(DtpBdt.Value, "yyyy-MM-dd").ToString

    End Sub
    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next
        ' F3 opens the branch search for this box.
        If e.KeyCode = Keys.F3 Then
            m_srchBrMas(txtBranch)
        End If
    End Sub
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        ' An unknown branch keeps focus here; a known one shows its name.
        If Brdata.Cbrexist = False Then
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub
    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        On Error Resume Next
        ' F3 opens the party search for this box.
        If e.KeyCode = Keys.F3 Then
            m_CusSrch(txtSupCode, "")
        End If
    End Sub
    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        On Error Resume Next
        cusdataFn.GetCusmas(txtSupCode.Text, Cusdata, "", "")
        ' An unknown party code keeps focus here; otherwise the name is shown.
        If Cusdata.Cuexists = False Then
            e.Cancel = True
        Else
            lblSuplier.Text = RnullS(Cusdata.CuNM)
        End If
    End Sub
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next

        ' Sets the flag CellEnter reads, so moving left onto a read-only cell does not tab away
        ' again.
        If e.KeyCode = Keys.Left Then
            txtBranch.Tag = "Y"
        End If

        ' Delete removes the current row only after OK, then recomputes the net.
        If e.KeyCode = Keys.Delete Then

            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
                Exit Sub
            End If

        End If

        ' F3 in the code column runs the same search as an unknown code in CellValidating.
        If e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then ' if code cell
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)

                m_srchpromas(LblError)

                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If

                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Return Then


            ' Enter outside edit mode navigates like CellEndEdit. Up is sent only when the row is
            ' not the last one, because only then does Enter move the grid down.
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
            ElseIf DgvItem.CurrentCell.ColumnIndex = LastCol Then
                SendKeys.Send("{HOME}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If

                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Attached to the cell editor. On the first F3 after the editor is shown, the editor's text is
    ''' copied into the code cell and back; the flag is then cleared.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next

        If e.KeyCode = Keys.F3 Then
            ' if code cell
            If sSrchFlg = "I" Then
                LblError.Text = sender.text

                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text

                sender.text = LblError.Text

                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If

    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next

    End Sub
    ''' <summary>
    ''' Sums the amount column over rows whose code is not blank, so the blank entry row is skipped.
    ''' It rewrites quantity and amount through rnull and renumbers those rows.
    ''' </summary>
    Private Sub Calc_Total()
        On Error Resume Next

        Dim i As Integer
        Dim Net As Double = 0


        Dt = DgvItem.DataSource


        For i = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, i).Value))) <> 0 Then ' if code typed
                DgvItem(3, i).Value = rnull(DgvItem(3, i).Value)
                DgvItem(4, i).Value = rnull(DgvItem(4, i).Value)
                ' Example: amounts 10.5 and 4.5 give Net 15.
                Net = Net + rnull(DgvItem(4, i).Value)
                DgvItem(0, i).Value = i + 1
            End If
        Next
        DgvItem.Tag = ""

        ' LblNet is set to the plain sum here; additions, deductions and rounding are applied only
        ' when TxtAdd or TxtLess text changes.
        LblNet.Text = TransformN(Net, 13, m_IDecpos, False)

    End Sub
    ''' <summary>
    ''' The grid reuses one TextBox for editing, so each handler is removed before it is added,
    ''' leaving exactly one subscription.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next


        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) AndAlso TypeOf e.Control Is TextBox Then


                sSrchFlg = "I"

                RemoveHandler CType(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
                AddHandler CType(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)

                ' f3 Key press
                RemoveHandler CType(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
                AddHandler CType(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)

        End If
    End Sub
    Private Sub SkipSlno(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub TxtAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged
        On Error Resume Next

        ' Net = Add − Less + total + tax − discount, then rounded to a whole number, with the
        ' difference in LblCoin. For example, 100.40 gives net 100 and coin −0.40, while 100.60
        ' gives net 101 and coin 0.40. Math.Round rounds halves to even, so 100.5 gives 100.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text), 12, m_IDecpos, False)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)

    End Sub
    Private Sub TxtLess_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus
        On Error Resume Next
        ' Selects the whole text so typing replaces the old value.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = Len(TxtLess.Text)
        Application.DoEvents()
    End Sub
    Private Sub TxtLess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged
        On Error Resume Next

        ' Same formula as TxtAdd_TextChanged; the two must change together.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text) - Val(LblDis.Text) + Val(LblTax.Text), 12, m_IDecpos, False)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next
        ' A party code is required before saving.
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        SaveData()
        ' When the saved voucher number is 0, the screen is left as it is. Otherwise it is cleared
        ' and focus returns to the voucher box, whose GotFocus clears again and fetches the next
        ' number.
        If RctData.Trhvn = 0.0 Then Exit Sub

        ClearAll()
        txtVouNo.Focus()

    End Sub
    ''' <summary>
    ''' Fills the TRANSFER report from the Reports folder under the startup path with RPT_BILL's
    ''' table and shows it in the viewer form.
    ''' </summary>
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Opt As String)
        Dim Rview As New Rpt_Viewer
        Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim ItTable As New DataTable
        Dim GrpTable As New DataTable


        ItTable = RctdataFn.RPT_BILL(Billno, Brcod)

        Report.Load(Application.StartupPath & "/Reports/TRANSFER.rpt")

        Report.SetDataSource(ItTable)

        Rview.CrptV.ReportSource = Report

        Rview.Show()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Closing runs SpRct_FormClosing, which disables validation and disposes the form.
        Me.Close()
    End Sub
    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        ' Recomputes the net whenever a row is left.
        Calc_Total()
    End Sub
    Private Sub BtnSclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        NewProd = False
        Nogroup = False
        ' Returns the cursor to the code cell of the row stored in NewProdRow.
        DgvItem.CurrentCell = DgvItem.Rows(NewProdRow).Cells(1)
        DgvItem.Focus()

    End Sub
    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
        On Error Resume Next
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub DgvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub DgvItem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvItem.DataError
        On Error Resume Next
    End Sub
End Class
