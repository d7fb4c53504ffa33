' Runs the store billing form: an item grid bound to a string-typed DataTable (SpDt), running
' totals, keyboard shortcuts and a customer pole display. ClearFlex rebuilds the table and grid
' layout, and Calc_Total walks the grid rows to fill the line amounts and the total labels.
' Calc_Total is re-run after edits, row validation and deletions. SaveData recalculates and then
' Setdata copies the labels, header fields and the grid (serialized as XML) into Billdata. Grid
' code reads cells by column index, so those indexes depend on the order in which ClearFlex adds
' the DataTable columns.
Imports Microsoft.Office.Interop

Partial Public Class StoreBilling
    Inherits System.Windows.Forms.Form

#Region "variable declerations"

#End Region
#Region "flexsubs"

    ''' <summary>
    ''' Replaces SpDt with a fresh table, binds it to DgvItem and styles the generated columns. The
    ''' grid takes its column names from the DataColumns, and their indexes follow the add order
    ''' used here: 0 serial, 1 code, 3 qty, 4 rate, 6 disc%, 7 tax%, 8 amount, 9 unit, 10 stid, 12
    ''' disc amount, 13 tax amount. Calc_Total, GetDetails and the grid handlers rely on these
    ''' indexes.
    ''' </summary>
    Private Sub ClearFlex()
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_MRP", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DIS", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAX", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_UN", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_STID", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_INV", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DISAMT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_TAXAMT", GetType(String)))
        DgvItem.DataSource = SpDt
        'decorate the flex

        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.Maroon
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        Dim C As DataGridViewColumn

        ' Turning off sorting keeps rows in entry order, so the serial numbers that Calc_Total
        ' writes stay in sequence.
        For Each C In DgvItem.Columns
            C.SortMode = DataGridViewColumnSortMode.NotSortable

        Next

        With DgvItem.Columns
            .Item("TRD_SNO").Width = 43
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True
            .Item("TRD_PC").Width = 130
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1
            .Item("TRD_PC").ReadOnly = True

            .Item("PM_NM").Width = 320
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2
            .Item("TRD_QTY").Width = 60
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 3
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Item("TRD_QTY").DefaultCellStyle.Format = "N0"
            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Rate"
            .Item("TRD_SRT").DisplayIndex = 4
            .Item("TRD_SRT").ReadOnly = True
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 5
            .Item("TRD_MRP").ReadOnly = True
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_DIS").Width = 60
            .Item("TRD_DIS").HeaderText = "Disc%"
            .Item("TRD_DIS").DisplayIndex = 6
            .Item("TRD_DIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Format = "###.##"
            .Item("TRD_DIS").ReadOnly = True
            ' The Disc% column stays hidden unless the system setting allows discounts on the
            ' bill. Calc_Total still applies whatever value the column holds.
            If Not Sysc.DiscountinBill Then
                .Item("TRD_DIS").Visible = False
            End If
            .Item("TRD_TAX").Width = 80
            .Item("TRD_TAX").HeaderText = "Tax"
            .Item("TRD_TAX").Visible = True
            .Item("TRD_TAX").DisplayIndex = 7
            .Item("TRD_TAX").ReadOnly = True
            .Item("TRD_TAX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").Width = 100
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 8
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_TOT").ReadOnly = True
            .Item("TRD_UN").Width = 55
            .Item("TRD_UN").HeaderText = "UN"
            .Item("TRD_UN").DisplayIndex = 9
            .Item("TRD_UN").DefaultCellStyle.Format = "N0"
            .Item("TRD_UN").Visible = False

            .Item("TRD_STID").Width = 85
            .Item("TRD_STID").HeaderText = "STID"
            .Item("TRD_STID").DisplayIndex = 10
            .Item("TRD_STID").Visible = False
            .Item("TRD_STID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_STID").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_INV").DisplayIndex = 11
            .Item("TRD_INV").Visible = False
            .Item("TRD_DISAMT").DisplayIndex = 12
            .Item("TRD_DISAMT").Visible = False
            .Item("TRD_TAXAMT").DisplayIndex = 13
            .Item("TRD_TAXAMT").Visible = False
        End With
        ' With the table still empty, Calc_Total writes zero totals to all the labels.
        Calc_Total()
        DgvItem.Tag = "" ' to avoid calc_total multiple time

    End Sub

    ''' <summary>
    ''' Clears only the item-entry fields. The grid and the bill totals stay as they are.
    ''' </summary>
    Private Sub ClearItems()

        TxtPc.Text = ""
        lblpc.Text = ""
        LblStock.Text = ""
        TxtQty.Text = ""

    End Sub

    Private Sub SaveData()

        ' Setting the Tag marks a recalculation before saving. Calc_Total sets it back to an empty
        ' string when it ends.
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() Then

        End If

    End Sub
    ''' <summary>
    ''' Builds Billdata from the current screen state and returns True.
    ''' </summary>
    Private Function Setdata() As Boolean

        Dim Sdet As New IO.StringWriter
        Dim dt As New DataTable
        Dim Pdet As New IO.StringWriter
        SpDt = DgvItem.DataSource
        ' DataTable.WriteXml throws when the table has no name, and a table created with New
        ' DataTable has none. Naming it first lets the rows serialize into Orddet.
        SpDt.TableName = "Table"
        SpDt.WriteXml(Sdet)

        Billdata.Crcode = Trim(TxtCrCode.Text)
        Billdata.Billtype = CmbBtyp.SelectedIndex
        Billdata.Brcod = Trim(txtBranch.Text)
        ' Val reads the leading number from each total label that Calc_Total formatted.
        Billdata.Tdisamt = Val(LblDis.Text)
        Billdata.Taxamt = Val(LblTax.Text)
        Billdata.Netamt = Val(LblNet.Text)
        Billdata.Tot = Val(LblTot.Text)
        Billdata.Cramt = PayTot
        Billdata.Orddet = Sdet.ToString
        Billdata.Paydet = Pdet.ToString
        Return True
    End Function

#End Region
#Region "Billdetailssubs"

    ''' <summary>
    ''' Resets the bill to the first bill type and blank totals. SpDt.Clear removes the rows but
    ''' keeps the columns, so the grid layout from ClearFlex survives. SpDt must already exist when
    ''' this runs.
    ''' </summary>
    Private Sub ClearAll()
        CmbBtyp.SelectedIndex = 0
        LblDnet.Text = ""
        LblTax.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""

        TxtCrCode.Text = ""
        LblCrcode.Text = ""
        TxtCrCode.Text = ""
        LblCrcode.Text = ""
        SpDt.Clear()
        DgvItem.DataSource = SpDt
    End Sub
