' A data-entry form for a combo pack: a product typed in TxtFrom is resolved, any saved pack for
' it is loaded, and its lines are edited in DgvItem before being saved. TxtFrom_Validating sets
' Editing from Getcombopack, then calls Scatter, which copies the header into the controls and
' rebuilds the grid from Dt. Code cells are checked against the product master in CellValidating,
' which fills in the name and rates. Btnsave runs SaveData, where Setdata turns the grid lines
' into XML inside RctData before Insertdata stores it. Much of the grid and form movement is
' driven by queued SendKeys keystrokes.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Common

Public Class Combopack
    ''' <summary>
    ''' Column index where a grid line ends; Scatter sets it to 6 (CD_QTY), and the Enter handlers
    ''' send Home when it is reached.
    ''' </summary>
    Dim Lastcol As Integer
    Dim Stid As Double
    ''' <summary>
    ''' Holds "I" only while the Code column's editor is open; CellKeyDown searches on F3 only under
    ''' that flag.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True when Getcombopack found a saved pack; Scatter then copies the header and moves the
    ''' cursor to the last grid row.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Header record shared by loading (Getcombopack fills it) and saving (Setdata fills it,
    ''' Insertdata writes it).
    ''' </summary>
    Dim RctData As New ClassCompopack
    Dim M_SpRDt As New DataTable
    Dim RctdataFn As New ClassCombopackFn
    ''' <summary>
    ''' Data source of DgvItem; Scatter rebuilds it and ClearAll empties it.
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
    ''' Filled by Getcombopack with the pack's saved lines; Scatter copies each row into SpDt.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Qtyvalidate, Codevalidate As Boolean
    Dim Tstock, TUstock As Double
    ''' <summary>
    ''' Code returned by GetBarcode in CellValidating; it is looked up and then written back into
    ''' the Code cell.
    ''' </summary>
    Dim Pc As String
    ''' <summary>
    ''' Header values are copied only for an existing pack, so for a new pack the typed rate and
    ''' dates stay as they are.
    ''' </summary>
    Private Sub Scatter()
        If Editing = True Then
            With RctData
                txtBranch.Text = .Trhbc
                LblBranch.Text = RctData.TrhBrnm
                TxtFrom.Text = .TrhPmcod
                Lblfrom.Text = .TrhPmnm
                TxtSrt.Text = RctData.TrhSrt
                DtpFr.Value = RctData.TrhDtf
                DtpTo.Value = RctData.TrhDtt
            End With
        End If
        'POPULATE DATAGRIDVIEW
        SpDt = New DataTable
        ' The table is rebuilt with all-string columns so TransformN's formatted text goes in
        ' unchanged.
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("CD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("CD_PMCOD", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("CD_NRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("CD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("CD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("CD_QTY", GetType(String)))
        Dim M_Count As Integer = 0
        ' Each row of Dt becomes one grid line numbered from 1; three rows get serials 1, 2 and 3.
        For Each drRow As DataRow In Dt.Rows
            M_Count = M_Count + 1
            SpDt.Rows.Add(M_Count, RnullS(drRow("CD_PMCOD")), RnullS(drRow("PM_NM")), _
                          TransformN(rnull(drRow("CD_NRT")), 10, M_IDecpos), TransformN(rnull(drRow("CD_SRT")), 10, M_IDecpos), TransformN(rnull(drRow("CD_MRP")), 10, M_IDecpos), TransformN(rnull(drRow("CD_QTY")), 5, 0))
        Next
        ' Binding creates the grid's columns from SpDt, so the column setup below has to come
        ' after it.
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' DisplayIndex 0 to 6 follows the table's column order; Sn and Description are read-only,
        ' so CellEnter tabs past them.
        With DgvItem.Columns
            .Item("CD_SNO").Width = 30
            .Item("CD_SNO").HeaderText = "Sn"
            .Item("CD_SNO").DisplayIndex = 0
            .Item("CD_SNO").ReadOnly = True
            CType(DgvItem.Columns.Item("CD_PMCOD"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("CD_PMCOD").Width = 110
            .Item("CD_PMCOD").HeaderText = "Code"
            .Item("CD_PMCOD").DisplayIndex = 1
            .Item("PM_NM").Width = 310
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2
            .Item("CD_NRT").Width = 100
            .Item("CD_NRT").HeaderText = "Net.Rate"
            .Item("CD_NRT").DisplayIndex = 3
            .Item("CD_NRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_NRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_NRT").DefaultCellStyle.Format = "N2"
            .Item("CD_SRT").Width = 100
            .Item("CD_SRT").HeaderText = "Rate"
            .Item("CD_SRT").DisplayIndex = 4
            .Item("CD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' With M_IDecpos 2, Str gives " 2", LTrim gives "2", and the format becomes "N2".
            .Item("CD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(M_IDecpos))
            .Item("CD_MRP").Width = 100
            .Item("CD_MRP").HeaderText = "MRP"
            .Item("CD_MRP").DisplayIndex = 5
            .Item("CD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(M_IDecpos))
            .Item("CD_QTY").Width = 58
            .Item("CD_QTY").HeaderText = "Qty"
            .Item("CD_QTY").DisplayIndex = 6
            .Item("CD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("CD_QTY").DefaultCellStyle.Format = "N3"
            Lastcol = 6
        End With
        Calc_Total()
        DgvItem.Tag = ""
        ' For a saved pack, PgDn and Up are queued, DoEvents lets the grid take focus, and the
        ' cursor goes to the Code cell of the last row.
        If Editing = True Then
            System.Windows.Forms.SendKeys.Send("{PGDN}")
            System.Windows.Forms.SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        Else
        End If
    End Sub
    Private Sub ClearItems()
        TxtFrom.Text = ""
        Lblfrom.Text = ""
        TxtSrt.Text = ""
    End Sub
    ''' <summary>
    ''' Setdata returns True here, so Insertdata runs on every save; Calc_Total resets the Tag set
    ''' just above.
    ''' </summary>
    Private Sub SaveData()
        Dim M_Flg As Boolean
        DgvItem.Tag = "Y"
        Calc_Total()
        M_Flg = Setdata()
        If M_Flg = True Then
            RctdataFn.Insertdata(RctData)
            M_Flg = True
        End If
    End Sub
    Private Function Setdata() As Boolean
        Dim stream As New StringWriter
        ' DataTable.WriteXml needs a table name, which is why one is set before writing.
        M_SpRDt = FilledLines(DgvItem.DataSource)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(stream)
        With RctData
            .Trhbc = txtBranch.Text
            ' The grid's filled lines go into one XML string stored with the pack.
            .Tdet = stream.ToString
            ' Val reads leading digits and gives 0 for text that is not numeric, so "12.5x" is
            ' stored as 12.5.
            .TrhSrt = Val(TxtSrt.Text)
            .TrhDtf = DtpFr.Value
            .TrhDtt = DtpTo.Value
            .TrhPmcod = Trim(TxtFrom.Text)
            .TrhPmnm = Trim(Lblfrom.Text)
        End With
        Return True
    End Function
    ''' <summary>
    ''' Only rows are cleared and the columns stay; on first load SpDt has no columns yet, so the
    ''' grid stays empty until Scatter runs.
    ''' </summary>
    Private Sub ClearAll()
        SpDt.Clear()
        DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
    End Sub

    ''' <summary>
    ''' Errors here are ignored. Enter moves the grid down a row, so Tab followed by Up ends one
    ''' cell to the right on the same row; after the last column Home returns to the start of the
    ''' row.
    ''' </summary>
    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        If e.ColumnIndex >= 2 And e.ColumnIndex < Lastcol Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            System.Windows.Forms.SendKeys.Send("{UP}")
        ElseIf e.ColumnIndex = Lastcol Then
            System.Windows.Forms.SendKeys.Send("{home}")
        ElseIf e.ColumnIndex = 1 Then
            System.Windows.Forms.SendKeys.Send("{Up}")
            System.Windows.Forms.SendKeys.Send("{RIGHT}")
        End If
    End Sub

    ''' <summary>
    ''' Read-only cells other than column 4 are tabbed past, unless a Left arrow set txtBranch.Tag
    ''' to "Y". The flag is cleared after each entry so it covers only one move.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If DgvItem.CurrentCell.ReadOnly = True And e.ColumnIndex <> 4 Then
            If txtBranch.Tag <> "Y" Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If
        txtBranch.Tag = ""
    End Sub

    ''' <summary>
    ''' Applies to the Code column only. "." jumps to the save button and a blank value passes. Any
    ''' other text is resolved through GetBarcode and GetProMas; other columns just call Calc_Total.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next
        If e.ColumnIndex = 1 Then
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub
            Pc = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
            ProDataFn.GetProMas(Pc, ProData)
            If ProData.CPM_EXIST = False Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    LblError.Text = e.FormattedValue
                    ' An unknown code opens the product search seeded with the typed text. The
                    ' chosen code is written into the cell and Enter is sent if one was picked.
                    ' Cancelling keeps the cell in edit.
                    m_srchpromas(LblError)
                    DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                    DgvItem.RefreshEdit()
                    If Len(Trim(LblError.Text)) <> 0 Then System.Windows.Forms.SendKeys.Send("{Enter}")
                    LblError.Text = ""
                    e.Cancel = True
                    Exit Sub
                Else
                End If
            Else
                ' The resolved code replaces what was typed, such as a barcode, and then the name
                ' and the three rates fill columns 2 to 5.
                DgvItem.Item(1, e.RowIndex).Value = Pc
                DgvItem.RefreshEdit()
                DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                DgvItem.Item(3, e.RowIndex).Value = TransformN(rnull(ProData.CPM_NRT), 10, M_IDecpos)
                DgvItem.Item(4, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 10, M_IDecpos)
                DgvItem.Item(5, e.RowIndex).Value = TransformN(rnull(ProData.CPM_MRP), 10, M_IDecpos)
            End If
        Else
            Calc_Total()
        End If

    End Sub
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape asks for confirmation with No as the default. Return acts as Tab everywhere except
    ''' buttons and the grid, which handle Enter themselves.
    ''' </summary>
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + vbDefaultButton2 + vbYesNo) = vbYes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Return Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            End If
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is swallowed on every control of the form.
        If e.KeyChar = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub

    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without branch accounting, the branch is forced to the default branch and hidden. A
        ' default branch that is found also gets its name shown and the field locked.
        If m_BranchAccounting = False Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist = True Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If
        syscFn.GetSysc(Sysc)
        ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Keeps Sn 1-based, so the row at index 4 shows 5.
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1
    End Sub

    Private Sub DgvItem_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        Calc_Total()
    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_srchBrMas(txtBranch)
        End If
    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        ' An unknown branch, blank text included, cancels validation and keeps focus in the box.
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Brdata.Cbrexist = False Then
            e.Cancel = True
            Exit Sub
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        Dim M_Count As Integer

        If e.KeyCode = Keys.Left Then
            ' Flags a leftward move so CellEnter does not tab straight back over a read-only cell.
            txtBranch.Tag = "Y"
        End If
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel + vbInformation + vbDefaultButton2) = vbOK Then
                ' The uncommitted new row is never removed; only real rows are deleted after OK,
                ' and Cancel is the default button.
                If Not DgvItem.CurrentRow.IsNewRow Then DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
            End If
        End If
        If e.KeyCode = Keys.F3 Then
            If DgvItem.CurrentCell.ColumnIndex = 1 Then
                LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then System.Windows.Forms.SendKeys.Send("{Enter}")
                LblError.Text = ""
            End If
        ElseIf e.KeyCode = Keys.Return Then
            ' Up is sent only when a row exists below, because Enter does not move down from the
            ' last row and Up there would move the cursor up a line.
            If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < Lastcol Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then System.Windows.Forms.SendKeys.Send("{UP}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = Lastcol Then
                System.Windows.Forms.SendKeys.Send("{HOME}")
            ElseIf DgvItem.CurrentCell.ColumnIndex = 1 Then
                If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then System.Windows.Forms.SendKeys.Send("{UP}")
                System.Windows.Forms.SendKeys.Send("{RIGHT}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attached to the Code column's editor. F3 opens the search with the editor's text and writes
    ''' the result to both the cell and the editor.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                sender.text = LblError.Text
                LblError.Text = ""
            End If
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' Resets the grid's Tag to an empty string, so a Tag set by a caller such as SaveData is
    ''' cleared here.
    ''' </summary>
    Private Sub Calc_Total()
        Dim M_WRATE As Double
        Dim M_QTY As Double
        DgvItem.Tag = ""
    End Sub
    ''' <summary>
    ''' The grid reuses its editing controls across cells, so each handler is removed before it is
    ''' added to keep it from running twice. Leaving the Code column clears the flag and detaches
    ''' CellKeyDown, so F3 search works only there.
    ''' </summary>
    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        If DgvItem.CurrentCell.ColumnIndex = 1 Then
            If TypeOf e.Control Is TextBox Then
                sSrchFlg = "I"
                RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            End If
        Else
            sSrchFlg = ""
            If TypeOf e.Control Is TextBox Then RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
        End If
        If DgvItem.CurrentCell.ColumnIndex = 0 Then
            If TypeOf e.Control Is TextBox Then
                RemoveHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
                AddHandler DirectCast(e.Control, TextBox).GotFocus, AddressOf SkipSlno
            End If
        End If
    End Sub
    Private Sub SkipSlno(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    ''' <summary>
    ''' ClearAll empties only the grid; the header fields keep their values and focus returns to
    ''' TxtFrom for the next pack.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        SaveData()
        ClearAll()
        TxtFrom.Focus()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
    Private Sub Txtprt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' After the search fills TxtFrom, Tab moves focus on and runs TxtFrom_Validating on the chosen
    ''' code.
    ''' </summary>
    Private Sub TxtFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFrom.KeyDown
        If e.KeyCode = Keys.F3 Then
            TxtFrom.Tag = "Y"
            m_srchpromas(TxtFrom)
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub
    ''' <summary>
    ''' A barcode is first turned into its product code. An unknown product cancels validation. A
    ''' known one loads its pack into RctData and Dt, sets Editing from TrhExists, and redraws the
    ''' form through Scatter.
    ''' </summary>
    Private Sub TxtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFrom.Validating
        TxtFrom.Text = ProDataFn.GetBarcode(Trim(TxtFrom.Text), Stid, "")
        ProDataFn.GetProMas(Trim(TxtFrom.Text), ProData)
        If ProData.CPM_EXIST = False Then
            e.Cancel = True
            Exit Sub
        Else
            Lblfrom.Text = ProData.CPM_NM
            RctdataFn.Getcombopack(Trim(TxtFrom.Text), RctData, Dt)
            If RctData.TrhExists = False Then
                Editing = False
            Else
                Editing = True
            End If
            Scatter()
        End If
    End Sub
  
End Class
