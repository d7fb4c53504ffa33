' Records an exchange against a product: the operator picks a product in TxtFrom and lists scrap
' items in DgvItem. The difference between the product's MRP and the scrap total is saved and
' printed on a label. Validating TxtFrom fills the product labels and calls Scatter, which builds
' and binds a fresh seven-column line table. CellValidating checks each typed code against the
' scrap master, and Calc_Total keeps amounts, net and exchange rate current. Saving runs
' Calc_Total, Setdata and the insert, then View_BARCODE prints from the labels, so ClearAll must
' come only after printing. Cursor movement is driven by sent keys, with Lastcol, sSrchFlg and
' txtBranch.Tag shared between the key and cell handlers.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class Exchange
    ''' <summary>
    ''' Lastcol holds the grid index of the rate column, the last cell the cursor visits on a line;
    ''' Scatter sets it and the Enter and end-edit handlers read it.
    ''' </summary>
    Dim Lastcol As Integer, Stid As Double, sSrchFlg As String
    Dim Editing As Boolean
    Dim RctData As New ClassExchange, M_SpRDt As New DataTable, RctdataFn As New ClassExchangeFn
    Dim Scdata As New ClassScrap, ScdataFn As New ClassScrapFn, SpDt As New DataTable, AcDt As New DataTable
    Dim Brdata As New ClassBranch, BrdataFn As New ClassBranchFn
    Dim Proediting As Boolean
    Dim ProData As New ClassProduct, ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock, StockDataFn As New ClassStockFn
    Dim Sysc As New ClassSettings, syscFn As New ClassSettingFn
    Dim Dt As New DataTable
    Dim Qtyvalidate, Codevalidate As Boolean
    Dim Tstock, TUstock As Double
    Dim Pc As String

    ''' <summary>
    ''' Builds a new, empty line table each time a product is validated, so lines already entered
    ''' are dropped, then binds it and sets headers, widths and formats. The order in which columns
    ''' are added fixes the indexes the other handlers use: 0 serial, 1 code, 2 description, 3 qty,
    ''' 4 rate, 5 amount, 6 the code the rate was last filled for.
    ''' </summary>
    Private Sub Scatter()
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New System.Data.DataColumn("EI_SNO", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("EI_SMCOD", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("SM_NM", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("EI_QTY", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("EI_RATE", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("EI_AMT", GetType(String)))
        SpDt.Columns.Add(New System.Data.DataColumn("EI_OCOD", GetType(String)))
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvItem.Columns
            .Item("EI_SNO").Width = 30
            .Item("EI_SNO").HeaderText = "Sn"
            .Item("EI_SNO").DisplayIndex = 0
            .Item("EI_SNO").ReadOnly = True
            CType(DgvItem.Columns("EI_SMCOD"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("EI_SMCOD").Width = 110
            .Item("EI_SMCOD").HeaderText = "Code"
            .Item("EI_SMCOD").DisplayIndex = 1
            .Item("SM_NM").Width = 310
            .Item("SM_NM").HeaderText = "Description"
            .Item("SM_NM").ReadOnly = True
            .Item("SM_NM").DisplayIndex = 2
            .Item("EI_QTY").Width = 58
            .Item("EI_QTY").HeaderText = "Qty"
            .Item("EI_QTY").DisplayIndex = 3
            .Item("EI_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("EI_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' Quantities show as whole numbers; rate and amount use m_IDecpos decimals, so a value
            ' of 2 gives the format N2.
            .Item("EI_QTY").DefaultCellStyle.Format = "N" & 0
            .Item("EI_RATE").HeaderText = "Rate"
            .Item("EI_RATE").DisplayIndex = 4
            .Item("EI_RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("EI_RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("EI_RATE").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("EI_AMT").Width = 79
            .Item("EI_AMT").HeaderText = "Amount"
            .Item("EI_AMT").DisplayIndex = 5
            .Item("EI_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("EI_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("EI_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("EI_OCOD").DisplayIndex = 6
            ' CellValidating compares a newly validated code with this hidden value to decide
            ' whether to reset the rate.
            .Item("EI_OCOD").Visible = False
            ' Qty (3) and rate (4) are the editable cells after the code; the description between
            ' them is read-only.
            Lastcol = 4
        End With
        Calc_Total()
        DgvItem.Tag = ""
        ' When Editing is set, the grid is paged down and the cursor is placed on the code cell of
        ' the last row.
        If Editing Then
            SendKeys.Send("{PGDN}")
            SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        Else

        End If
    End Sub
    Private Sub ClearItems()
        TxtFrom.Text = ""
        Lblfrom.Text = ""
        LblMrp.Text = ""
        LblNetrate.Text = ""
        LblSrt.Text = ""
    End Sub
    ''' <summary>
    ''' Recalculates first because Setdata reads the net and exchange-rate labels rather than the
    ''' grid.
    ''' </summary>
    Private Sub SaveData()
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() Then
            Call RctdataFn.Insertdata(RctData)
        End If
    End Sub
    ''' <summary>
    ''' The grid's lines, less the blank one, are stored as XML under the table name "Table", one
    ''' element per row with the seven column values. The exchange is dated the working date.
    ''' </summary>
    Private Function Setdata() As Boolean
        Dim XmlSW As New System.IO.StringWriter, I As Integer
        M_SpRDt = FilledLines(DgvItem.DataSource)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(XmlSW)
        With RctData
            .Trhbc = txtBranch.Text
            .TrhDt = m_Date
            .Tdet = XmlSW.ToString()
            .TrhPmcod = Trim(TxtFrom.Text)
            .TrhPmnm = Trim(Lblfrom.Text)
            ' Amounts are read back from label text with Val, so the labels must hold the figures
            ' from the latest Calc_Total.
            .TrhMrp = Val(LblMrp.Text)
            .TrhNrt = Val(LblNetrate.Text)
            .TrhRamt = Val(LblNet.Text)
            ' TrhSrt receives the MRP less the scrap total, as computed into LblExrate.
            .TrhSrt = Val(LblExrate.Text)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Empties the lines but keeps SpDt's columns, so the grid keeps its layout; TxtFrom and the
    ''' branch are left unchanged.
    ''' </summary>
    Private Sub ClearAll()
        LblNet.Text = ""
        Lblfrom.Text = ""
        LblNetrate.Text = ""
        LblMrp.Text = ""
        LblSrt.Text = ""
        LblMrp.Text = ""
        SpDt.Clear()
        DgvItem.DataSource = SpDt
    End Sub

    ''' <summary>
    ''' Enter commits an edit and moves the cursor down a row, and the keys sent here return it to
    ''' the edited row. From qty, Tab then Up reaches rate on the same line. From rate, Home goes to
    ''' column 0, which CellEnter skips onto the code. From the code cell, Up and Right land on the
    ''' read-only description, which CellEnter tabs past to qty.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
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
    ''' Read-only cells other than column 4 are skipped by sending Tab, which passes over the serial
    ''' and description columns. After Left is pressed in the grid, txtBranch.Tag is "Y" and the
    ''' skip is suppressed once, so the user can move leftwards; the flag is cleared on every cell
    ''' entry.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly = True And e.ColumnIndex <> 4 Then
            If txtBranch.Tag <> "Y" Then
                SendKeys.Send("{Tab}")
            End If
        End If
        txtBranch.Tag = ""
    End Sub

    ''' <summary>
    ''' Column 1 is the scrap code; a change in any other column only triggers a recalculation.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating

        On Error Resume Next
        If (e.ColumnIndex = 1) Then
            ' A lone "." in the code cell jumps to the save button instead of looking up a code.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            ' An empty code is accepted, so a blank line can be left.
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            Pc = Trim(rnullS(e.FormattedValue))
            Call ScdataFn.GetSCRAPMas(Pc, Scdata)
            ' For an unknown code, the search opens seeded with the typed text and its choice is
            ' written back into the cell. Enter is sent if a code was chosen, and validation is
            ' cancelled so the cursor stays on the code.
            If Not Scdata.ScEXIST Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    LblError.Text = e.FormattedValue
                    Call m_srchScrapMas(LblError)
                    DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                    DgvItem.RefreshEdit()
                    If Len(Trim(LblError.Text)) <> 0 Then
                        SendKeys.Send("{Enter}")
                    End If
                    LblError.Text = ""
                    e.Cancel = True
                End If
            Else
                DgvItem(1, e.RowIndex).Value = Pc
                DgvItem.RefreshEdit()
                DgvItem(2, e.RowIndex).Value = Scdata.ScNM
                ' The rate is reset from the scrap master only when the code differs from the one
                ' stored in column 6, so a rate typed over the default survives revalidating the
                ' same code. For example, code A with master rate 12 fills 12; changing the rate
                ' to 10 and re-entering A keeps 10.
                If Trim(rnullS(DgvItem(6, e.RowIndex).Value)) <> Trim(Pc) Then
                    DgvItem(4, e.RowIndex).Value = TransformN(rnull(Scdata.ScRate), 10, m_IDecpos, False, "")
                End If
                DgvItem(6, e.RowIndex).Value = Pc
            End If
        Else
            ' Calc_Total reads committed cell values, and the value being validated is committed
            ' only afterwards; RowValidating recalculates again when the row is left.
            Call Calc_Total()
        End If
    End Sub

    ''' <summary>
    ''' Validation is switched off before the form goes, so a cancelling Validating handler, such as
    ''' an unknown product in TxtFrom, cannot keep it open.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form after confirmation, with No as the default button. Enter acts as Tab
    ''' except on buttons and on the grid, whose own KeyDown handles Enter.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced with a null character, so it is not entered.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without branch accounting, the branch is fixed to m_BranchCode and its field and
        ' captions are hidden.
        If Not m_BranchAccounting Then txtBranch.Text = m_BranchCode : txtBranch.Visible = False : LblBranch.Visible = False : LblBranchCap.Visible = False
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            Call BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            ' A known branch is shown by name and locked, so the cursor never stops on it.
            If Brdata.Cbrexist Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If
        syscFn.GetSysc(Sysc)
        Call ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        ' The serial number follows row position when a row is entered, so the first row shows 1.
        ' Rows after a deleted one keep their old number until they are entered again.
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DgvItem_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        Call Calc_Total()
    End Sub
    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call m_srchBrMas(txtBranch)
        End If
    End Sub
    ''' <summary>
    ''' An unknown branch cancels validation, which holds focus in the field.
    ''' </summary>
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        Call BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Not Brdata.Cbrexist Then
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        ' Under Mono a grid reached by Tab or clicked below its lines has no current cell: its keys are left alone.
        If DgvItem.CurrentCell Is Nothing Then Exit Sub
        ' Left sets the flag that stops CellEnter from tabbing past a read-only cell, so a move to
        ' the left is not undone.
        If e.KeyCode = Keys.Left Then
            txtBranch.Tag = "Y"
        End If
        ' Delete is ignored on the new-row placeholder; a confirmed delete recalculates the
        ' totals.
        If e.KeyCode = Keys.Delete AndAlso Not DgvItem.CurrentRow.IsNewRow Then
            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Call Calc_Total()
            End If
        End If

        ' F3 on the code cell outside edit mode opens the scrap search with the cell's text, and
        ' sends Enter when a code is chosen.
        If e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = rnullS(DgvItem(1, DgvItem.CurrentRow.Index).Value)
                Call m_srchScrapMas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Enter Then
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
    ''' Attached to the code cell's editing textbox: F3 searches with the text being typed and
    ''' writes the choice into both the cell and the textbox. sSrchFlg is "I" only while the editing
    ''' control belongs to column 1, and it is cleared after each F3.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.Text
                Call m_srchScrapMas(LblError)
                DgvItem(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.Text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' Each row with a code gets amount = qty × rate; rows without a code are skipped. The amounts
    ''' are summed into LblNet, and LblExrate is the MRP less that net. For example, 3 × 12.50 =
    ''' 37.50 and 2 × 10 = 20 give a net of 57.50, and an MRP of 100 gives 42.50.
    ''' </summary>
    Private Sub Calc_Total()
        Dim LTamt As Double, I As Integer, Slt As Double
        LTamt = 0
        For I = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(rnullS(DgvItem(1, I).Value))) = 0 Then Continue For
            DgvItem(5, I).Value = TransformN(rnull(DgvItem(3, I).Value) * rnull(DgvItem(4, I).Value), 11, m_IDecpos, False, "")
            ' The sum uses the amount as stored after TransformN, not the raw product.
            Slt = rnull(DgvItem(5, I).Value)
            LTamt = LTamt + Slt
        Next
        LblNet.Text = TransformN(LTamt, 12, m_IDecpos, False, "")
        LblExrate.Text = TransformN(Val(LblMrp.Text) - Val(LblNet.Text), 11, m_IDecpos, False, "")
        DgvItem.Tag = ""
    End Sub

    ''' <summary>
    ''' The grid reuses one editing textbox across cells, so each handler is removed before being
    ''' added; otherwise it would fire once for every cell edited.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        If DgvItem.CurrentCell.ColumnIndex = 1 AndAlso TypeOf e.Control Is TextBox Then
            sSrchFlg = "I"
            RemoveHandler CType(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
            AddHandler CType(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf CellKeyPress)
            RemoveHandler CType(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
            AddHandler CType(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf CellKeyDown)
        Else
            sSrchFlg = ""
        End If
        If DgvItem.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
            RemoveHandler CType(e.Control, TextBox).GotFocus, New EventHandler(AddressOf SkipSlno)
            AddHandler CType(e.Control, TextBox).GotFocus, New EventHandler(AddressOf SkipSlno)
        End If
    End Sub
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The insert comes before the print, which reads RctData.Barcode and the labels, and ClearAll
    ''' runs only after printing.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        Call SaveData()
        Call View_BARCODE()
        Call ClearAll()
        TxtFrom.Focus()
    End Sub
    Private Sub View_BARCODE()
        Dim objRpt = New Rpt_Viewer()
        Dim rptDoc As ReportDocument = New ReportDocument
        ' The report is loaded from Reports under the application folder and filled with barcode,
        ' product name, MRP and exchange rate. One uncollated copy of pages 1 to 999 is then sent
        ' to the printer.
        rptDoc.Load(Application.StartupPath + "/Reports/EXCH.rpt")
        rptDoc.SetParameterValue("barcode", Trim(RctData.Barcode))
        rptDoc.SetParameterValue("Nm", Trim(Lblfrom.Text))
        rptDoc.SetParameterValue("mrp", "MRP " & Trim(TransformN(Val(LblMrp.Text), 12, m_IDecpos, False, "")))
        rptDoc.SetParameterValue("rate", "RM PRICE " & Trim(TransformN(Val(LblExrate.Text), 12, m_IDecpos, False, "")))
        rptDoc.PrintToPrinter(1, False, 1, 999)
        rptDoc.Close()
        rptDoc.Dispose()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub Txtprt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' F3 opens the product search into TxtFrom and tabs away, which fires TxtFrom_Validating for
    ''' the chosen product.
    ''' </summary>
    Private Sub TxtFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFrom.KeyDown
        If e.KeyCode = Keys.F3 Then
            TxtFrom.Tag = "Y"
            Call m_srchpromas(TxtFrom)
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub TxtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFrom.Validating
        ' The entry is replaced by the value GetBarcode returns before the product master lookup,
        ' so the field ends up holding that value.
        TxtFrom.Text = ProDataFn.GetBarcode(Trim(TxtFrom.Text), Stid, "")
        Call ProDataFn.GetProMas(Trim(TxtFrom.Text), ProData)
        ' An unknown product cancels validation and keeps focus; a known one fills the rate labels
        ' and rebuilds the grid through Scatter.
        If Not ProData.CPM_EXIST Then
            e.Cancel = True
        Else
            Lblfrom.Text = ProData.CPM_NM
            LblNetrate.Text = TransformN(ProData.CPM_NRT, 11, m_IDecpos, False, "")
            LblSrt.Text = TransformN(ProData.CPM_SRT, 11, m_IDecpos, False, "")
            LblMrp.Text = TransformN(ProData.CPM_MRP, 11, m_IDecpos, False, "")
            Call Scatter()
        End If
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