#End Region
#Region "Gridsubs"

    Private Sub DgvItem_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvItem.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Loads grid row Slno back into the entry fields. The code comes from column 1, PmUn from
    ''' column 9 and PackId from column 13. Setting TxtPc.Tag to "Y" stops the next TxtPc_GotFocus
    ''' from clearing the code just filled in.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        TxtPc.Text = Trim(RnullS(DgvItem.Item(1, Slno).Value))
        PmUn = rnull(DgvItem.Item(9, Slno).Value)
        PackId = rnull(DgvItem.Item(13, Slno).Value)
        TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        If ProData.CPM_EXIST Then ScatterItemdetails()
    End Sub
    ''' <summary>
    ''' Margin is CPM_PRT as a percentage of CPM_SRT, with a divisor of 1 when CPM_SRT is not
    ''' positive. For example, PRT 80 and SRT 100 give 80. Check is left at its default of 0, so any
    ''' positive margin shows the message.
    ''' </summary>
    Private Sub MarCheck()
        Calc_Iamt()
        Dim Check, Margin As Double
        Margin = rnull(ProData.CPM_PRT) / IIf(rnull(ProData.CPM_SRT) > 0, rnull(ProData.CPM_SRT), 1) * 100
        If Not Margin = Check And Margin > 0 Then
            MessageBox.Show("Check Margin Changed ")
        End If
    End Sub

    ''' <summary>
    ''' Leaving a cell wipes any error shown through the ErrorProvider and LblError.
    ''' </summary>
    Private Sub DgvItem_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellLeave

        ErrMsg.SetError(LblError, "")
        LblError.Text = ""
    End Sub

    ''' <summary>
    ''' Only the quantity column (index 3) is checked, and e.FormattedValue holds the value being
    ''' entered. Setting e.Cancel keeps focus in the cell until the user enters an acceptable
    ''' quantity.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        If e.ColumnIndex = 3 Then
            If rnull(e.FormattedValue) < 0 Then
                e.Cancel = True
                Exit Sub
            End If
            TxtPc.Text = RnullS(DgvItem.Item(1, e.RowIndex).Value)
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            If ProData.CPM_EXIST Then
                lblpc.Text = ProData.CPM_NM
                ' The stock id comes from hidden column 10 of the row being edited.
                Stid = rnull(DgvItem.Item(10, e.RowIndex).Value)

                Qty = rnull(e.FormattedValue)
                ' Products without CPm_Inv set are checked against TUstock, read after Showstock.
                ' If the entered quantity is more than that figure, the edit is refused.
                If Not ProData.CPm_Inv Then
                    Showstock(1, Stid)
                    If TUstock < Qty Then MsgBox("No stock") : e.Cancel = True
                End If

                ' RowValidating calls Calc_Total again when the row is left.
                Calc_Total()
            End If
        End If
    End Sub
