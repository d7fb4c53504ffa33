' Entry form for a repack voucher. The user picks a voucher number, a branch, a source product and
' a quantity, chooses a stock batch of that product, and then types target product lines into a
' grid. Choosing a batch copies its net rate, selling rate and MRP into RctData. Calc_Total scales
' those rates by each line's factor to fill the line cells and totals factor times quantity.
' Validating the voucher number loads any existing header and lines through ClassRepackFn and
' rebuilds the grid in Scatter. Saving serializes the grid into RctData.Tdet and inserts it, and
' the update button then updates it. The order of these steps matters: a batch must be chosen
' before lines are entered, or the scaled rates start from stale or zero values.
Imports System.IO

Public Class Repack
    ''' <summary>
    ''' The index of the last editable grid column, TRD_TPSP at index 9, set in Scatter. The Enter
    ''' key navigation wraps to the row's start after this column.
    ''' </summary>
    Private Lastcol As Integer
    ''' <summary>
    ''' Passed to every GetBarcode call along with the code being resolved. It is not assigned
    ''' anywhere else in this form.
    ''' </summary>
    Private Stid As Double
    ''' <summary>
    ''' Set to "I" when an editor opens on the code column. CellKeyDown acts on F3 only while it
    ''' holds "I" and then clears it.
    ''' </summary>
    Private sSrchFlg As String
    ''' <summary>
    ''' True when the voucher typed in txtVouNo already exists. Scatter then copies the loaded
    ''' header into the controls.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' The header shared by every step. Batch selection sets its rates, Calc_Total reads them, and
    ''' Setdata fills the rest before it is sent.
    ''' </summary>
    Dim RctData As New ClassRepack
    ''' <summary>
    ''' The grid table stripped of its trailing blank line and renamed "Table" just before it is
    ''' written to XML.
    ''' </summary>
    Dim M_SpRDt As New DataTable
    Dim RctdataFn As New ClassRepackFn
    ''' <summary>
    ''' The table bound to DgvItem. Scatter rebuilds it with twelve string columns, and ClearAll
    ''' empties its rows but keeps the columns.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Dim Brdata As New ClassBranch
    Dim Proediting As Boolean
    Dim BrdataFn As New ClassBranchFn
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    ''' <summary>
    ''' The line rows returned by GetTRct. Scatter copies them into SpDt.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Qtyvalidate As Boolean
    Dim Codevalidate As Boolean
    ''' <summary>
    ''' Both totals are built as the same sum of ST_QTY in Showstock. The second one goes into
    ''' LblStock.Tag, which Txtqty_LostFocus checks.
    ''' </summary>
    Dim Tstock As Double
    Dim TUstock As Double
    ''' <summary>
    ''' The product code resolved from what was typed in the code column, possibly a barcode. It is
    ''' reused when the line is filled.
    ''' </summary>
    Dim Pc As String

    ''' <summary>
    ''' Puts the loaded header into the controls, but only for an existing voucher. It then rebuilds
    ''' the line grid from Dt, lays out its columns and recomputes the totals. txtVouNo_Validating
    ''' calls it each time a voucher number is accepted.
    ''' </summary>
    Private Sub Scatter()
        Dim dtrow As DataRow
        If Editing Then
            With RctData
                txtBranch.Text = .Trhbc
                LblBranch.Text = RctData.TrhBrnm
                TxtFrom.Text = .TrhPmcod
                Lblfrom.Text = .TrhPmnm
                Txtqty.Text = RctData.TrhQty
                Txtqty.Tag = RctData.TrhStid
            End With
        End If


        ' A new table replaces the old binding each time, so columns are never added twice on
        ' repeated loads.
        SpDt = New DataTable
        SpDt.Clear()

        ' All twelve columns are typed as String. The grid positions used by index elsewhere
        ' follow this order: 0 serial, 1 code, 2 name, 3 factor, 4 net rate, 5 quantity, 6 batch,
        ' 7 selling rate, 8 MRP, 9 ST%, 10 G, 11 the code the line was last filled for.
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_WEIGHT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_NRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_BN", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TPSP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_GOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))

        ' When Dt has no rows, as for a new voucher with no lines, the grid starts with only the
        ' blank line.
        For Each dtrow In Dt.Rows
            SpDt.Rows.Add(rnull(dtrow("TRD_SNO")),
                          RnullS(dtrow("TRD_PC")),
                          RnullS(dtrow("PM_NM")),
                          rnull(dtrow("TRD_WEIGHT")),
                          rnull(dtrow("TRD_NRT")),
                          rnull(dtrow("TRD_QTY")),
                          RnullS(dtrow("TRD_BN")),
                          rnull(dtrow("TRD_SRT")),
                          rnull(dtrow("TRD_MRP")),
                          rnull(dtrow("TRD_TPSP")),
                          RnullS(dtrow("TRD_GOD")),
                          RnullS(dtrow("TRD_OCOD")))
        Next

        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True

            ' Limits a typed code or barcode to 15 characters.
            CType(Me.DgvItem.Columns("TRD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15

            .Item("TRD_PC").Width = 110
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1

            .Item("PM_NM").Width = 310
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2

            .Item("TRD_WEIGHT").Width = 100
            .Item("TRD_WEIGHT").HeaderText = "C.Factor"
            .Item("TRD_WEIGHT").DisplayIndex = 3
            .Item("TRD_WEIGHT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_WEIGHT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_WEIGHT").DefaultCellStyle.Format = "N3"

            .Item("TRD_NRT").Width = 100
            .Item("TRD_NRT").HeaderText = "Net.Rate"
            .Item("TRD_NRT").DisplayIndex = 4
            .Item("TRD_NRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_NRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str puts a leading space before a non-negative number, and LTrim removes it. For
            ' example, m_IDecpos 2 gives " 2", which becomes "2", so the format is "N2".
            .Item("TRD_NRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_QTY").Width = 58
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 5
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Format = "N3"

            .Item("TRD_BN").Width = 100
            .Item("TRD_BN").HeaderText = "Batch No."
            .Item("TRD_BN").DisplayIndex = 6

            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Se.Rate"
            .Item("TRD_SRT").DisplayIndex = 7
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 8
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_TPSP").Width = 52
            .Item("TRD_TPSP").HeaderText = "ST%"
            .Item("TRD_TPSP").DisplayIndex = 9
            .Item("TRD_TPSP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPSP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TPSP").DefaultCellStyle.Format = "N2"


            ' TRD_GOD and TRD_OCOD stay in the table but are hidden. TRD_OCOD at index 11 holds
            ' the product code that the line's factor and ST% were last filled from.
            .Item("TRD_GOD").Width = 40
            .Item("TRD_GOD").HeaderText = "G"
            .Item("TRD_GOD").DisplayIndex = 10
            .Item("TRD_GOD").Visible = False

            .Item("TRD_OCOD").Visible = False
            .Item("TRD_OCOD").DisplayIndex = 11
            ' Index 9 is TRD_TPSP, the last column the Enter key logic moves through before
            ' wrapping to the row start.
            Lastcol = 9

        End With

        ' Recomputes the derived cells of any loaded lines, using the rates currently held in
        ' RctData.
        Calc_Total()

        DgvItem.Tag = ""


        If Editing Then
            ' These keystrokes are queued and only take effect once messages are pumped by
            ' DoEvents below.
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            ' The last row is the blank line KeepNewLine keeps. Focus lands on its code cell, ready
            ' for the next item.
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        End If

    End Sub

    ''' <summary>
    ''' Clears only the source product fields. The grid and the voucher number are reset by
    ''' ClearAll.
    ''' </summary>
    Private Sub ClearItems()
        TxtFrom.Text = ""
        Lblfrom.Text = ""
        Txtqty.Text = ""
    End Sub

    ''' <summary>
    ''' Recomputes every line before serializing, so the net rate, selling rate, MRP and ST% filled
    ''' by Calc_Total are stored with the lines.
    ''' </summary>
    Private Sub SaveData()

        DgvItem.Tag = "Y"
        Calc_Total()

        ' Setdata always returns True, so every save reaches Insertdata.
        If Setdata() Then
            RctdataFn.Insertdata(RctData)
        End If

    End Sub

    ''' <summary>
    ''' Copies the form's state into RctData. The lines go in as an XML string, and the header
    ''' fields are read from the controls.
    ''' </summary>
    Private Function Setdata() As Boolean
        Dim sw As New IO.StringWriter

        ' The grid table, without the blank line kept at its end, is stored as XML in Tdet under
        ' the table name "Table".
        M_SpRDt = FilledLines(DgvItem.DataSource)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(sw)

        With RctData
            .Trhbc = txtBranch.Text
            ' The voucher box text is converted implicitly to the Double property, so it has to
            ' hold a number at this point.
            .Trhvn = txtVouNo.Text
            .Tdet = sw.ToString
            .TrhQty = Val(Txtqty.Text)
            ' Txtqty.Tag carries the stock id chosen in DgStock_KeyDown, or 0 when the chosen
            ' batch held too little.
            .TrhStid = Val(Txtqty.Tag)
            .TrhPmcod = Trim(TxtFrom.Text)
            .TrhPmnm = Trim(Lblfrom.Text)

        End With

        Return True

    End Function

    ''' <summary>
    ''' Resets the screen for a new voucher. It fetches the next voucher number from the server and
    ''' empties the grid rows while keeping the grid columns.
    ''' </summary>
    Private Sub ClearAll()

        LblNet.Text = ""
        txtVouNo.Text = RctdataFn.GetVouno()

        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
    End Sub

    ''' <summary>
    ''' The keystrokes sent below move the cursor after an edit. When Enter ends the edit, the grid
    ''' first moves down a row, and the UP key here returns to the edited row.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        ' The total follows each edit: under Mono RowValidating does not come when a line is typed.
        Calc_Total()

        ' For factor through MRP (columns 2 to 8), TAB then UP lands on the next column of the
        ' same row.
        If e.ColumnIndex >= 2 And e.ColumnIndex < Lastcol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = Lastcol Then
            SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            SendKeys.Send("{Up}")
            SendKeys.Send("{RIGHT}")

        End If
    End Sub

    ''' <summary>
    ''' Skips read-only cells by sending Tab, except for column 4.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly = True And e.ColumnIndex <> 4 Then

            ' txtBranch.Tag is set to "Y" by the Left key in DgvItem_KeyDown. That suppresses the
            ' skip so the user can move left across read-only cells. The tag is cleared on every
            ' cell entry.
            If txtBranch.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        txtBranch.Tag = ""
    End Sub

    ''' <summary>
    ''' For the code column, it resolves what was typed to a product and fills the line, or opens
    ''' the product search and keeps the cell in edit. Other columns only trigger a recompute.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next


        If e.ColumnIndex = 1 Then
            ' Typing a single "." in a code cell jumps to the Save button and leaves the cell as
            ' it is.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            ' An empty code is accepted, so the blank line can be left untouched.
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            ' A barcode is resolved to its product code first. GetProMas then looks up that code.
            Pc = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(Pc, ProData)
            If ProData.CPM_EXIST = False Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    ' LblError only carries the text into m_srchpromas and brings the chosen code
                    ' back. It is cleared once the code is written into the cell.
                    LblError.Text = e.FormattedValue
                    m_srchpromas(LblError)

                    DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                    DgvItem.RefreshEdit()

                    If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                    LblError.Text = ""

                    ' Cancelling keeps the cell in edit, so the code chosen in the search, or the
                    ' unknown text if none was chosen, is checked again before the user can leave
                    ' the cell.
                    e.Cancel = True
                End If

            Else

                ' The resolved code replaces a typed barcode in the cell.
                DgvItem(1, e.RowIndex).Value = Pc
                DgvItem.RefreshEdit()
                DgvItem(2, e.RowIndex).Value = ProData.CPM_NM

                ' The factor and ST% are reset from the product master only when the code differs
                ' from the one stored in column 11. Revalidating the same code therefore keeps any
                ' factor the user changed.
                If Trim(RnullS(DgvItem(11, e.RowIndex).Value)) <> Trim(Pc) Then
                    DgvItem(3, e.RowIndex).Value = TransformN(rnull(ProData.CPM_WEIGHT), 10, 3, False, "")
                    DgvItem(9, e.RowIndex).Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")

                End If

                ' Records the code that this line's defaults came from, for the comparison above.
                DgvItem(11, e.RowIndex).Value = Pc

            End If
        Else
            ' Edits to the other columns, such as factor or quantity, refresh the line values and
            ' the total straight away.
            Calc_Total()

        End If

    End Sub

    ''' <summary>
    ''' Entering the voucher box always starts a fresh screen, so an unsaved grid is discarded.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus
        ClearAll()
        ClearItems()
        ' For example, if the server returns 0 as the next number, the box shows 1.
        If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = 1

    End Sub

    ''' <summary>
    ''' Accepts a voucher number only if it can be loaded. An empty box cannot be left. An existing
    ''' voucher from another branch is refused while a default branch is set.
    ''' </summary>
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating

        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        Else
            If Val(txtVouNo.Text) = 0 Then txtVouNo.Text = "1"

            ' GetTRct fills RctData and Dt. A missing header only sets TrhExists to False, so a
            ' new number is accepted as a new voucher.
            RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
            If RctData.TrhExists = False Then
                Editing = False
            Else
                Editing = True
                ' The branch check applies only when a default branch is configured. Without one,
                ' a voucher from any branch can be opened.
                If Len(Trim(m_BranchCode)) <> 0 Then
                    If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                        MessageBox.Show("This voucher does not belongs to Default Branch")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

            End If
            ' Runs for new and existing vouchers alike. For a new one it shows whatever lines came
            ' back in Dt, which may be none.
            Scatter()
        End If
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Turning off validation lets the form close even while a field such as an empty voucher
        ' box would refuse to lose focus.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()

    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default answer, so pressing Enter on the prompt keeps
            ' the form open.
            If (MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Return Then
            ' Enter acts as Tab for ordinary fields. Buttons and the item grid keep their own
            ' Enter handling.
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced before it reaches the focused control.
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Sets up the branch fields and then resets the screen. A fixed default branch locks the
    ''' branch box, so users cannot switch branches.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Code As String

        ' Without branch accounting, the branch is always the default one and its fields are
        ' hidden.
        If Not m_BranchAccounting Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False

        End If

        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            ' If the default branch code is not found, the box stays editable, and
            ' txtBranch_Validating will then demand a valid branch.
            If Brdata.Cbrexist = True Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If

        syscFn.GetSysc(Sysc)

        ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Serial numbers are written as each row is entered: the third row gets 3. After a row is
        ' deleted, the rows below are renumbered only when they are entered again.
        DgvItem(0, e.RowIndex).Value = e.RowIndex + 1

    End Sub

    Private Sub DgvItem_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        Calc_Total()
    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchBrMas(txtBranch)

    End Sub

    ''' <summary>
    ''' An unknown branch code keeps the focus in the box.
    ''' </summary>
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)

        If Brdata.Cbrexist = False Then
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        ' Marks that the user is moving left, so CellEnter does not tab forward past read-only
        ' cells.
        If e.KeyCode = Keys.Left Then
            txtBranch.Tag = "Y"
        End If
        ' Deletion asks first, with Cancel as the default. The uncommitted new row is never
        ' removed, and the total is recomputed afterwards.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                If Not DgvItem.CurrentRow.IsNewRow Then DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()

            End If
        End If

        ' F3 on the code cell, when it is not in edit, runs the product search. Enter is sent so
        ' the chosen code goes through CellValidating.
        If e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError)

                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text

                If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                LblError.Text = ""

            End If

        ElseIf e.KeyCode = Keys.Return Then
            ' Enter outside edit mode is seen here before the grid moves down. UP is sent only
            ' when a row below exists; on the last row the grid does not move down, so there is
            ' nothing to undo.
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < Lastcol Then
                SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                    SendKeys.Send("{UP}")
                End If
            ElseIf DgvItem.CurrentCell.ColumnIndex = Lastcol Then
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
    ''' Attached to the code column's editing TextBox. F3 there opens the search and writes the
    ''' result into both the cell and the editor text.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" AndAlso DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = sender.text
                m_srchpromas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            ' Cleared after any F3, so a second F3 in the same editor does nothing until
            ' EditingControlShowing sets the flag again.
            sSrchFlg = ""
        End If
    End Sub

    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    ''' <summary>
    ''' Fills the derived cells of every line with a code from the header rates, and shows the sum
    ''' of factor times quantity in LblNet.
    ''' </summary>
    Private Sub Calc_Total()
        Dim Net As Double = 0

        Dim rw As Integer
        Dim rowamt As Double

        For rw = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, rw).Value))) <> 0 Then
                ' The net rate always follows the batch. For example, factor 0.5 with TrhNrt 80
                ' gives 40, and this overwrites any typed value.
                DgvItem(4, rw).Value = TransformN(rnull(DgvItem(3, rw).Value) * rnull(RctData.TrhNrt), 9, m_IDecpos, False, "")
                ' The row adds factor times quantity. For example, factor 0.5 and quantity 4 add 2
                ' to Net.
                rowamt = rnull(DgvItem(3, rw).Value) * rnull(DgvItem(5, rw).Value)
                Net += rowamt
                ' The selling rate is filled only while the cell is zero, so typed rates survive.
                ' Math.Round rounds halves to even: factor 0.25 with TrhSrt 98 gives 24.5, which
                ' becomes 24.
                If rnull(DgvItem(7, rw).Value) = 0 Then DgvItem(7, rw).Value = TransformN(System.Math.Round(rnull(DgvItem(3, rw).Value) * rnull(RctData.TrhSrt), 0), 9, m_IDecpos, False, "")
                If rnull(DgvItem(8, rw).Value) = 0 Then DgvItem(8, rw).Value = TransformN(System.Math.Round(rnull(DgvItem(3, rw).Value) * rnull(RctData.TrhMrp), 0), 9, m_IDecpos, False, "")
                ' ST% is copied from the source product only when the line's own value is zero.
                If rnull(DgvItem(9, rw).Value) = 0 Then DgvItem(9, rw).Value = TransformN(rnull(RctData.TrhTps), 6, 2, False, "")

            End If
        Next rw
        ' The total is shown with 3 decimals, matching the N3 format of the factor and quantity
        ' columns.
        LblNet.Text = TransformN(Net, 12, 3, False, "")

        DgvItem.Tag = ""
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox across cells. Removing each handler before adding it
    ''' keeps it from being attached more than once.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        If (Me.DgvItem.CurrentCell.ColumnIndex = 1) AndAlso TypeOf e.Control Is TextBox Then
            sSrchFlg = "I"
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
        If (Me.DgvItem.CurrentCell.ColumnIndex = 0) AndAlso TypeOf e.Control Is TextBox Then
            RemoveHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
            AddHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Inserts the voucher and then starts a new one. Focusing the voucher box also triggers its
    ''' GotFocus reset.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        SaveData()
        ClearAll()
        txtVouNo.Focus()
    End Sub


    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        Dim Dt As New DataTable
        ' SaveData already inserts the voucher through Insertdata, so an update always follows an
        ' insert. Trhvn then holds the number the server returned.
        SaveData()

        ' A zero number means the insert failed, so no update is sent and the screen stays as it
        ' is.
        If RctData.Trhvn <> 0 Then
            RctdataFn.UpdateRepack(RctData)
            ClearAll()
            txtVouNo.Focus()
        End If

    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub Txtprt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' F3 opens the product search for the source product. The Tab that follows moves on, so the
    ''' result goes through TxtFrom_Validating.
    ''' </summary>
    Private Sub TxtFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFrom.KeyDown
        If e.KeyCode = Keys.F3 Then
            TxtFrom.Tag = "Y"
            m_srchpromas(TxtFrom)
            SendKeys.Send("{tab}")
        End If

    End Sub

    ''' <summary>
    ''' Loads the stock rows for the source product into DgStock and totals their quantities into
    ''' LblStock. Txtqty_LostFocus uses that total to decide whether stock exists.
    ''' </summary>
    Private Sub Showstock(ByVal Opt As Object, ByVal Id As Object)

        Dim dtstock As New DataTable
        Dim dt As New DataTable

        DgStock.Refresh()
        dt = New DataTable
        ' Both totals restart at zero, so they reflect only this product's rows.
        Tstock = 0
        TUstock = 0
        RctdataFn.GetStockshow(TxtFrom.Text, Opt, dtstock, Id)

        dt.Columns.Add(New DataColumn("ST_BN", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_NRT", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_QTY", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_SRT", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_MRP", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_ID", GetType(String)))
        dt.Columns.Add(New DataColumn("ST_BARCODE", GetType(String)))

        ' The grid is bound before the rows are added; Txtqty_Validating makes the first row
        ' current afterwards.
        DgStock.DataSource = dt

        For Each Dtrow As DataRow In dtstock.Rows
            TUstock = TUstock + rnull(Dtrow("ST_QTY"))
            Tstock = Tstock + rnull(Dtrow("ST_QTY"))
            dt.Rows.Add(RnullS(Dtrow("ST_BN")),
                        rnull(Dtrow("ST_NRT")),
                        rnull(Dtrow("ST_QTY")),
                        rnull(Dtrow("ST_SRT")),
                        rnull(Dtrow("ST_mrp")),
                        rnull(Dtrow("ST_ID")),
                        RnullS(Dtrow("ST_BARCODE")))
        Next

        ' The total is shown with no decimals. The unformatted sum is kept in the Tag for the zero
        ' test.
        LblStock.Text = TransformN(Tstock, 8, 0, False, "")
        LblStock.Tag = TUstock
        DgStock.EnableHeadersVisualStyles = False
        DgStock.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgStock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        With DgStock.Columns

            .Item("ST_BN").Width = 70
            .Item("ST_BN").HeaderText = "Batch"
            .Item("ST_BN").DisplayIndex = 0
            .Item("ST_BN").ReadOnly = True


            .Item("ST_NRT").Width = 60
            .Item("ST_NRT").HeaderText = "Net.Rate"
            .Item("ST_NRT").DisplayIndex = 1
            .Item("ST_NRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_NRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_NRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

            .Item("ST_QTY").Width = 50
            .Item("ST_QTY").HeaderText = "Qty"
            .Item("ST_QTY").DisplayIndex = 2
            .Item("ST_QTY").ReadOnly = True
            .Item("ST_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_QTY").DefaultCellStyle.Format = "N0"

            .Item("ST_SRT").Width = 100
            .Item("ST_SRT").HeaderText = "Se.Rate"
            .Item("ST_SRT").DisplayIndex = 3
            .Item("ST_SRT").ReadOnly = True
            .Item("ST_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_SRT").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

            .Item("ST_MRP").Width = 100
            .Item("ST_MRP").HeaderText = "M.R.P"
            .Item("ST_MRP").DisplayIndex = 4
            .Item("ST_MRP").ReadOnly = True
            .Item("ST_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("ST_MRP").DefaultCellStyle.Format = "N" & Trim(Str(m_IDecpos))

            .Item("ST_ID").Width = 100
            .Item("ST_ID").HeaderText = "ID"
            .Item("ST_ID").DisplayIndex = 5
            .Item("ST_ID").ReadOnly = True
            .Item("ST_ID").Visible = False


            .Item("ST_BARCODE").Width = 70
            .Item("ST_BARCODE").HeaderText = "Barcode"
            .Item("ST_BARCODE").DisplayIndex = 0
            .Item("ST_BARCODE").Visible = False

        End With


    End Sub


    ''' <summary>
    ''' Resolves a barcode to a product code and checks that the product exists. An unknown product
    ''' keeps the focus here.
    ''' </summary>
    Private Sub TxtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFrom.Validating

        TxtFrom.Text = ProDataFn.GetBarcode(Trim(TxtFrom.Text), Stid, "")

        ProDataFn.GetProMas(Trim(TxtFrom.Text), ProData)
        If ProData.CPM_EXIST = False Then
            e.Cancel = True
        Else
            Lblfrom.Text = ProData.CPM_NM
            ' The source product's ST% becomes the default ST% for every grid line that has none.
            RctData.TrhTps = ProData.Cpm_Tps

        End If

    End Sub

    ''' <summary>
    ''' Validating runs before LostFocus, so LblStock.Tag already holds the total from Showstock. A
    ''' zero total sends the user back to the product box.
    ''' </summary>
    Private Sub Txtqty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtqty.LostFocus

        If Val(LblStock.Tag) = 0 Then
            MsgBox("No stock")
            FraStock.Visible = False
            TxtFrom.Focus()
        Else
            ' With stock present and the batch list showing, the focus moves to it so a batch can
            ' be chosen with Enter.
            If FraStock.Visible = True Then
                DgStock.Focus()
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Txtqty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txtqty.Validating
        ' Lists stock for the current source product. The values 1 and 0 are passed straight to
        ' the server as the option and the id.
        Showstock(1, 0)
        FraStock.Visible = True
        ' Mono gives rows added after binding no current cell, so the first batch is made current.
        If DgStock.Rows.Count > 0 Then DgStock.CurrentCell = DgStock(0, 0)

    End Sub


    ''' <summary>
    ''' Enter on a batch records that batch's rates in RctData and its stock id in Txtqty.Tag, then
    ''' hides the list and moves to the line grid.
    ''' </summary>
    Private Sub DgStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgStock.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' A batch holding less than the quantity asked for gives no stock id. For example, a
            ' batch with 5 against a quantity of 8 sets the Tag to 0.
            If rnull(DgStock(2, DgStock.CurrentRow.Index).Value) < Val(Txtqty.Text) Then
                Txtqty.Tag = 0
            Else

                Txtqty.Tag = rnull(DgStock(5, DgStock.CurrentRow.Index).Value)
            End If
            ' These rates come from the grid columns by index: 1 net rate, 3 selling rate and 4
            ' MRP. They are the values Calc_Total scales by each line's factor.
            RctData.TrhNrt = rnull(DgStock(1, DgStock.CurrentRow.Index).Value)
            RctData.TrhSrt = rnull(DgStock(3, DgStock.CurrentRow.Index).Value)
            RctData.TrhMrp = rnull(DgStock(4, DgStock.CurrentRow.Index).Value)
            FraStock.Visible = False
            DgvItem.Focus()
        End If
    End Sub

    Private Sub TxtFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFrom.TextChanged

    End Sub


    Private Sub DgvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub


    Private Sub Txtqty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtqty.TextChanged

    End Sub
End Class
