' Builds and runs the item grid of a sales return form, and turns its lines plus the header fields
' into one bill record. ClearFlex creates the shared SpDt table with every column typed as String,
' binds it to DgvItem and sets how each column is shown. DgvItem_CellValidating resolves a typed
' product code and fills the row's name, rate, tax and MRP. SaveData totals the grid, then Setdata
' writes the lines as XML into Billdata along with the totals read back from the labels. ClearAll
' empties SpDt in place, so ClearFlex must already have created it.
Imports System.IO
Partial Public Class SalesReturn
    Inherits System.Windows.Forms.Form

    Private Sub ClearFlex()
        ' A new table replaces any earlier one, so previous rows and the old binding are dropped
        ' rather than reused.
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_FRQ", GetType(String)))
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
        SpDt.Columns.Add(New DataColumn("TRD_DEPT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_NRT", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_DES", GetType(String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(String)))
        ' Binding creates one grid column per DataColumn, named like it, which is why the With
        ' block below can address the columns by name.
        DgvItem.DataSource = SpDt
        ' Items are typed into the blank line KeepNewLine keeps at the end of the table.
        KeepNewLine(DgvItem)
        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.Pink
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.Firebrick
        ' With sorting off, the grid keeps rows in entry order, so a row index always points at
        ' the same table row.
        For Each column As DataGridViewColumn In DgvItem.Columns  'SET SORTABLE MODE AS "NOT SORTABLE FOR EACH COLUMN"
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With DgvItem.Columns
            .Item("TRD_SNO").Width = 43
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True
            .Item("TRD_PC").Width = 135
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1
            .Item("PM_NM").Width = 325
            .Item("PM_NM").HeaderText = "Product"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2
            .Item("TRD_QTY").Width = 82
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 3
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Str puts a leading space before a non-negative number and LTrim removes it, so
            ' m_IQtypos = 2 gives the format "N02", meaning two decimals.
            .Item("TRD_QTY").DefaultCellStyle.Format = "N0" & LTrim(Str(m_IQtypos))
            .Item("TRD_FRQ").Width = 78
            .Item("TRD_FRQ").HeaderText = "Free"
            .Item("TRD_FRQ").DisplayIndex = 4
            .Item("TRD_FRQ").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_FRQ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_FRQ").DefaultCellStyle.Format = "N0" & LTrim(Str(m_IQtypos))
            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Rate"
            .Item("TRD_SRT").DisplayIndex = 5
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The same pattern gives "N2" when m_IDecpos is 2.
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' Lastcol is set to 5, the display index just given to the Rate column.
            Lastcol = 5
            .Item("TRD_MRP").Width = 79
            .Item("TRD_MRP").HeaderText = "M.R.P"
            .Item("TRD_MRP").DisplayIndex = 6
            .Item("TRD_MRP").ReadOnly = True
            .Item("TRD_MRP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_MRP").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            ' MRP stays read-only unless m_Editrights is True.
            If m_Editrights = True Then .Item("TRD_MRP").ReadOnly = False
            .Item("TRD_DIS").Width = 79
            .Item("TRD_DIS").HeaderText = "Dis%"
            .Item("TRD_DIS").DisplayIndex = 7
            .Item("TRD_DIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_DIS").DefaultCellStyle.Format = "###.##"
            .Item("TRD_DIS").ReadOnly = True
            .Item("TRD_TAX").Width = 79
            .Item("TRD_TAX").HeaderText = "Tax"
            .Item("TRD_TAX").Visible = True
            .Item("TRD_TAX").DisplayIndex = 8
            .Item("TRD_TAX").ReadOnly = True
            .Item("TRD_TAX").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TAX").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").Width = 100
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 9
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("TRD_TOT").ReadOnly = True
            .Item("TRD_UN").Width = 55
            .Item("TRD_UN").HeaderText = "UN"
            .Item("TRD_UN").DisplayIndex = 10
            .Item("TRD_UN").DefaultCellStyle.Format = "N0"
            .Item("TRD_UN").Visible = False
            .Item("TRD_STID").Width = 85
            .Item("TRD_STID").HeaderText = "STID"
            .Item("TRD_STID").DisplayIndex = 11
            .Item("TRD_STID").Visible = False
            .Item("TRD_STID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_INV").DisplayIndex = 11
            .Item("TRD_INV").Visible = False

            .Item("TRD_DISAMT").DisplayIndex = 13
            .Item("TRD_DISAMT").Visible = False
            .Item("TRD_TAXAMT").DisplayIndex = 14
            .Item("TRD_TAXAMT").Visible = False
            .Item("TRD_DEPT").DisplayIndex = 15
            .Item("TRD_DEPT").Visible = False
            .Item("TRD_NRT").Visible = False
            .Item("TRD_DES").Width = 300
            .Item("TRD_DES").HeaderText = "Description"
            .Item("TRD_DES").DisplayIndex = 16
            .Item("TRD_DES").Visible = False
            .Item("TRD_OCOD").Visible = False

        End With

        ' Tag is reset to empty here, while SaveData sets it to "Y" just before its own Calc_Total
        ' call.
        Calc_Total()
        DgvItem.Tag = ""
    End Sub

    ''' <summary>
    ''' Clears only the single-item entry fields. Grid rows and bill totals stay as they are.
    ''' </summary>
    Private Sub ClearItems()
        TxtPc.Text = ""
        lblpc.Text = ""
        LblStock.Text = ""
        TxtQty.Text = ""
        TxtDes.Text = ""

    End Sub
    Private Sub SaveData()
        DgvItem.Tag = "Y"
        ' Calc_Total runs before Setdata, which takes the discount, tax, net and total figures
        ' from the labels.
        Calc_Total()
        ' Setdata as shown always returns True, so SaveData always ends after it has filled
        ' Billdata.
        If Setdata() = False Then Exit Sub
    End Sub
    Private Function Setdata() As Boolean
        Dim SW As New StringWriter
        Dim Dt As New DataTable
        Dim df As New StringWriter

        ' The table is taken back from the grid, so rows the user entered through the binding are
        ' included.
        SpDt = DgvItem.DataSource
        ' DataTable.WriteXml refuses a table with no name, so one is set before writing.
        SpDt.TableName = "Table"
        ' The XML of whatever FilledLines returns for this table is collected in SW and then
        ' stored as Billdata.Orddet.
        FilledLines(SpDt).WriteXml(SW)

        Billdata.Rc = Trim(TxtRc.Text)
        Billdata.Cuname = Cunm
        Billdata.Brcod = m_BranchCode
        ' Val reads digits up to the first character it cannot parse, so an empty label gives 0
        ' and "12.50" gives 12.5.
        Billdata.Tdisamt = Val(LblDis.Text)
        Billdata.Taxamt = Val(LblTax.Text)
        Billdata.Netamt = Val(LblNet.Text)
        Billdata.Tot = Val(LblTot.Text)
        Billdata.Crcode = Trim(TxtCrCode.Text)
        Billdata.CashPartPay = Val(TxtCashPartpay.Text)
        Billdata.Mob = Trim(TxtMob.Text)
        Billdata.Orddet = SW.ToString()
        Billdata.Ref = Trim(TxtBillno.Text)
        Billdata.Refdt = DtpBdt.Value


        ' The tax flag is stored as 1 when ChkTax is checked and 0 otherwise.
        Billdata.Taxc = IIf(ChkTax.Checked = True, 1, 0)

        Return True
    End Function

    Private Sub ClearAll()

        ChangedRate = 0
        ' Index 0 is the rate type that makes cell validation fill Rate from CPM_SRT.
        CmbRtyp.SelectedIndex = 0
        Hfil = ""
        ICardno = ""
        TxtRate.Text = ""
        TxtRate.TabStop = False
        LblDnet.Text = ""
        LblTax.Text = ""
        LblDis.Text = ""
        LblNet.Text = ""
        LblTot.Text = ""
        TxtMob.Text = ""
        TxtCrCode.Text = ""
        LblCrcode.Text = ""
        TxtCashPartpay.Text = ""
        TxtCoCashPer.Text = ""
        TxtCrCode.Text = ""
        TxtCashPartpay.Text = ""
        TxtCoCashPer.Text = ""
        TxtRate.Text = ""
        LblCrcode.Text = ""
        TxtRc.Text = ""
        LblRc.Text = ""
        ' Clear removes the rows but keeps the columns, so the layout from ClearFlex survives. It
        ' requires SpDt to be set already.
        SpDt.Clear()
        DgvItem.DataSource = SpDt

    End Sub

    Private Sub DgvItem_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Loads row Slno back into the entry fields and looks its product up again. ScatterItemdetails
    ''' runs only when the lookup finds the product.
    ''' </summary>
    Private Sub GetDetails(ByVal Slno As Integer)
        ' Cells are read by index in the order the columns are added in ClearFlex, not by display
        ' order. Here 10 is TRD_UN and 13 is TRD_DISAMT. Adding or reordering columns there
        ' shifts these reads.
        TxtPc.Text = Trim(RnullS(DgvItem.Item(1, Slno).Value))
        PmUn = rnull(DgvItem.Item(10, Slno).Value)
        PackId = rnull(DgvItem.Item(13, Slno).Value)
        ' TxtPc.Tag and Proediting are both set before the lookup, and they stay set even if the
        ' product is not found.
        TxtPc.Tag = "Y"
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        Proediting = True
        If ProData.CPM_EXIST Then Call ScatterItemdetails()
    End Sub
    Private Sub DgvItem_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellLeave
        Try
            ' Leaving any cell clears the error icon and message. Any exception raised while doing
            ' so is ignored.
            ErrMsg.SetError(LblError, "")
            LblError.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        ' An exception in these checks is swallowed. The value is then accepted, unless e.Cancel
        ' was already set.
        Try

            ' Column 1 is TRD_PC in creation order. An empty code passes validation unchanged.
            If e.ColumnIndex = 1 Then

                If Len(Trim(e.FormattedValue)) = 0 Then Exit Sub

                ' GetBarcode turns the typed text and Stid into the code used for the product
                ' lookup.
                TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid, "")
                ProDataFn.GetProMas(TxtPc.Text, ProData)

                If Not ProData.CPM_EXIST Then
                    If Len(Trim(e.FormattedValue)) <> 0 Then
                        ' LblError carries the typed text into m_srchpromas. Whatever text it
                        ' holds afterwards is written into the code cell.
                        LblError.Text = e.FormattedValue
                        m_srchpromas(LblError)
                        DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                        DgvItem.RefreshEdit()
                        ' A non-empty result sends Enter so the grid handles the new code.
                        ' e.Cancel keeps the original text from being accepted.
                        If Len(Trim(LblError.Text)) <> 0 Then SendKeys.Send("{Enter}")
                        LblError.Text = ""
                        e.Cancel = True
                    End If
                Else
                    ' The typed text is replaced by the resolved code, and column 2 (PM_NM)
                    ' receives the product name.
                    DgvItem.Item(1, e.RowIndex).Value = TxtPc.Text
                    DgvItem.RefreshEdit()
                    DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                    ' TRD_OCOD holds the text that last filled this row's prices. Rate, tax and
                    ' MRP reload only when the typed text differs. Re-entering "A1" keeps an
                    ' edited rate, while typing "B2" loads B2's prices.
                    If Trim(RnullS(DgvItem.Rows.Item(e.RowIndex).Cells("TRD_OCOD").Value)) <> Trim(RnullS(e.FormattedValue)) Then
                        ' Rate type index 0 takes CPM_SRT, index 1 takes Cpm_Wrt, and any other
                        ' index takes Cpm_Crt.
                        If CmbRtyp.SelectedIndex = 0 Then
                            DgvItem.Rows.Item(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False, "")
                        ElseIf CmbRtyp.SelectedIndex = 1 Then
                            DgvItem.Rows.Item(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Wrt), 9, m_IDecpos, False, "")
                        Else
                            DgvItem.Rows.Item(e.RowIndex).Cells("TRD_SRT").Value = TransformN(rnull(ProData.Cpm_Crt), 9, m_IDecpos, False, "")
                        End If
                        DgvItem.Rows.Item(e.RowIndex).Cells("TRD_TAX").Value = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False, "")
                        DgvItem.Rows.Item(e.RowIndex).Cells("TRD_MRP").Value = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False, "")
                    End If
                    ' Saved after the comparison, so the next validation of this row compares
                    ' against the current text.
                    DgvItem.Rows.Item(e.RowIndex).Cells("TRD_OCOD").Value = Trim(RnullS(e.FormattedValue))
                    DgvItem.Rows.Item(e.RowIndex).Cells("TRD_STID").Value = Stid

                    Call Showstock(0, 0)
                    FraStock.Visible = True
                End If
            ElseIf e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
                If rnull(e.FormattedValue) < 0 Then
                    e.Cancel = True : Exit Sub
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Billing_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The form is returned to normal size each time it is activated, whether it was minimized
        ' or maximized.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Billing_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CursorChanged

    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim RET As Integer
        RET = MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
        If RET = MsgBoxResult.Yes Then
            ' Each half is padded with spaces and cut to exactly 20 characters. "       COUNTER"
            ' is 14 characters and gains 6 spaces, so the display gets two 20-character lines.
            PoleDisplay(Mid("       COUNTER" + StrDup(20, " "), 1, 20) + Mid("       CLOSED" + StrDup(20, " "), 1, 20), 0)
            ' Validation is turned off before Dispose, so a pending cell check such as
            ' DgvItem_CellValidating cannot cancel the close.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Dispose()
            Exit Sub
        Else
            ' Answering No enables the three containers again and cancels the close.
            AltTop.Enabled = True : AltGrid.Enabled = True : Altbot.Enabled = True
            e.Cancel = True
            Exit Sub
        End If
    End Sub
End Class