#End Region
#Region "billingsubs"

    ''' <summary>
    ''' Sends a closing message to the pole display. AutoValidate is then switched off so that
    ''' validation handlers such as CellValidating cannot cancel the close.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        PoleDisplay(Mid("       COUNTER" & StrDup(20, " "), 1, 20) & Mid("       CLOSED" & StrDup(20, " "), 1, 20), 0)
        Me.AutoValidate = AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' 4+32+256 is Yes/No with a question icon and No as the default button. A result of 6
            ' means Yes.
            If MsgBox("Do You Want to Exit", 4 + 32 + 256) = 6 Then Me.Close() Else Exit Sub

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab except on buttons and the grid, which handle Enter themselves.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then Exit Sub
            SendKeys.Send("{tab}")

        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 rebuilds the grid, which drops all entered items.
            ClearFlex()

        ElseIf e.KeyCode = Keys.F4 Then
            Call Btnsave_Click(Me, e)
        ElseIf e.KeyCode = Keys.F6 Then
            Call BtnUpdate_Click(Me, e)
        ElseIf e.KeyCode = Keys.F7 Then
            If AltTop.Visible And TxtPc.Enabled = True Then
                TxtPc.Focus()
            End If


        End If

    End Sub
#End Region
    Private Sub QtyPlus()
    End Sub
    Private Sub QtyMinus()
    End Sub
    ''' <summary>
    ''' The semicolon, plus and minus keys are blanked so they do not reach the focused control.
    ''' Plus and minus go to QtyPlus and QtyMinus instead.
    ''' </summary>
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        ElseIf e.KeyChar = "+" Then
            e.KeyChar = ""
            QtyPlus()
        ElseIf e.KeyChar = "-" Then
            e.KeyChar = ""
            QtyMinus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the user and system settings before anything uses them. The printer and pole types
    ''' decide NoPort and NoPoleDisp, and PoleDisplay reads NoPoleDisp.
    ''' </summary>
    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        UserdataFn.GetUser("Admin", Userdata)
        syscFn.GetSysc(Sysc)
        NoPort = False

        NoPoleDisp = False
        If Sysc.PrnTyp = "3" Then NoPort = True

        If Sysc.PoleTyp = "2" Then NoPoleDisp = True

        TxtQty.Visible = True

        ClearAll()
        ClearFlex()
        ' Without branch accounting, the branch is fixed to m_BranchCode and its controls are
        ' hidden.
        If Not m_BranchAccounting Then
            txtBranch.Text = m_BranchCode
            txtBranch.Visible = False
            LblBranch.Visible = False
            LblBranchCap.Visible = False

        End If
        ' A known branch code shows the branch name and takes the field out of the tab order.
        If Not Len(Trim(m_BranchCode)) = 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist Then LblBranch.Text = Brdata.Cbrname : txtBranch.TabStop = False
        End If

        ' Each half is padded with 20 spaces and cut to 20 characters, giving two 20-character
        ' lines. Together they match the 40 characters passed to WritePD.
        PoleDisplay(Mid("     City Store" & StrDup(20, " "), 1, 20) & Mid("    WELCOMES YOU" & StrDup(20, " "), 1, 20), 0)


    End Sub

    ''' <summary>
    ''' Writes PolText to the USB pole display, opening and closing the device on each call. PolVal
    ''' is not used here.
    ''' </summary>
    Public Sub PoleDisplay(ByVal PolText As String, ByVal PolVal As Double)
        Dim PdOpen As Boolean = False
        ' If any step fails, control jumps to L0. The device is closed only if OpenUSBpd
        ' succeeded, which PdOpen records.
        On Error GoTo L0
        If NoPoleDisp Then
            Exit Sub
        End If
        OpenUSBpd()
        PdOpen = True
        WritePD(PolText, 40)
        CloseUSBpd()
        Exit Sub
L0:
        If PdOpen Then ClosePoleQuiet()
    End Sub

    ''' <summary>
    ''' Closes the device and ignores any error, so a failure during error recovery does not escape
    ''' PoleDisplay.
    ''' </summary>
    Private Sub ClosePoleQuiet()
        On Error Resume Next
        CloseUSBpd()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter

    End Sub

    Private Sub DgvItem_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        Calc_Total()
    End Sub

    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
                ' The grid's blank new-row placeholder cannot be removed, so it is skipped. Totals
                ' are still recalculated and focus returns to code entry.
                If Not DgvItem.CurrentRow.IsNewRow Then DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
                TxtPc.Focus()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            ' Enter on the Amount column (index 8) ends the line and goes back to the code box for
            ' the next item.
            If DgvItem.CurrentCell.ColumnIndex = 8 Then
                TxtPc.Focus()
            Else
                ' SendKeys only queues the Up and Tab keystrokes. They are processed after this
                ' handler returns.
                If DgvItem.Rows.Count <> DgvItem.CurrentRow.Index Then SendKeys.Send("{up}")
                SendKeys.Send("{tab}")
            End If
        Else
            If e.KeyCode = Keys.F3 Then
                ' F3 on the code column runs the product search. LblError carries the current code
                ' in and the chosen code back out, and is then blanked.
                If DgvItem.CurrentCell.ColumnIndex = 1 Then
                    LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                    m_srchpromas(LblError)
                    DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                    LblError.Text = ""
                End If
                If DgvItem.CurrentCell.ColumnIndex = 16 Then
                    LblError.Text = RnullS(DgvItem.Item(16, DgvItem.CurrentRow.Index).Value)
                    m_srchDosage(LblError)
                    DgvItem.Item(16, DgvItem.CurrentRow.Index).Value = LblError.Text
                    LblError.Text = ""
                End If
            End If
            Try
                If (e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right) And (DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 3) Then
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Not attached by a Handles clause, so it only runs where it is hooked up at run time.
    ''' sSrchFlg "I" lets F3 run the product search on the sender's text. The flag is cleared after
    ''' every F3, whatever its value.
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

#Region "Strukturesubs"

    ''' <summary>
    ''' Recomputes every line and the bill totals from the grid. Rows with a blank code are skipped.
    ''' Prices are treated as tax-inclusive. Example: qty 2, rate 59, unit 1, disc 0, tax 18 gives
    ''' amount 118, tax 118 - 118/118*100 = 18, LblTot 100 and LblNet 118.
    ''' </summary>
    Private Sub Calc_Total()
        Dim I As Integer
        Dim Tamt, Ldis, Lqty, PTot As Double

        Dim LTot As Double
        Dim LTax As Double
        Ldis = 0
        Tamt = 0
        LTax = 0
        LTot = 0
        With DgvItem
            For I = 0 To .Rows.Count - 1
                If Len(Trim(RnullS(.Item(1, I).Value))) = 0 Then Continue For
                ' With weight billing ticked, a quantity above 20 raises a warning for each such
                ' row. The calculation still continues.
                If rnull(.Item(3, I).Value) > 20 And ChkWeight.Checked Then MsgBox("Please check the qty")
                ' Lqty holds the line amount, qty times rate divided by the unit in column 9. For
                ' example, 3 at rate 10 with a unit of 1 gives 30.
                Lqty = rnull(.Item(3, I).Value) * rnull(.Item(4, I).Value) / rnull(.Item(9, I).Value)
                PTot = Lqty * rnull(.Item(6, I).Value) / 100
                ' The tax is taken out of the discounted amount using the tax rate in column 7.
                LTax = (Lqty - PTot) - ((Lqty - PTot) / (100 + rnull(.Item(7, I).Value)) * 100)
                LTot = LTot + LTax
                Ldis = Ldis + PTot
                Tamt = Tamt + Lqty
                ' Serial numbers follow grid position, so they close up again after a row is
                ' deleted.
                .Item(0, I).Value = I + 1
                .Item(8, I).Value = TransformN(Lqty, 10, m_IDecpos, False, "")
                .Item(12, I).Value = TransformN(PTot, 10, m_IDecpos, False, "")
                .Item(13, I).Value = TransformN(LTax, 10, m_IDecpos, False, "")
            Next
            LblTot.Text = TransformN(Tamt - LTot, 12, m_IDecpos, False, "")
            LblDis.Text = TransformN(Ldis, 12, m_IDecpos, False, "")
            LblTax.Text = TransformN(LTot, 12, m_IDecpos, False, "")
            ' The net amount is rounded to a whole number, while the other labels keep m_IDecpos
            ' decimals.
            LblNet.Text = TransformN(Math.Round(Tamt - Ldis, 0), 12, m_IDecpos, False, "")
            LblDnet.Text = TransformN(Math.Round(Tamt - Ldis, 0), 12, m_IDecpos, False, "")
            .Tag = ""
        End With


    End Sub
