' Enters and edits a voucher of items bought from a supplier, made of header fields and an item
' grid bound to SpDt. Validating the voucher number loads the stored voucher into RctData and its
' lines into Dt, and Scatter rebuilds and lays out the grid from Dt. Grid events look up each
' typed product code, fill in the name and rates, and keep each line's amount in step with its qty
' and rate. Calc_Total then sums the amounts into the total and net labels. Save, update and print
' all go through SaveData, which calls Setdata to write the non-blank lines as XML into RctData
' before RctdataFn stores it. Dt is shared: GetTRct fills it, Calc_Total points it at the grid's
' table, and the order-form load overwrites it.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb

Public Class VegGRct
    Dim Csrdata As New ClassSalesReport
    Dim Csrdatafn As New ClassSalesReportfn
    ''' <summary>
    ''' Set when a validated product has a blank CPM_IG, CPM_CAT or CPM_CC; ClearAll resets it.
    ''' </summary>
    Dim Nogroup As Boolean
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim ProcatData As New ClassProcat
    Dim ProcatDataFn As New ClassProcatFn
    Dim Gendata As New ClassGeneric
    Dim GendataFn As New ClassGenericFn
    Dim Txdata As New ClassTaxfile
    Dim TxdataFn As New ClassTaxFileDataFn
    Dim NewProdText As String
    Dim NewProdRow As Integer
    Dim Stid As Double
    ''' <summary>
    ''' Set to "I" when a code or description cell opens its editor; CellKeyDown acts on F3 only
    ''' while it holds "I" and then clears it.
    ''' </summary>
    Dim sSrchFlg As String
    ''' <summary>
    ''' True after the voucher number matched a stored voucher; Scatter fills the header and places
    ''' the cursor only in that case.
    ''' </summary>
    Dim Editing As Boolean
    Dim RctData As New ClassVegGRct
    Dim Supdata As New ClassSupplier
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim SupdataFn As New ClassSupplierFn
    Dim M_SpRDt As New DataTable
    Dim M_SpRAcpostDt As New DataTable
    Dim RctdataFn As New ClassVegGRctFn
    ''' <summary>
    ''' The grid's bound table, with ten columns added by Scatter; ClearAll empties its rows and the
    ''' order-form load appends to it.
    ''' </summary>
    Dim SpDt As New DataTable
    Dim AcDt As New DataTable
    Dim Brdata As New ClassBranch
    ''' <summary>
    ''' ScatterItemdetails fills the item text boxes only while this is False.
    ''' </summary>
    Private Proediting As Boolean
    Dim BrdataFn As New ClassBranchFn
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim StockData As New ClassStock
    Dim StockDataFn As New ClassStockFn
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    ''' <summary>
    ''' Index of the last column a user types into (8, the mobile number); the navigation handlers
    ''' send Home from it to start the next line.
    ''' </summary>
    Private LastCol As Integer
    Private Sysc As New ClassSettings
    Private syscFn As New ClassSettingFn
    ''' <summary>
    ''' Lines of the current voucher: GetTRct fills it, Scatter copies it into SpDt, and Calc_Total
    ''' reassigns it to the grid's table.
    ''' </summary>
    Private Dt As New DataTable
    Private Qtyvalidate As Boolean
    ''' <summary>
    ''' Set after TxtPc resolves to a known product and reset when TxtPc loses focus.
    ''' </summary>
    Private Codevalidate As Boolean
    ''' <summary>
    ''' While False, an unknown code in the grid opens the product search; ClearItems and ClearAll
    ''' reset it.
    ''' </summary>
    Private NewProd As Boolean

    ''' <summary>
    ''' Scatter runs after every voucher lookup, for a new voucher as well as a stored one, so the
    ''' grid always reflects what GetTRct left in Dt.
    ''' </summary>
    Private Sub Scatter()
        If Editing Then
            With RctData
                txtSupCode.Text = .Trhsucod
                txtBranch.Text = .Trhbc
                txtBillNo.Text = .Trhbillno
                TxtExp.Text = TransformN(rnull(.TrhAdd), 12, m_IDecpos, False)
                TxtLess.Text = TransformN(rnull(.Trhless), 12, m_IDecpos, False)
                LblBranch.Text = RctData.TrhBrnm
                lblSuplier.Text = RctData.TrhSupnm

            End With
        End If
        ' A fresh table is needed each time because adding a column whose name already exists in a
        ' DataTable throws.
        SpDt = New DataTable
        SpDt.Clear()
        SpDt.Columns.Add(New DataColumn("TRD_SNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_PC", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("PM_NM", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_QTY", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_PRT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_SRT", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_TOT", GetType(System.String)))
        ' A Boolean column makes the bound grid show TRD_TYP as a check box.
        SpDt.Columns.Add(New DataColumn("TRD_TYP", System.Type.GetType("System.Boolean")))
        SpDt.Columns.Add(New DataColumn("TRD_MOBNO", GetType(System.String)))
        SpDt.Columns.Add(New DataColumn("TRD_OCOD", GetType(System.String)))
        ' Values are passed in the order the columns were added, so each position must match the
        ' column list above.
        For Each Dr As DataRow In Dt.Rows
            SpDt.Rows.Add(rnull(Dr("TRD_SNO")), RnullS(Dr("TRD_PC")), RnullS(Dr("PM_NM")), rnull(Dr("TRD_QTY")), TransformN(rnull(Dr("TRD_PRT")), 9, m_IDecpos, False), TransformN(rnull(Dr("TRD_SRT")), 9, m_IDecpos, False), TransformN(rnull(Dr("TRD_TOT")), 12, m_IDecpos, False), rnull((Dr("TRD_TYP"))), RnullS(Dr("TRD_MOBNO")), RnullS(Dr("TRD_OCOD")))
        Next
        ' Binding generates one grid column per DataColumn with the same name, which the With
        ' block below relies on.
        DgvItem.DataSource = SpDt

        DgvItem.EnableHeadersVisualStyles = False
        DgvItem.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvItem.ColumnHeadersDefaultCellStyle.ForeColor = Color.White

        ' Rows stay in typed order, which the serial numbers written by RowEnter and Calc_Total
        ' follow.
        For Each col As DataGridViewColumn In DgvItem.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With DgvItem.Columns
            .Item("TRD_SNO").Width = 30
            .Item("TRD_SNO").HeaderText = "Sn"
            .Item("TRD_SNO").DisplayIndex = 0
            .Item("TRD_SNO").ReadOnly = True

            ' The cast works because the bound string column was generated as a text box column.
            CType(DgvItem.Columns("TRD_PC"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("TRD_PC").Width = 110
            .Item("TRD_PC").HeaderText = "Code"
            .Item("TRD_PC").DisplayIndex = 1

            .Item("PM_NM").Width = 310
            .Item("PM_NM").HeaderText = "Description"
            .Item("PM_NM").ReadOnly = True
            .Item("PM_NM").DisplayIndex = 2

            .Item("TRD_QTY").Width = 100
            .Item("TRD_QTY").HeaderText = "Qty"
            .Item("TRD_QTY").DisplayIndex = 3
            .Item("TRD_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_QTY").DefaultCellStyle.Format = "N0"

            .Item("TRD_PRT").Width = 79
            .Item("TRD_PRT").HeaderText = "By.Rate"
            .Item("TRD_PRT").DisplayIndex = 4
            .Item("TRD_PRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_PRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            ' Display order swaps two columns: Amount (index 6) is shown fifth and the selling
            ' rate (index 5) seventh, while all handlers address cells by index.
            .Item("TRD_SRT").Width = 79
            .Item("TRD_SRT").HeaderText = "Se.Rate"
            .Item("TRD_SRT").DisplayIndex = 6
            .Item("TRD_SRT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_SRT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_TOT").Width = 100
            .Item("TRD_TOT").HeaderText = "Amount"
            .Item("TRD_TOT").DisplayIndex = 5
            .Item("TRD_TOT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("TRD_TOT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("TRD_TYP").Width = 45
            .Item("TRD_TYP").HeaderText = "Credit"
            .Item("TRD_TYP").DisplayIndex = 7

            .Item("TRD_MOBNO").DisplayIndex = 8
            .Item("TRD_MOBNO").HeaderText = "Mobile No."
            CType(DgvItem.Columns("TRD_MOBNO"), DataGridViewTextBoxColumn).MaxInputLength = 15
            ' 8 is the index of TRD_MOBNO, the last column shown to the user.
            LastCol = 8

            ' TRD_OCOD keeps the code as it was last typed; CellValidating compares against it so
            ' rates are reloaded only when the code changes.
            .Item("TRD_OCOD").Width = 5
            .Item("TRD_OCOD").Visible = False
            .Item("TRD_OCOD").DisplayIndex = 9
        End With
        TxtSlno.Text = DgvItem.Rows.Count + 1

        Calc_Total()
        KeepNewLine(DgvItem)
        DgvItem.Tag = ""
        If Editing Then
            ' The keystrokes are queued to the focused control; DoEvents lets pending messages run
            ' before the current cell is set to the code column of the last row.
            System.Windows.Forms.SendKeys.Send("{PGDN}")
            System.Windows.Forms.SendKeys.Send("{UP}")
            DgvItem.Focus()
            Application.DoEvents()
            DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)
        Else
            ' A new voucher starts its serial count at 1, overriding the row count set above.
            TxtSlno.Text = 1
        End If
    End Sub

    Private Sub ClearItems()
        ' With On Error Resume Next, a failing statement is skipped and the remaining boxes are
        ' still cleared.
        On Error Resume Next

        TxtSlno.Text = DgvItem.Rows.Count + 1
        NewProd = False
        TxtPc.Text = "" : lblpc.Text = ""
        TxtPtax.Text = "" : TxtTps.Text = ""
        TxtSrt.Text = "" : TxtPrt.Text = ""
        TxtEqty.Text = "" : TxtFrq.Text = ""
        TxtRepl.Text = "" : TxtMrp.Text = ""
        TxtDis.Text = "" : TxtAmt.Text = ""
        TxtDis2.Text = ""
    End Sub

    ''' <summary>
    ''' Calc_Total runs first so the grid values are normalised and LblTot is current before Setdata
    ''' copies it into TrhTot.
    ''' </summary>
    Private Sub SaveData()
        On Error Resume Next
        DgvItem.Tag = "Y"
        Calc_Total()
        If Setdata() Then
            RctdataFn.Insertdata(RctData)
        End If
    End Sub

    ''' <summary>
    ''' Copies the header boxes and the grid lines into RctData; Val turns non-numeric text into 0,
    ''' so a blank expense or less box stores 0.
    ''' </summary>
    Private Function Setdata() As Boolean
        On Error Resume Next
        Dim StWrite1 As New StringWriter
        Dim STWrite2 As New StringWriter

        ' Both XML strings are written from the grid's lines without the blank ones, so Tdet and
        ' Adjdet carry identical content. The table name sets the element name in the XML.
        M_SpRDt = FilledLines(CType(DgvItem.DataSource, DataTable))
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(StWrite1)
        M_SpRDt.TableName = "Table"
        M_SpRDt.WriteXml(STWrite2)
        With RctData
            .Trhsucod = txtSupCode.Text
            .Trhbc = txtBranch.Text
            .Trhbillno = txtBillNo.Text
            ' Callers test Trhvn for 0 after SaveData to decide whether to clear the form.
            .Trhvn = txtVouNo.Text
            .Tdet = StWrite1.ToString
            .Adjdet = STWrite2.ToString
            .TrhAdd = Val(TxtExp.Text)
            .Trhless = Val(TxtLess.Text)
            .TrhFri = 0
            .TrhTot = Val(LblTot.Text)
        End With
        Return True
    End Function

    ''' <summary>
    ''' Clearing SpDt keeps its columns, so a grid already laid out by Scatter keeps its layout; the
    ''' next voucher number comes from GetVouno.
    ''' </summary>
    Private Sub ClearAll()
        On Error Resume Next
        Nogroup = False : NewProd = False
        TxtExp.Text = ""
        txtSupCode.Text = "" : txtBillNo.Text = ""
        lblSuplier.Text = "" : TxtAdd.Text = ""
        TxtLess.Text = "" : LblNet.Text = "" : LblTot.Text = ""
        txtVouNo.Text = RctdataFn.GetVouno
        SpDt.Clear() : DgvItem.DataSource = SpDt
        KeepNewLine(DgvItem)
    End Sub

    ''' <summary>
    ''' Percent is the margin on the selling rate: selling 120 and buying 90 gives (120 − 90) / 120
    ''' × 100 = 25. A zero selling rate divides by 1. The stored figure divides CPM_PRT by CPM_SRT
    ''' from the product master, again using 1 for a zero selling rate. A warning shows when the two
    ''' figures differ and the stored one is positive.
    ''' </summary>
    Private Sub MarCheck()
        On Error Resume Next
        Calc_Iamt()
        Dim PRT As Double
        Dim Percent As Double
        Dim ExistiMar As Double
        PRT = Val(TxtPrt.Text)
        Percent = (((Val(TxtSrt.Text) - PRT)) / (IIf(Val(TxtSrt.Text) = 0, 1, Val(TxtSrt.Text)))) * 100
        ExistiMar = (rnull(ProData.CPM_PRT) / (IIf(rnull(ProData.CPM_SRT) > 0, rnull(ProData.CPM_SRT), 1))) * 100
        If ExistiMar <> Percent And ExistiMar > 0 Then
            MessageBox.Show("Check Margin Changed ")
        End If
    End Sub

    Private Sub DgvItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellClick
        ' Clicking a cell at column index 8 (the mobile number) flips that row's TRD_TYP check
        ' box.
        If e.ColumnIndex = 8 Then

            ' The test against -1 relies on True converting to -1 in VB.
            If rnull(DgvItem.Rows(DgvItem.CurrentRow.Index).Cells("TRD_TYP").Value) = -1 Then
                DgvItem.Rows(DgvItem.CurrentRow.Index).Cells("TRD_TYP").Value = False
            Else
                DgvItem.Rows(DgvItem.CurrentRow.Index).Cells("TRD_TYP").Value = True
            End If
        End If
    End Sub

    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit
        On Error Resume Next
        ' Column indexes follow the order SpDt's columns were added, not DisplayIndex: 3 is Qty, 4
        ' is buying rate, 5 is selling rate, 6 is Amount. Editing the qty or the rate sets Amount
        ' to qty times rate, e.g. 10 × 2.50 = 25.00.
        If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
            DgvItem.Item(6, e.RowIndex).Value = TransformN(rnull(DgvItem.Item(3, e.RowIndex).Value) * rnull(DgvItem.Item(4, e.RowIndex).Value), 12, m_IDecpos, False)
        End If
        ' Editing Amount works the buying rate back as amount over qty; a zero qty divides by 1,
        ' so amount 25 with qty 0 gives rate 25.
        If e.ColumnIndex = 6 Then
            DgvItem.Item(4, e.RowIndex).Value = TransformN(rnull(DgvItem.Item(6, e.RowIndex).Value) / (IIf(rnull(DgvItem.Item(3, e.RowIndex).Value) = 0, 1, rnull(DgvItem.Item(3, e.RowIndex).Value))), 12, m_IDecpos, False)
        End If
        ' The total follows each edit: under Mono RowValidating does not come when a line is typed.
        Calc_Total()

        ' The credit check box needs no key movement after an edit.
        If e.ColumnIndex = 7 Then
            Exit Sub
        End If
        ' When Enter ends an edit the grid has already moved a row down, so the Up sent after Tab
        ' returns to the edited line, one column on.
        If e.ColumnIndex >= 2 And e.ColumnIndex < LastCol Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            System.Windows.Forms.SendKeys.Send("{UP}")
        Else
            If e.ColumnIndex = LastCol Then
                System.Windows.Forms.SendKeys.Send("{home}")
            Else
                ' From the code column, Up and Right land on the read-only description, and
                ' CellEnter then tabs on to Qty.
                If e.ColumnIndex = 1 Then
                    System.Windows.Forms.SendKeys.Send("{Up}")
                    System.Windows.Forms.SendKeys.Send("{RIGHT}")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skips read-only cells (serial and description) by sending Tab. Left arrow in the grid sets
    ''' txtBillNo.Tag to "Y" so the cursor can step left onto them. Every cell entry resets the tag.
    ''' </summary>
    Private Sub DgvItem_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEnter
        On Error Resume Next
        If e.ColumnIndex = 7 Then
            Exit Sub
        End If
        If DgvItem.CurrentCell.ReadOnly = True Then
            If txtBillNo.Tag <> "Y" Then
                If e.ColumnIndex <> 6 Then
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                End If
            End If
        End If
        txtBillNo.Tag = ""
    End Sub

    ''' <summary>
    ''' Only the product code column (index 1) is checked; the other columns are accepted as typed.
    ''' </summary>
    Private Sub DgvItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DgvItem.CellValidating
        On Error Resume Next
        If e.ColumnIndex = 7 Then
            Exit Sub
        End If
        If (e.ColumnIndex = 1) Then
            ' Typing a lone "." in the code cell jumps to the save button.
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus() : Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then
                Exit Sub
            End If
            ' The typed text is resolved through GetBarcode, and the product found for the result
            ' is loaded into ProData.
            TxtPc.Text = ProDataFn.GetBarcode(Trim(RnullS(e.FormattedValue)), Stid)
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            If Not (ProData.CPM_EXIST) Then
                If Len(Trim(e.FormattedValue)) <> 0 Then
                    ' For an unknown code, the search is seeded with the typed text. Its choice is
                    ' written into the cell, and Enter is sent to commit it when something was
                    ' chosen. e.Cancel keeps the cell in edit either way.
                    If NewProd = False Then
                        LblError.Text = e.FormattedValue
                        m_srchpromas(LblError)
                        DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                        DgvItem.RefreshEdit() : If Len(Trim(LblError.Text)) <> 0 Then
                            System.Windows.Forms.SendKeys.Send("{Enter}")
                        End If
                        LblError.Text = ""

                    End If
                    e.Cancel = True
                End If
            Else
                ' A product missing any of the three group fields is accepted without filling the
                ' line's name or rates.
                If Len(Trim(ProData.CPM_IG)) = 0 Or Len(Trim(ProData.CPM_CAT)) = 0 Or Len(Trim(ProData.CPM_CC)) = 0 Then
                    Nogroup = True : Exit Sub
                Else
                    DgvItem.Item(1, e.RowIndex).Value = TxtPc.Text
                    DgvItem.RefreshEdit()

                    DgvItem.Item(2, e.RowIndex).Value = ProData.CPM_NM
                    ' Rates are loaded only when the typed code differs from the one stored in
                    ' TRD_OCOD, so revalidating the same code keeps rates the user has edited.
                    If Trim(RnullS(DgvItem.Item(9, e.RowIndex).Value)) <> (Trim(RnullS(e.FormattedValue))) Then
                        DgvItem.Item(4, e.RowIndex).Value = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False)
                        DgvItem.Item(5, e.RowIndex).Value = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False)

                    End If

                    DgvItem.Item(9, e.RowIndex).Value = Trim(RnullS(e.FormattedValue))

                End If
            End If
        Else

        End If

    End Sub
    ''' <summary>
    ''' Entering the voucher box resets the whole form, so each visit starts from the next voucher
    ''' number GetVouno gives.
    ''' </summary>
    Private Sub txtVouNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtVouNo.GotFocus
        On Error Resume Next
        ClearAll() : ClearItems()
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = 1
        End If

    End Sub

    ''' <summary>
    ''' A blank number is refused and 0 becomes 1. When a default branch is set, a stored voucher
    ''' from another branch is refused and focus stays in the box.
    ''' </summary>
    Private Sub txtVouNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVouNo.Validating
        On Error Resume Next
        If Len(Trim(txtVouNo.Text)) = 0 Then
            e.Cancel = True : Exit Sub
        End If
        If Val(txtVouNo.Text) = 0 Then
            txtVouNo.Text = "1"
        End If
        RctdataFn.GetTRct(Val(txtVouNo.Text), RctData, Dt)
        If Not RctData.TrhExists Then
            Editing = False
        Else
            Editing = True
            If Len(Trim(m_BranchCode)) <> 0 Then
                If Trim(m_BranchCode) <> Trim(RctData.Trhbc) Then
                    MessageBox.Show("This voucher does not belongs to Default Branch")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        Call Scatter()
    End Sub
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Turning off AutoValidate stops Validating handlers that cancel, such as the bill
        ' number's, from holding focus while the form closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
                ' Rows.Count includes the blank entry row at the bottom, so saving on exit needs
                ' at least one item line.
                If DgvItem.Rows.Count > 1 Then
                    Call SaveData()
                End If
                Me.Close()
            End If
        Else
            ' Enter acts as Tab in the header; buttons and the grid keep their own Enter handling.
            If e.KeyCode = Keys.Enter Then
                If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                    Exit Sub
                End If
                System.Windows.Forms.SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        On Error Resume Next
        ' Semicolons typed anywhere on the form are blanked before they reach a control.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' Without branch accounting, the default branch is used silently and the branch fields are
        ' hidden.
        If Not m_BranchAccounting Then
            txtBranch.Text = m_BranchCode : txtBranch.Visible = False : LblBranch.Visible = False
            LblBranchCap.Visible = False
        End If

        ' A known default branch is shown by name, and its box is locked against edits.
        If Len(Trim(m_BranchCode)) <> 0 Then
            txtBranch.Text = m_BranchCode
            BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
            If Brdata.Cbrexist Then
                LblBranch.Text = Brdata.Cbrname
                txtBranch.TabStop = False
                txtBranch.ReadOnly = True
            End If
        End If
        TxtAmt.Enabled = False
        syscFn.GetSysc(Sysc)

        ' ClearAll sets up the first voucher number once settings are loaded.
        Call ClearAll()
    End Sub

    Private Sub DgvItem_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.RowEnter
        On Error Resume Next
        ' Row index 4 gets serial 5; the blank entry row is numbered too when entered.
        DgvItem.Item(0, e.RowIndex).Value = e.RowIndex + 1

    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            m_srchBrMas(txtBranch)
        End If
    End Sub

    ''' <summary>
    ''' An unknown branch code keeps focus in the box; F3 opens the branch search.
    ''' </summary>
    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        On Error Resume Next
        BrdataFn.GetBrmas(Trim(txtBranch.Text), Brdata)
        If Not Brdata.Cbrexist Then
            e.Cancel = True : Exit Sub
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub txtSupCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupCode.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            m_srchSupMas(txtSupCode)
        End If
    End Sub

    ''' <summary>
    ''' An unknown supplier code keeps focus in the box; F3 opens the supplier search.
    ''' </summary>
    Private Sub txtSupCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSupCode.Validating
        On Error Resume Next
        SupdataFn.GetSupMas(txtSupCode.Text, Supdata)
        If Not Supdata.CSUEXIST Then
            e.Cancel = True : Exit Sub
        Else
            lblSuplier.Text = RnullS(Supdata.CSU_NM)
        End If
    End Sub

    Private Sub txtBillNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillNo.GotFocus
        On Error Resume Next
        SelectAll(txtBillNo)
    End Sub

    ''' <summary>
    ''' A blank bill number is flagged through ErrMsg and keeps focus until filled.
    ''' </summary>
    Private Sub txtBillNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBillNo.Validating
        On Error Resume Next
        If Len(Trim(txtBillNo.Text)) = 0 Then
            ErrMsg.SetError(txtBillNo, "Bill No. cannot be blank") : e.Cancel = True
        Else
            ErrMsg.Clear()
        End If
    End Sub
    Private Sub DgvItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvItem.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Left Then txtBillNo.Tag = "Y"
        ' Delete asks for confirmation, removes the current line and recomputes the totals.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Information Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                DgvItem.Rows.Remove(DgvItem.CurrentRow)
                Calc_Total()
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.F3 Then

            ' F3 in the code column runs the product search seeded with the cell's text, writes
            ' the choice back, and sends Enter when one was chosen.
            If DgvItem.CurrentCell.ColumnIndex = 1 Then

                LblError.Text = RnullS(DgvItem.Item(1, DgvItem.CurrentRow.Index).Value)
                m_srchpromas(LblError)
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
                If Len(Trim(LblError.Text)) <> 0 Then
                    System.Windows.Forms.SendKeys.Send("{Enter}")
                End If
                LblError.Text = ""
            End If
        Else
            If e.KeyCode = Keys.Enter Then

                ' Same movement as CellEndEdit, but Up is sent only when a row exists below, since
                ' only then does the grid move down.
                If DgvItem.CurrentCell.ColumnIndex > 2 And DgvItem.CurrentCell.ColumnIndex < LastCol Then
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                    If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                        System.Windows.Forms.SendKeys.Send("{UP}")
                    End If
                Else
                    If DgvItem.CurrentCell.ColumnIndex = LastCol Then
                        System.Windows.Forms.SendKeys.Send("{HOME}")

                    Else
                        If DgvItem.CurrentCell.ColumnIndex = 1 Then
                            If DgvItem.CurrentRow.Index + 1 < DgvItem.Rows.Count Then
                                System.Windows.Forms.SendKeys.Send("{UP}")
                            End If
                            System.Windows.Forms.SendKeys.Send("{RIGHT}")
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attached to the code and description editors: on F3 it copies the text being typed into the
    ''' code cell of the current row.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            If sSrchFlg = "I" Then
                LblError.Text = sender.text
                DgvItem.Item(1, DgvItem.CurrentRow.Index).Value = LblError.Text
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
    ''' Only rows with a non-blank code count, so the blank entry row neither adds to the total nor
    ''' gets a serial. Each counted row has its qty formatted to m_IQtypos decimals and its rates
    ''' and amount to m_IDecpos, and its serial rewritten. dis and Image stay 0.
    ''' </summary>
    Private Sub Calc_Total()
        On Error Resume Next
        Dim dis As Double
        Dim Tot As Double
        Dim I As Integer
        Dim Image As Double
        Dim BilAmt As Double
        Image = 0
        dis = 0
        Tot = 0
        ' Dt is pointed at the grid's bound table so later code sees the lines as edited.
        Dt = DgvItem.DataSource
        For I = 0 To DgvItem.Rows.Count - 1
            If Len(Trim(RnullS(DgvItem.Item(1, I).Value))) <> 0 Then

                DgvItem.Item(3, I).Value = TransformN(rnull(DgvItem.Item(3, I).Value), 12, m_IQtypos, False)
                DgvItem.Item(5, I).Value = TransformN(rnull(DgvItem.Item(5, I).Value), 10, m_IDecpos, False)
                DgvItem.Item(6, I).Value = TransformN(rnull(DgvItem.Item(6, I).Value), 12, m_IDecpos, False)
                DgvItem.Item(4, I).Value = TransformN(rnull(DgvItem.Item(4, I).Value), 10, m_IDecpos, False)
                BilAmt = rnull(DgvItem.Item(6, I).Value)
                DgvItem.Item(0, I).Value = I + 1
                Tot = Tot + BilAmt

            End If
        Next
        LblTot.Text = TransformN(Tot, 12, m_IDecpos, False)
        ' Net is Add − Less + expense + total, rounded to a whole number: total 1234.40, expense
        ' 10 and less 4.50 give 1239.90, shown as 1240. Math.Round rounds halves to even, so
        ' 1240.50 becomes 1240.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(TxtExp.Text) + Tot - dis + Image, 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
        DgvItem.Tag = ""
    End Sub

    Private Sub DgvItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvItem.EditingControlShowing
        On Error Resume Next
        ' The grid reuses one editing TextBox, so handlers are removed before being added to keep
        ' them from attaching more than once.
        If DgvItem.CurrentCell.ColumnIndex = 1 Or DgvItem.CurrentCell.ColumnIndex = 2 Then
            If TypeOf e.Control Is System.Windows.Forms.TextBox Then
                sSrchFlg = "I"
                RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
                AddHandler CType(e.Control, TextBox).KeyPress, AddressOf CellKeyPress

                RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
                AddHandler CType(e.Control, TextBox).KeyDown, AddressOf CellKeyDown

            End If

        End If
    End Sub

    Private Sub SkipSlno(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TxtAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAdd.TextChanged
        On Error Resume Next
        ' This net uses only Add, Less and the item total.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
    End Sub

    Private Sub TxtLess_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLess.GotFocus
        On Error Resume Next
        ' Selects the whole value so typing replaces it.
        TxtLess.SelectionStart = 0
        TxtLess.SelectionLength = TxtLess.Text.Length

        Application.DoEvents()
    End Sub


    Private Sub TxtLess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLess.TextChanged
        On Error Resume Next
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(LblTot.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        On Error Resume Next
        ' Bill number and supplier must be filled before saving. If Trhvn is 0 after saving, the
        ' form keeps its data; otherwise it clears and returns to the voucher box.
        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered") : txtBillNo.Focus() : Exit Sub
        End If
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered") : txtSupCode.Focus() : Exit Sub
        End If
        SaveData()
        If RctData.Trhvn = 0 Then
            Exit Sub
        Else
            Call ClearAll()
            txtVouNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Asks first, then saves through SaveData and calls UpdatePurchase with the same RctData, once
    ''' Trhvn is non-zero.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        On Error Resume Next
        Dim GetRepDt As New DataTable
        If MsgBox("Confirm Y/N", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If
        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered") : txtBillNo.Focus() : Exit Sub
        End If
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered") : txtSupCode.Focus() : Exit Sub
        End If
        SaveData()
        If RctData.Trhvn = 0 Then
            Exit Sub
        Else
            RctdataFn.UpdatePurchase(RctData)
            ClearAll() : txtVouNo.Focus()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()

    End Sub

    Private Sub TxtPc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.GotFocus
        On Error Resume Next
        ' A Tag of "Y" means focus is coming back from a search or a failed lookup, so the item
        ' boxes keep their values once.
        If TxtPc.Tag <> "Y" Then
            ClearItems()
        Else
            TxtPc.Tag = ""
        End If

    End Sub

    Private Sub TxtPc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPc.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.F3 Then
            TxtPc.Tag = "Y"
            m_srchpromas(TxtPc)
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub TxtPc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPc.KeyPress
        On Error Resume Next
        ' Apostrophes typed into the code box are blanked.
        If e.KeyChar = "'" Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub TxtPc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPc.LostFocus
        On Error Resume Next
        If Codevalidate Then
            Codevalidate = False
        End If

    End Sub

    Private Sub TxtPc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPc.Validating
        On Error Resume Next
        ' Leaving for a button, the voucher box or the serial box skips the check, so the form can
        ' be saved or left with the code box empty.
        If Me.ActiveControl.Name = "btnBarcode" Or Me.ActiveControl.Name = "Btnsave" Or Me.ActiveControl.Name = "btnexit" Or Me.ActiveControl.Name = "BtnUpdate" Or Me.ActiveControl.Name = "txtVouNo" Or Me.ActiveControl.Name = "TxtSlno" Then
            Exit Sub
        End If
        If Len(Trim(TxtPc.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ' An unknown code keeps focus, opens the product search and tabs on; a known one fills the
        ' item boxes.
        TxtPc.Text = ProDataFn.GetBarcode(Trim(TxtPc.Text), Stid)
        ProDataFn.GetProMas(TxtPc.Text, ProData)
        If Not (ProData.CPM_EXIST) Then
            e.Cancel = True
            TxtPc.Tag = "Y"
            If Len(Trim(TxtPc.Text)) <> 0 Then
                m_srchpromas(TxtPc)
                System.Windows.Forms.SendKeys.Send("{tab}")
                Exit Sub
            End If
        Else
            ScatterItemdetails()
            Codevalidate = True
        End If
    End Sub

    ''' <summary>
    ''' Taxes are shown with 2 decimals and rates with m_IDecpos; qty, free, discount and related
    ''' boxes are emptied for the new item.
    ''' </summary>
    Private Sub ScatterItemdetails()
        On Error Resume Next
        lblpc.Text = ProData.CPM_NM

        If Proediting = False Then

            TxtTps.Text = TransformN(rnull(ProData.Cpm_Tps), 6, 2, False)
            TxtPtax.Text = TransformN(rnull(ProData.Cpm_Ptax), 6, 2, False)
            TxtSrt.Text = TransformN(rnull(ProData.CPM_SRT), 9, m_IDecpos, False)
            TxtMrp.Text = TransformN(rnull(ProData.CPM_MRP), 9, m_IDecpos, False)
            TxtPrt.Text = TransformN(rnull(ProData.CPM_PRT), 9, m_IDecpos, False)
            TxtEqty.Text = "" : TxtEqty.Tag = ""
            TxtFrq.Text = "" : TxtSho.Text = "" : TxtDis.Text = ""
            TxtDis2.Text = ""
            TxtRepl.Text = RnullS(ProData.CPM_LEXP)

        End If

    End Sub

    ''' <summary>
    ''' Amount is qty × buying rate ÷ CPM_UN, with 1 used for a zero CPM_UN. The second discount
    ''' applies to what is left after the first, and tax applies to what is left after both.
    ''' Example: 10 × 50 ÷ 1 = 500; 10% off gives 50; 5% of 450 gives 22.50, so the discount totals
    ''' 72.50; 4% tax on 427.50 is 17.10. The results go into the Tags of TxtDis and TxtPtax, and
    ''' qty into TxtEqty.Tag.
    ''' </summary>
    Private Sub Calc_Iamt()
        On Error Resume Next
        Dim QTY As Double
        Dim disc As Double
        Dim Dis2 As Double
        Dim Ptaxamt As Double
        QTY = Val(TxtEqty.Text)
        TxtEqty.Tag = QTY
        TxtAmt.Text = TransformN(((QTY * Val(TxtPrt.Text)) / (IIf(ProData.CPM_UN = 0, 1, ProData.CPM_UN))), 12, m_IDecpos, False)
        disc = Math.Round(Val(TxtAmt.Text) * Val(TxtDis.Text) / 100, m_IDecpos)
        Dis2 = Math.Round(((Val(TxtAmt.Text) - disc) * Val(TxtDis2.Text) / 100), m_IDecpos)
        disc = disc + Dis2
        Ptaxamt = Math.Round((((Val(TxtAmt.Text) - disc)) * Val(TxtPtax.Text) / 100), m_IDecpos)
        TxtDis.Tag = disc
        TxtPtax.Tag = Ptaxamt

    End Sub

    Private Sub BtnAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.GotFocus
        On Error Resume Next
        ' The add button grows and darkens while focused so it stands out, and returns to 26 × 26
        ' on leaving.
        BtnAdd.BackColor = Color.MidnightBlue
        BtnAdd.Height = 150
        BtnAdd.Width = 50
    End Sub

    Private Sub BtnAdd_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.LostFocus
        On Error Resume Next
        BtnAdd.BackColor = Color.SteelBlue
        BtnAdd.Height = 26
        BtnAdd.Width = 26
    End Sub

    Private Sub TxtUn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPtax.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub

    Private Sub TxtDis2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDis2.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub
    Private Sub TxtPrt_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPrt.Validating
        On Error Resume Next
        Calc_Iamt()
    End Sub

    Private Sub TxtSho_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSho.Validating
        On Error Resume Next
        ' A value above the entered qty keeps focus in the box.
        If Val(TxtSho.Text) > (Val(TxtEqty.Text)) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DgvItem_RowValidating1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvItem.RowValidating
        On Error Resume Next
        ' Leaving a row recomputes the totals.
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Handling this event, even with an empty body, stops the grid's default error dialog for
    ''' values that do not fit a cell.
    ''' </summary>
    Private Sub DgvItem_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvItem.DataError
        On Error Resume Next

    End Sub
    Private Sub DgvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub
    Private Sub CmdLexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLexit.Click
        FraLpo.Visible = False
    End Sub

    Private Sub BtnReorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReorder.Click
        FraLpo.Visible = True
        DtpFr.Focus()
    End Sub

    ''' <summary>
    ''' Lines come from GetORDERFORM for the date in DtpFr and are appended to the current grid with
    ''' blank rates and credit unchecked. Each serial starts at the row count before adding, so the
    ''' first is 0 until Calc_Total renumbers it to 1. TRD_OCOD gets the same code, so revalidating
    ''' that unchanged code does not load rates into these lines.
    ''' </summary>
    Private Sub CmdLpoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLpoOk.Click
        FraLpo.Visible = False
        Csrdatafn.GetORDERFORM(Trim(DtpFr.Text), Dt, 0)
        DgvItem.AllowUserToAddRows = False
        For Each Dr As DataRow In Dt.Rows
            SpDt.Rows.Add(SpDt.Rows.Count, RnullS(Dr("od_PC")), RnullS(Dr("PM_NM")), rnull(Dr("od_QTY")), "", "", "", 0, "", RnullS(Dr("od_pc")))
        Next
        KeepNewLine(DgvItem)
        Call Calc_Total()
        DgvItem.CurrentCell = DgvItem.Rows(DgvItem.Rows.Count - 1).Cells(1)

        DgvItem.Focus()


    End Sub
    Private Sub TxtExp_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtExp.TextChanged
        On Error Resume Next
        ' This net counts Add, Less, the expense and the item total.
        LblNet.Text = TransformN(Val(TxtAdd.Text) - Val(TxtLess.Text) + Val(TxtExp.Text) + Val(LblTot.Text), 12, m_IDecpos, False)
        LblNet.Text = TransformN(Math.Round(Val(LblNet.Text), 0), 12, m_IDecpos, False)
    End Sub
    ''' <summary>
    ''' The report data comes from RPT_TVEGRCT for the current voucher number and is bound to
    ''' TVEGRCT.rpt in the Reports folder under the start-up path, then shown in Rpt_Viewer.
    ''' </summary>
    Private Sub View_Print()

        Dim MyAppS As New Rpt_Viewer
        Dim myDS As DataTable
        Dim Dt1 As DataTable
        Dim CRpt1 As New ReportDocument
        myDS = New DataTable
        Dt1 = New DataTable

        myDS = RctdataFn.RPT_TVEGRCT(RctData.Trhvn)
        CRpt1.Load(Application.StartupPath & "/Reports/TVEGRCT.rpt")
        CRpt1.SetDataSource(myDS)
        MyAppS.CrptV.ReportSource = CRpt1
        MyAppS.Show()
    End Sub

    ''' <summary>
    ''' The voucher is saved before View_Print runs, so the report reads the stored voucher; the
    ''' form then clears for the next one.
    ''' </summary>
    Private Sub BtnPer_Click(sender As System.Object, e As System.EventArgs) Handles BtnPer.Click
        If Len(Trim(txtBillNo.Text)) = 0 Then
            MessageBox.Show("Bill No. not entered") : txtBillNo.Focus() : Exit Sub
        End If
        If Len(Trim(txtSupCode.Text)) = 0 Then
            MessageBox.Show("Supplier code not entered") : txtSupCode.Focus() : Exit Sub
        End If
        SaveData()
        If RctData.Trhvn = 0 Then
            Exit Sub
        Else
            Call View_Print()
            ClearAll() : txtVouNo.Focus()
        End If
    End Sub
End Class
