Imports System.Data
Imports System.Text
Imports System.data.SqlClient
Imports System
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

''' <summary>
''' A form that shows one account's ledger in RptView for a date range and branch. Pressing Enter on
''' a row opens that row's voucher form, and the grid can be exported to Excel. The account code is
''' either typed into TxtCode or picked from the FrSrch/DgvSearch search panel. Every way of loading
''' ends in CmdDown_Click, which runs Create_Ledger.
''' </summary>
Public Class Ledger
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One server object is shared by all lookups. Create_Ledger uses it for the ledger query,
    ''' PopulateData uses it for search queries, and it is passed to GetBrmas for branch lookups.
    ''' </summary>
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Holds the ledger rows bound to RptView. Each Create_Ledger call replaces it with the first
    ''' table of the query result. DisplayOrder looks up its columns by name, from date to s_slno.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim ProdDt As New DataTable
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    ''' <summary>
    ''' Dtf and Dtt are read from the date pickers only in Create_Ledger. The export title reuses
    ''' them, so it shows the period of the last load, not the pickers' current values.
    ''' </summary>
    Dim Dtf As Date
    Dim Dtt As Date
    Dim Opb As Double
    ''' <summary>
    ''' Create_Ledger resets Trct and Tpay to zero and sets Pdat to the start date on every load.
    ''' </summary>
    Dim Trct As Double
    Dim Tpay As Double
    Dim Pdat As Date
    Dim Clb As Double
    ''' <summary>
    ''' Holds the grid row index saved when a voucher is opened from the ledger, with 0 meaning
    ''' none. Because 0 means none, row 0 is never reselected after returning.
    ''' </summary>
    Dim Zflg As Double
    Dim m_Datatable As New DataTable
    ''' <summary>
    ''' The search grid column that was current when the search text last changed. PopulateData
    ''' selects that column again unless it is 0.
    ''' </summary>
    Dim m_ColSelected As Integer
    Dim rowToSelect As DataGridViewRow
    Dim m_SetHeading As Boolean
    Dim M_Query As String
    ''' <summary>
    ''' m_filterFld is the column name used in the LIKE filter. m_sortFld gets the previous filter
    ''' column for ORDER BY; both are updated in DgvSearch_CellEnter.
    ''' </summary>
    Dim m_filterFld As String
    Dim m_sortFld As String
    ''' <summary>
    ''' Column names indexed by DgvSearch column index; they turn a grid cell position into a field
    ''' name for filtering.
    ''' </summary>
    Dim m_ColDetails As Array
    Dim m_Heading As String
    ''' <summary>
    ''' The base SELECT for the search panel. PopulateData appends the filter and sort to it on
    ''' every change.
    ''' </summary>
    Dim m_Qry As String
    ''' <summary>
    ''' Receives the picked value on double-click. Its text is set late-bound, so any object with a
    ''' text member works.
    ''' </summary>
    Dim m_RtnControl As Object
    ''' <summary>
    ''' The DgvSearch column whose value is returned by a pick.
    ''' </summary>
    Dim m_RtnCol As Int16
    Public Property RtnControl() As Object
        Get
            Return m_RtnControl
        End Get
        Set(ByVal value As Object)
            m_RtnControl = value
        End Set
    End Property
    Private Property RtnColumn() As Int16
        Get
            Return m_RtnCol
        End Get
        Set(ByVal value As Int16)
            m_RtnCol = value
        End Set
    End Property
    ''' <summary>
    ''' Automatic validation is turned off before disposing. Otherwise the Validating handlers,
    ''' which cancel on unknown account or branch codes, could block closing.
    ''' </summary>
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Dispose()
    End Sub
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any key pressed after returning from a voucher form reloads the ledger first, so changes
        ' made there appear. The cursor then goes back to column 1 of the saved row. For example,
        ' with Zflg 12 and 10 rows reloaded, no row is selected and Zflg is still cleared.
        If Zflg <> 0 Then
            CmdDown_Click(Me, e)
            If Zflg < RptView.Rows.Count Then RptView.CurrentCell = RptView.Rows(CInt(Zflg)).Cells(1)
            Zflg = 0
        End If
        ' Escape unbinds the grid, clears the account code and returns focus to TxtCode for a new
        ' lookup.
        If e.KeyCode = Keys.Escape Then
            Application.DoEvents()
            RptView.DataSource = Nothing
            RptView.Refresh()
            TxtCode.Text = ""
            TxtCode.Focus()

        End If
    End Sub
    ''' <summary>
    ''' No totals are computed here. It paints cells 0 to 6 of the last grid row in the header
    ''' colours so that row stands apart.
    ''' </summary>
    Private Sub Calc_Total()
        Dim i As Int32
        For i = 0 To 6
            RptView.Rows(RptView.Rows.Count - 1).Cells(i).Style.BackColor = Color.SteelBlue
            RptView.Rows(RptView.Rows.Count - 1).Cells(i).Style.ForeColor = Color.White
        Next
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The semicolon is replaced with Chr(0), so it is never entered into a control.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        ' DoubleBuffered is not public on Control, so it is set through reflection to cut redraw
        ' flicker.
        GetType(Control).InvokeMember("DoubleBuffered", _
        Reflection.BindingFlags.SetProperty Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, _
        Nothing, control, New Object() {True})
    End Sub
    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LblBc.Text = ""
        Zflg = 0
        ' Defaults are applied only when TxtCode is empty, that is, when no account code was
        ' filled in before loading.
        If Len(Trim(TxtCode.Text)) = 0 Then txtBc.Text = m_Sysc.DefaultBranch
        ' The branch controls are shown, and the branch name looked up, only when branch
        ' accounting is on.
        If m_Sysc.BranchAccounting = True Then
            LblBc.Visible = True
            txtBc.Visible = True
            lblbr.Visible = True
            BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
            If Brdata.BrExists = True Then
                LblBc.Text = Brdata.Brnm
            End If
        End If
        ' Both statements after the colon belong to the single-line If, so both dates are set only
        ' when the code is empty.
        If Len(Trim(TxtCode.Text)) = 0 Then MskDtf.Text = m_Sysc.AcStartDate : MskDtt.Text = Date.Today
        FrSrch.Visible = False
    End Sub
    ''' <summary>
    ''' Binds m_Dt and styles the grid. The named columns must exist in the query result or the
    ''' indexer throws.
    ''' </summary>
    Private Sub DisplayOrder()
        RptView.EnableHeadersVisualStyles = False
        RptView.DataSource = m_Dt
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ReadOnly = True
        With RptView.Columns
            .Item("date").Width = 100
            .Item("vouno").Width = 120
            .Item("refno").Width = 100
            .Item("Particulars").Width = 400
            .Item("debit").Width = 130
            .Item("Credit").Width = 130
            .Item("balance").Width = 140

            ' The four s_ columns are hidden at display positions 7 to 10. RptView_KeyDown reads
            ' s_vou and s_vtyp from them to pick a voucher.
            .Item("s_flg").DisplayIndex = 7
            .Item("s_flg").Visible = False
            .Item("s_vtyp").DisplayIndex = 8
            .Item("s_vtyp").Visible = False
            .Item("s_vou").DisplayIndex = 9
            .Item("s_vou").Visible = False
            .Item("s_slno").DisplayIndex = 10
            .Item("s_slno").Visible = False


        End With
        Calc_Total()
    End Sub
    ''' <summary>
    ''' Loads the ledger for the account in TxtCode. It returns quietly if the account is unknown.
    ''' Otherwise it passes the branch, the account code twice and "C" to fvGetLEDGERNEW.
    ''' </summary>
    Sub Create_Ledger()
        Dim Newdt As New DataTable
        Dim ds As New DataSet
        Dim ds2 As New DataSet
        Dim Trndt As New DataTable
        Dim OpBal As Double
        Dim m_AcSt As String
        Dim m_AcEnd As String
        Dim QryStr As New StringBuilder
        Dim m_Qstr As String
        Dim vTrncode As String
        Dim vTrnno As String

        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        If Acdata.Acexists = False Then Exit Sub
        LblAcnm.Text = Acdata.Acnm & " " & Acdata.Acpl
        vTrncode = ""
        vTrnno = ""
        m_Qstr = ""
        m_AcSt = ""
        ' Dates are formatted yyyy-MM-dd so the query strings do not depend on the machine's
        ' culture.
        Dtf = CDate(MskDtf.Value)
        m_AcSt = Format(Dtf, "yyyy-MM-dd").ToString
        Dtt = CDate(MskDtt.Value)
        m_AcEnd = Format(Dtt, "yyyy-MM-dd").ToString
        Pdat = Dtf
        Tpay = 0
        Trct = 0
        ' Clearing the still-bound table empties the grid at once. If the query then fails, the
        ' grid stays empty instead of showing the previous account.
        m_Dt.Clear()

        Try
            m_Dt = New DataTable
            ds = DbService1.fvGetLEDGERNEW(m_AcConstring, m_AcSt, m_AcEnd, txtBc.Text, TxtCode.Text, TxtCode.Text, "C")
            m_Dt = ds.Tables(0)
            DisplayOrder()
            RptView.Focus()

        Catch ee As Exception
            ' Err.Description carries the caught exception's message.
            MsgBox(Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Kept public because the search handlers, the form KeyDown and other callers use it to
    ''' reload.
    ''' </summary>
    Public Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click
        Call Create_Ledger()
    End Sub
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Opens Excel visibly and writes the firm name, address and a title in rows 1 to 3, the
    ''' headers in row 4 and the grid from row 5.
    ''' </summary>
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim xlApp As New Excel.ApplicationClass
        Dim xlWb As Excel.Workbook
        Dim xlWs As Excel.Worksheet
        Dim iRow, iCol As Int32
        Dim rowsTotal As Int16
        Dim StartCol As Int16 = 0
        ' StartRow is used only as the last grid column index copied, so columns 0 to 8 are
        ' exported.
        Dim StartRow As Int16 = 8
        Try
            Try

                xlWb = xlApp.Workbooks.Add
                xlWs = xlWb.Worksheets(1)
                xlApp.Visible = True
                ' rowsTotal is the last grid row index, cast to Int16.
                rowsTotal = CType(RptView.RowCount - 1, Int16)
                With xlWs
                    .Cells.Select()
                    .Cells.Delete()
                    .Cells(1, 1).value = m_sFirm
                    .Cells(2, 1).value = m_sFirmAdd
                    .Cells(3, 1).value = "Day Book From " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")


                    For iCol = StartCol To StartRow
                        ' Grid column 7 is skipped and each column goes to sheet column index+1.
                        ' For example, grid column 8 lands in sheet column I, and column H stays
                        ' blank.
                        If iCol <> 7 Then
                            .Cells(4, iCol + 1).Value = RptView.Columns(iCol).HeaderText
                        End If

                    Next
                    ' Grid row i is written to sheet row i+5, below the four heading rows.
                    For iRow = 0 To rowsTotal

                        For iCol = 0 To StartRow
                            If iCol <> 7 Then
                                .Cells(iRow + 5, iCol + 1).value = RptView.Rows(iRow).Cells(iCol).Value
                            End If

                        Next iCol
                        ' A "*" in grid cell 7, as converted by rnullS, makes the whole sheet row
                        ' bold.
                        If rnullS(RptView.Rows(iRow).Cells(7).Value) = "*" Then
                            .Rows(iRow + 5).font.FontStyle = "Bold"
                        End If
                    Next iRow



                    .Rows("1:1").Font.FontStyle = "Bold"
                    .Rows("1:1").Font.Size = 10
                    .Rows("2:1").Font.FontStyle = "Bold"
                    .Rows("2:1").Font.Size = 10
                    .Rows("3:1").Font.FontStyle = "Bold"
                    .Rows("3:1").Font.Size = 10
                    .Rows("4:1").Font.FontStyle = "Bold"
                    .Rows("4:1").Font.Size = 10
                    .Cells.Columns.AutoFit()
                    .cells.select()
                    .cells.EntireColumn.AutoFit()
                    .cells(1, 1).select()
                End With
            Catch ee As Exception
                MsgBox(Err.Description)
            End Try
        Finally
            ' Only the reference is dropped; Quit is never called, so the visible workbook stays
            ' open for the user.
            xlApp = Nothing

        End Try

    End Sub
    Private Sub TxtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.GotFocus
    End Sub
    ''' <summary>
    ''' Escape closes the form and backspace passes through. Enter, ', [ and # are also typed
    ''' normally. Any other character is swallowed and opens the account search seeded with that
    ''' character.
    ''' </summary>
    Private Sub TxtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCode.KeyPress
        Try
            If Asc(e.KeyChar.ToString()) = 27 Then
                Me.Close()
            ElseIf Asc(e.KeyChar.ToString()) = 8 Then

            ElseIf Asc(e.KeyChar.ToString()) <> 13 And _
                   Asc(e.KeyChar.ToString()) <> 39 And _
                   Asc(e.KeyChar.ToString()) <> 91 And _
                   Asc(e.KeyChar.ToString()) <> 35 Then
                ' LblError carries the seed character into m_ACSrch and the chosen code back out.
                ' It is cleared afterwards.
                LblError.Text = e.KeyChar.ToString()
                e.Handled = True
                Call m_ACSrch(LblError, "")
                TxtCode.Text = LblError.Text
                sender.text = LblError.Text
                System.Windows.Forms.Application.DoEvents()
                Me.Refresh()
                ' The queued Tab moves focus off TxtCode, which runs TxtCode_Validating; Enter is
                ' then delivered to whichever control gets focus.
                System.Windows.Forms.SendKeys.Send("{Tab}")
                System.Windows.Forms.SendKeys.Send("{ENTER}")
                LblError.Text = ""
            End If
        Catch Ex As Exception
            MessageBox.Show(Err.Description)
        End Try
    End Sub
    Private Sub TxtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub TxtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCode.Validating
        ' During Validating, ActiveControl is already the control gaining focus. This lets the
        ' user move to the dates or branch before giving a valid account.
        If Me.ActiveControl.Name = "MskDtf" Or Me.ActiveControl.Name = "MskDtt" Or Me.ActiveControl.Name = "txtBc" Then Exit Sub
        AcdataFn.GetAcmas(TxtCode.Text, Acdata)
        ' An unknown code cancels validation, so focus stays in TxtCode.
        If Acdata.Acexists = False Then e.Cancel = True : Exit Sub
        LblAcnm.Text = Acdata.Acnm & " " & Acdata.Acpl
    End Sub
    Private Sub TxtCode_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCode.TextChanged

    End Sub
    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Only rows with a non-zero voucher number open a voucher form. M_Gvouno gets the number,
        ' and Zflg records the row for reselection on return.
        If rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value) <> 0 Then
            ' Each voucher type code opens its form; paired codes share a form. For example,
            ' s_vtyp "PD" with s_vou 345 sets M_Gvouno to 345 and shows PayVou. Unlisted codes do
            ' nothing.
            Select Case RnullS(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vtyp").Value)
                Case "01"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    RctVou.Show()
                    Exit Sub
                Case "RD"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    RctVou.Show()
                    Exit Sub

                Case "02"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    SV.Show()
                    Exit Sub

                Case "03"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    PayVou.Show()
                    Exit Sub
                Case "PD"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    PayVou.Show()
                    Exit Sub

                Case "04"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    PuVou.Show()
                    Exit Sub

                Case "05"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    JV.Show()
                    Exit Sub
                Case "JD"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    JV.Show()
                    Exit Sub

                Case "06"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    PRVou.Show()
                    Exit Sub

                Case "07"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    Srv.Show()
                    Exit Sub
                Case "SD"
                    M_Gvouno = rnull(RptView.Rows(RptView.CurrentRow.Index).Cells("s_vou").Value)
                    Zflg = CInt(RptView.CurrentRow.Index)
                    Srv.Show()
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
        End If
    End Sub
    Private Sub RptView_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RptView.CellContentClick
    End Sub
    Private Sub DgvSearch_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvSearch.CellEnter
        ' On entering a search cell, the previous filter column becomes the sort column. Moving
        ' from column 0 to column 1 filters on m_ColDetails(1) and sorts on m_ColDetails(0).
        m_sortFld = m_filterFld
        m_filterFld = m_ColDetails(DgvSearch.CurrentCell.ColumnIndex)
        rowToSelect = DgvSearch.CurrentRow
    End Sub
    Private Sub DgvSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvSearch.DoubleClick
        ' Copies the RtnColumn value of the current row into RtnControl, hides the panel and
        ' reloads the ledger.
        RtnControl.text = DgvSearch.Item(RtnColumn, DgvSearch.CurrentRow.Index).Value
        FrSrch.Visible = False
        Call CmdDown_Click(Me, e)
    End Sub
    Private Sub DgvSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvSearch.KeyDown
        Try
            ' The string "13" is converted for comparison with the Enter key code.
            If e.KeyCode = "13" Then
                TxtCode.Text = DgvSearch.Item(RtnColumn, DgvSearch.CurrentRow.Index).Value
                FrSrch.Visible = False
                Call CmdDown_Click(Me, e)

            End If
        Catch Ex As Exception
            ' If picking fails, the panel is still hidden and the ledger reload is still
            ' attempted.
            FrSrch.Visible = False
            Call CmdDown_Click(Me, e)
        End Try
    End Sub
    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        ' Enter in the search box picks the first result row, if there is one.
        If e.KeyCode = "13" Then
            If DgvSearch.RowCount > 0 Then
                TxtCode.Text = DgvSearch.Item(RtnColumn, 0).Value
                FrSrch.Visible = False
                Call CmdDown_Click(Me, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every text change reruns the search. Errors, such as having no current cell yet, are
    ''' ignored.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged
        Try
            m_ColSelected = DgvSearch.CurrentCell.ColumnIndex
        Catch Ex As Exception
        End Try
        Try
            PopulateData()
        Catch Ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Keys typed in the grid are forwarded to TxtSearch, whose TextChanged reruns the query.
    ''' Backspace drops the last character.
    ''' </summary>
    Private Sub DgvSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DgvSearch.KeyPress
        If e.KeyChar = Chr(8) Then
            If Len(TxtSearch.Text) > 0 Then
                TxtSearch.Text = Mid(TxtSearch.Text, 1, Len(TxtSearch.Text) - 1)
            Else
                ' With nothing to delete, the text does not change and TextChanged will not fire,
                ' so the query is rerun directly.
                TxtSearch.Text = ""
                PopulateData()
            End If
        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            ' Escape in the grid asks before closing the whole form.
            Dim response As Int16 = MsgBox("Do you want exit  ", vbDefaultButton2 + vbQuestion + vbYesNo)
            If response = vbYes Then
                Me.Close()
            End If

        Else
            TxtSearch.Text = TxtSearch.Text & e.KeyChar
        End If
    End Sub
    ''' <summary>
    ''' Builds a prefix search on m_filterFld. Quotes are doubled and an N literal is used. If m_Qry
    ''' already contains "where" past its first character, " and" is appended instead. For example,
    ''' "select a,b from t" with text O'B gives "select a,b from t where &lt;field&gt; like N'O''B%'
    ''' order by &lt;sort&gt;".
    ''' </summary>
    Private Sub PopulateData()
        Dim ds1 As New DataSet
        Dim qrystr As String = m_Qry
        If InStr(LCase(qrystr), "where") > 1 Then
            qrystr = qrystr & " and " & m_filterFld & " like  N'" & Replace(TxtSearch.Text, "'", "''") & "%'"
        Else
            qrystr = qrystr & " where " & m_filterFld & " like  N'" & Replace(TxtSearch.Text, "'", "''") & "%'"
        End If
        qrystr = qrystr & " order by " & m_sortFld
        ds1 = DbService1.fvSrch(m_Constring, qrystr)
        DgvSearch.DataSource = ds1.Tables(0)
        m_Datatable = ds1.Tables(0)
        ' The remembered column in the remembered row is selected again so the cursor stays on the
        ' column being searched.
        If m_ColSelected <> 0 Then
            rowToSelect.Cells(m_ColSelected).Selected = True
            DgvSearch.CurrentCell = rowToSelect.Cells(m_ColSelected)

        End If
    End Sub

    Private Sub txtBc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBc.KeyDown
        ' Any key in txtBc opens the branch search.
        Call m_SrchBranch(txtBc)
    End Sub
    Private Sub txtBc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBc.Validating
        ' An empty branch is accepted. An unknown one cancels validation, and a known one shows
        ' its name.
        If Len(Trim(txtBc.Text)) = 0 Then Exit Sub
        BrdataFn.GetBrmas(txtBc.Text, Brdata, DbService1)
        If Brdata.BrExists = False Then e.Cancel = True : Exit Sub
        LblBc.Text = Brdata.Brnm
    End Sub
End Class