#End Region

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing

    End Sub

    ''' <summary>
    ''' Moves to column 7 of the next row, so it needs a row below the current one.
    ''' </summary>
    Private Sub SkipSlno(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DgvItem.CurrentCell = DgvItem.Rows(DgvItem.CurrentRow.Index + 1).Cells(7)

    End Sub

    Private Sub DgvItem_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvItem.RowsAdded
        Try
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        ' A Tag of "Y", set by GetDetails or the F3 search, keeps the filled-in code once and is
        ' then reset. Any other focus arrival clears the entry fields.
        If TxtPc.Tag <> "Y" Then ClearItems() Else TxtPc.Tag = ""
        FraStock.Visible = False
    End Sub

    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        If Me.ActiveControl.Name = "CmbBtyp" Then
        ElseIf e.KeyCode = Keys.F3 Then
            TxtPc.Tag = "Y"

            ' The Tag is set before the search so that the refocus after it does not clear the
            ' chosen code.
            m_srchpromas(TxtPc)
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F8 Then
            If DgvItem.Rows.Count > 0 Then
                ' Pending messages are handled first. Focus then jumps to the quantity cell (index
                ' 3) of the current grid row.
                Application.DoEvents()
                Me.DgvItem.CurrentCell = Me.DgvItem.Rows(Me.DgvItem.CurrentRow.Index).Cells(3)
                DgvItem.CurrentCell.Selected = True
                DgvItem.Focus()
            End If
        End If
    End Sub
    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        ' An apostrophe is blanked so it never enters the product code text.
        If e.KeyChar = "'" Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus
    End Sub

End Class
