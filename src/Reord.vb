' Form for entering and saving a reorder voucher, made up of a voucher number, bill date,
' supplier, branch and a grid of product codes with quantities. Leaving the voucher box loads any
' stored voucher through RctdataFn.GetTRct into RctData and the Dt table. Scatter then copies the
' header onto the controls and rebuilds the grid's bound table SpDt from Dt. Cell validation turns
' each typed code into a product with its description and a hidden price, while Calc_Total and the
' Add and Less text handlers keep the total, net and rounding labels current. Saving runs
' Calc_Total, then Setdata serializes the filled lines to XML on RctData and RctdataFn.Insertdata
' stores them; a zero voucher number afterwards marks a failed save. Most procedures run under On
' Error Resume Next, so a failing statement is skipped and the next one still runs.
Option Strict Off
Option Explicit On


Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D

Public Class Reord

    Dim Nogroup As Boolean
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    Dim NewProdRow As Integer
    Dim Stid As Double
    ''' <summary>
    ''' Set to "I" when a code or description cell editor opens; CellKeyDown acts on F3 only while
    ''' it holds that value and clears it afterwards.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when the typed voucher number matches a stored voucher; Scatter then copies its header
    ''' to the controls and places the cursor after its lines.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Header of the current voucher, filled by GetTRct when loading and by Setdata before saving;
    ''' its Trhvn is zeroed when an insert fails.
    ''' </summary>
    Dim RctData As New ClassReorder
    Dim Cusdata As New ClassCustomer
    Dim cusdataFn As New ClassCustomerFn
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim RctdataFn As New ClassReorderFn
    ''' <summary>
    ''' Table bound to the item grid, with string columns OD_SNO, OD_PC, PM_NM, OD_QTY, OD_OCOD and
    ''' OD_PRT in that order; the numeric column indexes 0 to 5 used by the grid handlers follow
    ''' this order.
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
    ''' <summary>
    ''' Index of the last input column, set to 3 (quantity) by Scatter; the navigation handlers send
    ''' Home from it to start the next line.
    ''' </summary>
    Dim LastCol As Integer
    Dim Sysc As New ClassSettings
    Dim syscFn As New ClassSettingFn
    ''' <summary>
    ''' Lines loaded by GetTRct, which Scatter copies into SpDt; Calc_Total repoints it to the
    ''' grid's bound table.
    ''' </summary>
    Dim Dt As New DataTable 
    Dim Qtyvalidate As Boolean, Codevalidate As Boolean, NewProd As Boolean,Tustock As Double

    Private Sub Scatter()

        On Error Resume Next
        Dim Rw As DataRow, Sno As Integer
        ' Header fields are copied only for a stored voucher; for a new number the controls keep
        ' what ClearAll left.
        If Editing Then
            With RctData
                DtpBdt.Text = .Trhbilldt
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .Trhbc
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm
            End With

        End If
        ' A fresh table is built on each call, so neither columns nor rows carry over from the
        ' previous voucher.
        SpDt = New DataTable
        With SpDt
            .Clear()
            .Columns.Add(New DataColumn("OD_SNO", GetType(String)))
            .Columns.Add(New DataColumn("OD_PC", GetType(String)))
            .Columns.Add(New DataColumn("PM_NM", GetType(String)))
            .Columns.Add(New DataColumn("OD_QTY", GetType(String)))
            .Columns.Add(New DataColumn("OD_OCOD", GetType(String)))
            .Columns.Add(New DataColumn("OD_PRT", GetType(String)))
            For Each Rw In Dt.Rows
                ' Each loaded line's price comes from the PM_PRT field of Dt and lands in the
                ' hidden OD_PRT column, and its quantity passes through TransformN with m_IQtypos
                ' decimals. Every column is a string, so later arithmetic converts values back
                ' with rnull.
                .Rows.Add(rnull(Rw.Item("OD_SNO")), RnullS(Rw.Item("OD_PC")), RnullS(Rw.Item("PM_NM")), TransformN(rnull(Rw.Item("OD_QTY")), 12, m_IQtypos, False), RnullS(Rw.Item("OD_OCOD")), rnull(Rw.Item("PM_PRT")))
            Next
        End With
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        '------------------------------------
        'set for column ---------------------
        '------------------------------------
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        For Each dc As DataGridViewColumn In DgvItem.Columns
            dc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        With DgvItem.Columns
            .Item("OD_SNO").Width = 30
            .Item("OD_SNO").HeaderText = "Sn"
            .Item("OD_SNO").DisplayIndex = 0
            .Item("OD_SNO").ReadOnly = True
            ' Code entry is capped at 15 characters.
            CType(DgvItem.Columns("OD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("OD_PC").Width = 110
            .Item("OD_PC").HeaderText = "Code"
            .Item("OD_PC").DisplayIndex = 1
            .Item("PM_NM").Width = 410
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2
            .Item("OD_QTY").Width = 100
            .Item("OD_QTY").HeaderText = "Qty"
            .Item("OD_QTY").DisplayIndex = 3
            .Item("OD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("OD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Str of a positive number begins with a space, which LTrim removes; with m_IQtypos =
            ' 3 the format becomes N3, so 2.5 shows as 2.500.
            .Item("OD_QTY").DefaultCellStyle.Format = "N" & LTrim(Str(m_IQtypos))
            LastCol = 3
            ' The OD_OCOD column is hidden but kept, because CellValidating stores the last
            ' accepted code of each row there and compares against it.
            .Item("OD_OCOD").Width = 0
            .Item("OD_OCOD").Visible = False
            .Item("OD_OCOD").DisplayIndex = 4
            .Item("OD_PRT").DisplayIndex = 5
            .Item("OD_PRT").Visible = False
        End With

        ' Totals are recomputed from the loaded lines before the cursor is placed.
        Calc_Total()
        DgvItem.Tag = ""
        If Editing Then
            ' For a stored voucher, the queued keys and the explicit CurrentCell move put the
            ' cursor on the code cell of the final grid row, so new lines follow the loaded ones;
            ' DoEvents lets the queued keys reach the grid first.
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

    Private Sub SaveData()

        On Error Resume Next
        ' Calc_Total resets this Tag to an empty string, so "Y" lasts only while the totals are
        ' refreshed for saving.
        DgvItem.Tag = "Y"
        ' Totals are refreshed from the grid so that Setdata reads current label values.
        Calc_Total()
        If Setdata() Then
            ' Error state is cleared right before the insert, so only a failure inside Insertdata
            ' is reported.
            Err.Clear()
            RctdataFn.Insertdata(RctData)
            If Err.Number <> 0 Then
                MessageBox.Show("Voucher not saved: " & Err.Description)
                ' A zero voucher number is the signal cmdSave_Click checks to keep the form filled
                ' after a failed save.
                RctData.Trhvn = 0
            End If
        End If
    End Sub

    Private Function Setdata() As Boolean
        On Error Resume Next
        Dim Dadstr As New IO.StringWriter, Dtstr As New IO.StringWriter
        ' FilledLines builds the table to save from the grid's bound table; naming it "Table"
        ' fixes the element name each row is written under in the XML.
        M_SpRDt = FilledLines(DgvItem.DataSource)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(Dadstr)
        M_SpRDt.TableName = "Table"
        ' The same lines are written a second time, so Tdet and Adjdet receive identical XML.
        M_SpRDt.WriteXml(Dtstr)
        With RctData
            .Trhtyp = 0
            .Trhbilldt = DtpBdt.Text
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            .Trhvn = CDbl(txtVouNo.Text)
            .Tdet = Dadstr.ToString()
            .Adjdet = Dtstr.ToString()
            ' Val reads the leading number of each text and gives 0 for empty text, so a blank Add
            ' box saves as 0 and "12.5x" as 12.5.
            .TrhAdd = Val(TxtAdd.Text)
            .Trhless = Val(TxtLess.Text)
            .TrhDisamt = Val(LblDis.Text)
            .TrhTaxamt = Val(LblTax.Text)
            .TrhFri = 0
            .TrhTot = Val(LblTot.Text)
            .TrhOrdNo = ""
            .TrhCrp = 0
            .TrhExp = 0
            .Coi = Val(LblCoin.Text)
        End With
        Return True
    End Function

    Private Sub ClearAll()

        On Error Resume Next
        LblTax.Text = ""
        LblCoin.Text = ""
        NewProd = False
        ' Bill date resets to the current time.
        DtpBdt.Text = Now
        txtSupCode.Text = ""
        lblSuplier.Text = ""
        TxtAdd.Text = ""
        TxtLess.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""
        ' Every reset refills the voucher box from GetVouno.
        txtVouNo.Text = RctdataFn.GetVouno()
        ' Clear removes rows but keeps columns, so the grid keeps its layout when rebound.
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        AcDt.Clear()
    End Sub

    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit

        On Error Resume Next
        ' Keys are queued and act after the grid's own commit, which moves the cursor down a row,
        ' so UP brings it back to the edited row. Trace for a code in column 1: UP returns to the
        ' row, RIGHT lands on the read-only description, and CellEnter then tabs on to the
        ' quantity.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            SendKeys.Send("{TAB}")
            SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = LastCol Then
            ' After the quantity, Home goes to the serial column of the row the grid has moved to;
            ' that column is read-only, so CellEnter tabs on to its code cell.
            SendKeys.Send("{home}")
        Else
            If e.ColumnIndex = 1 Then
                SendKeys.Send("{Up}")
                SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter

        On Error Resume Next
        ' Read-only cells are skipped forward with Tab, except on the last input column or when
        ' the Left key has set txtBranch.Tag, so the user can still move left across them.
        If DgvItem.CurrentCell.ReadOnly Then
            If txtBranch.Tag <> "Y" And Not e.ColumnIndex = LastCol Then
                SendKeys.Send("{Tab}")
            End If
        End If
        ' The flag lasts for one cell entry only.
        txtBranch.Tag = ""
    End Sub

    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating

        On Error Resume Next
        If e.ColumnIndex = 1 Then
            ' A lone "." in the code cell jumps to the Save button without a lookup.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub  'if only enter do not search
            ' GetBarcode turns the typed text into the product code that GetProMas then loads into
            ' ProData.
            Dim Bcod As String = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(Bcod, ProData)
            ' For an unknown code, the typed text seeds the product search and its choice replaces
            ' the cell. A non-empty choice is committed with Enter so this handler runs again on
            ' it, and Cancel keeps the editor open meanwhile.
            If ProData.CPM_EXIST = False Then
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
                ' The cell shows the resolved code, while column 4 keeps the text as typed.
                DgvItem(1, e.RowIndex).Value = Bcod
                DgvItem.RefreshEdit()
                DgvItem(2, e.RowIndex).Value = ProData.CPM_NM
                ' Column 4 holds the text last accepted on this row, so the price in column 5 is
                ' reloaded only when the code changes; revalidating the same code keeps the
                ' existing price.
                If Trim(RnullS(DgvItem.Item(4, e.RowIndex).Value)) <> Trim(RnullS(e.FormattedValue)) Then
                    DgvItem(5, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False)
                End If
                DgvItem(4, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))
            End If
        Else
        End If
    End Sub

    Private Sub txtVouNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVouNo.GotFocus

        On Error Resume Next
        ' Entering the voucher box wipes any unsaved entry and refills the number.
        ClearAll()
        ClearItems()
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = 1
        End If
    End Sub

    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating

        On Error Resume Next
        ' An empty number keeps focus in the box.
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = "1"
        End If
        ' GetTRct fills RctData with the header and Dt with the lines; TrhExists tells whether the
        ' voucher is stored.
        RctdataFn.GetTRct(CDbl(Val(txtVouNo.Text)), RctData, Dt)
        If Not RctData.TrhExists Then
            Editing = False
        Else
            Editing = True
            ' When a default branch is set, a stored voucher of another branch is refused and
            ' focus stays here.
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                    MessageBox.Show("This voucher does not belongs to Default Branch")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        txtVouNo.Tag = "Y"
        Scatter()
        txtVouNo.Tag = ""
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next
        ' Disabling AutoValidate stops a cancelling Validating handler, such as the supplier or
        ' branch check, from blocking the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                ' Rows.Count includes the blank new row, so Escape saves when at least one
                ' line has been entered.
                If DgvItem.Rows.Count > 1 Then
                    SaveData()
                End If
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' On ordinary controls Enter moves focus forward like Tab; buttons keep Enter for
            ' clicking, and the grid runs its own navigation.
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then
                Exit Sub
            Else
                Call SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        On Error Resume Next
        ' Assigning an empty string gives the null character, so the semicolon is not passed on as
        ' typed.
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' Without branch accounting, the branch is fixed to the default code and its controls are
        ' hidden.
        If Not m_BranchAccounting Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        ' A known default branch shows its name and is locked against editing and tabbing.
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If
        syscFn.GetSysc(Sysc)
        ' ClearAll runs last, so the form starts empty with a voucher number.
        ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter

        On Error Resume Next
        ' Numbers the entered row, so the blank new row shows its serial as soon as the cursor
        ' reaches it.
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1

    End Sub

    Private Sub DtpBdt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DtpBdt.Validating

        On Error Resume Next
        Dim dtget As String = Format(m_Date, "yyyy-MM-dd").ToString
        Dim dtset As String = Format(DtpBdt.Value, "yyyy-MM-dd").ToString

    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown

        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the branch search, which writes its choice into txtBranch.
            m_srchBrMas(txtBranch)
        End If
    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating

        On Error Resume Next
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        ' An unknown branch cancels validation and keeps focus on the box.
        If Not Brdata.Cbrexist Then
            e.Cancel = True
            Exit Sub
        End If
        LblBranch.Text = Brdata.Cbrname
    End Sub

    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown

        On Error Resume Next

        If e.KeyCode = Keys.F3 Then
            ' F3 opens the customer search, which fills txtSupCode with the chosen code.
            m_CusSrch(txtSupCode, "")
        End If
    End Sub

    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating

        On Error Resume Next

        cusdataFn.GetCusmas(txtSupCode.Text, Cusdata, "", "")
        ' The supplier code must exist in the customer master; otherwise focus stays in the box.
        If Not Cusdata.Cuexists Then
            e.Cancel = True
            Exit Sub
        Else
            lblSuplier.Text = RnullS(Cusdata.CuNM)
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown

        On Error Resume Next
        If e.KeyCode = Keys.Left Then
            ' Marks a leftward move so that CellEnter does not tab forward again off a read-only
            ' cell.
            txtBranch.Tag = "Y"
        End If
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Information) _
               = MsgBoxResult.Ok Then
                ' Totals are recomputed right after the row is removed.
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
            End If
        End If
        If (e.KeyCode = Keys.F3) Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then     'F3 Search for code and Group or global Search.
                ' The current cell text seeds the product search; a non-empty choice is committed
                ' with Enter, which runs CellValidating on it.
                LblError.Text = RnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If
        Else
            If e.KeyCode = Keys.Enter Then
                If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                    SendKeys.Send("{TAB}")
                    If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                        SendKeys.Send("{UP}")
                    End If
                ElseIf DgvItem.CurrentCell.ColumnIndex = LastCol Then
                    SendKeys.Send("{HOME}")
                Else
                    If DgvItem.CurrentCell.ColumnIndex = 1 Then
                        ' Keys are queued and act after the grid handles Enter; UP only offsets
                        ' the grid's move down when a row exists below.
                        If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                            SendKeys.Send("{UP}")
                        End If
                        SendKeys.Send("{RIGHT}")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        On Error Resume Next
        If (e.KeyCode = Keys.F3) Then
            ' Acts once per editor opening, since the flag set by EditingControlShowing is cleared
            ' after the first F3.
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                ' The editor's text is written into the code column of the current row.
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
    ''' Rows with a blank code are skipped. Line value is qty × price, e.g. 2.5 × 40 = 100. Serial
    ''' numbers are renumbered from 1, and the sum goes to LblTot before the net is recomputed.
    ''' </summary>
    Private Sub Calc_Total()

        On Error Resume Next
        Dim Row As Integer, Tot As Double = 0.0
        Dim ntot As Double = 0.0
        ' Dt is repointed to the grid's bound table, replacing the lines GetTRct loaded.
        Dt = DgvItem.DataSource
        For Row = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem(1, Row).Value))) <> 0 Then
                ' Quantity is rewritten in its display form and price passed through rnull before
                ' the two are multiplied.
                DgvItem(3, Row).Value = TransformN(rnull(DgvItem(3, Row).Value), 12, m_IQtypos, False)
                DgvItem(5, Row).Value = rnull(DgvItem(5, Row).Value)
                ntot = rnull(DgvItem(3, Row).Value) * rnull(DgvItem(5, Row).Value)
                DgvItem(0, Row).Value = Row + 1
                Tot = Tot + ntot
            End If
        Next
        DgvItem.Tag = ""
        LblTot.Text = TransformN(Tot, 12, m_IDecpos, False)
        ' Calling the Add handler directly recomputes the net and rounding from the new total.
        TxtAdd_TextChanged(TxtAdd, EventArgs.Empty)
    End Sub

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing

        On Error Resume Next
        If (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2) AndAlso TypeOf e.Control Is TextBox Then
            sSrchFlg = "I"
            ' The grid reuses one TextBox editor, so each handler is removed before being added to
            ' keep it attached only once.
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged

        On Error Resume Next
        ' Net is add minus less plus total minus discount plus tax; LblCoin gets the rounding to a
        ' whole amount and LblNet the rounded net. Example: a total of 100.40 gives net 100.40,
        ' coin 100 - 100.40 = -0.40 and net 100. Math.Round defaults to round-half-even, so 100.50
        ' rounds to 100.
        LblNet.Text = TransformN((CDbl(Val(TxtAdd.Text)) - CDbl(Val(TxtLess.Text))) + CDbl(Val(LblTot.Text)) - CDbl(Val(LblDis.Text)) + CDbl(Val(LblTax.Text)), 12, m_IDecpos, False)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
    End Sub

    Private Sub TxtLess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus

        On Error Resume Next
        ' All text is selected so that typing replaces the old amount.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length
        Application.DoEvents()

    End Sub

    Private Sub TxtLess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged

        On Error Resume Next
        ' Same calculation as TxtAdd_TextChanged, so a change in either box refreshes net and
        ' coin.
        LblNet.Text = TransformN((CDbl(Val(TxtAdd.Text)) - CDbl(Val(TxtLess.Text))) + CDbl(Val(LblTot.Text)) - CDbl(Val(LblDis.Text)) + CDbl(Val(LblTax.Text)), 12, m_IDecpos, False)
        LblCoin.Text = TransformN(Math.Round(Val(LblNet.Text), 0) - Val(LblNet.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click

        On Error Resume Next
        ' A supplier is required before saving.
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered")
            txtSupCode.Focus()
            Exit Sub
        End If
        SaveData()
        ' A non-zero voucher number after SaveData means the insert succeeded. The form is then
        ' cleared and focus returned to the voucher box, whose GotFocus handler clears it again
        ' and refills the number.
        If Not RctData.Trhvn = 0 Then
            ClearAll()
            txtVouNo.Focus()
        End If
    End Sub

    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Opt As String)

        Dim FrmRptV As New Rpt_Viewer
        Dim rptDoc2 As New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Dim DtVt As New DataTable, Dtadj As New DataTable
        ' RPT_BILL supplies the bill lines for the given number and branch; the TRANSFER report
        ' file is loaded from the Reports folder under the startup path and bound to them.
        DtVt = RctdataFn.RPT_BILL(Billno, Brcod)
        rptDoc2.Load(Application.StartupPath & "/Reports/TRANSFER.rpt")
        rptDoc2.SetDataSource(DtVt)
        FrmRptV.CrptV.ReportSource = rptDoc2
        FrmRptV.Show()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.Click

        Me.Close()
    End Sub

    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating

        On Error Resume Next
        ' Totals follow every row change, since this runs whenever the grid leaves a row.
        Calc_Total()
    End Sub

    Private Sub BtnSclose_Click(ByVal sender As Object, ByVal e As System.EventArgs)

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

End Class
