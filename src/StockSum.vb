' Builds a stock summary as of a chosen date for the groups the user ticks in a list, shown either
' in a grid or in a Crystal report. The list type picked in cmbList becomes a one-letter code in
' Opt, which DisplayList uses to fill DgOrd with groups plus a Sel tick column. Generate and Print
' serialise that whole table, ticks included, to XML in ListString and pass it with the date and
' Opt to GetStockSum. Load_Details turns the result into a grid with a total row that Calc_Total
' colours, while View_Report binds the same query to the report file chosen in CmbRpt.
Imports System.IO
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class StockSum
    Dim Csrdata As New ClassStockReport
    Dim Csrdatafn As New ClassStockReportfn
    Dim ListDt As New DataTable
    ''' <summary>
    ''' XML of the group table with its Sel ticks, rebuilt by BtnGenerate_Click and BtnPrint_Click
    ''' just before each query, so it always reflects the current ticks.
    ''' </summary>
    Dim ListString As String
    ''' <summary>
    ''' One-letter list type set only by DisplayList and read by both queries, so results always
    ''' follow the list type last loaded into DgOrd.
    ''' </summary>
    Dim Opt As String
    Sub Clearall()
        DtpFr.Value = Date.Today
        cmbList.SelectedIndex = 0
        CmbVal.SelectedIndex = 0
        Call DisplayList()
    End Sub
    Private Sub StockSum_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub BatchStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab on input fields, but buttons keep Enter as a click and the grid
            ' keeps its own Enter handling.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub SalesJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Clearall()
        ' Fills CmbRpt with report file names; selecting index 0 needs at least one matching file
        ' in the Reports folder, since an empty list makes that line throw.
        Call Get_Rpt(CmbRpt, "STOCKSUMMARY*.RPT")
        CmbRpt.SelectedIndex = 0
        ' 423 is the expanded input panel and 45 the collapsed one; the buttons collapse it to
        ' show results and BtnList expands it again.
        FraInput.Height = 423
    End Sub
    Private Sub DisplayList()
        ' Index 0, 1, 2 map to C, S, T, and any other index, including a fourth entry, falls to R.
        If cmbList.SelectedIndex = 0 Then
            Opt = "C"
        ElseIf cmbList.SelectedIndex = 1 Then
            Opt = "S"
        ElseIf cmbList.SelectedIndex = 2 Then
            Opt = "T"
        Else
            Opt = "R"
        End If
        Csrdatafn.GetList(Opt, ListDt)
        DgOrd.Refresh()
        DgOrd.EnableHeadersVisualStyles = False
        DgOrd.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgOrd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Sel is added before binding, so the grid shows it as a checkbox column. Every group
        ' starts unselected.
        Dim clmsel As New DataColumn("Sel")
        clmsel.DataType = Type.GetType("System.Boolean")
        clmsel.DefaultValue = False
        ListDt.Columns.Add(clmsel)
        DgOrd.DataSource = ListDt
        With DgOrd.Columns
            .Item("code").Visible = False
            .Item("Name").Width = 300
            .Item("Name").HeaderText = "Description"
            .Item("Name").DisplayIndex = 1
            .Item("Name").ReadOnly = True
            ' DgOrd_MouseClick ticks the row, so the tick cell must not toggle itself too.
            .Item("Sel").ReadOnly = True
        End With
    End Sub
    Sub Load_Details()
        Dim rs As New DataTable
        Dim m_Dtput As DataTable
        Dim l_Row As DataRow
        Dim l_Stkval As Double, m_Tot As Double
        m_Dtput = New DataTable
        m_Tot = 0
        m_Dtput.Clear()
        m_Dtput = New DataTable
        m_Dtput.Columns.Add(New DataColumn("Code", GetType(String)))
        m_Dtput.Columns.Add(New DataColumn("Description", GetType(String)))
        m_Dtput.Columns.Add(New DataColumn("Amount", GetType(String)))
        m_Dtput.Columns.Add(New DataColumn("s_flg", GetType(String)))

        ' The date goes as the picker's display text, not as a Date value, so GetStockSum receives
        ' it in the picker's format.
        Csrdatafn.GetStockSum(Trim(DtpFr.Text), Opt, ListString, rs)
        For Each l_Row In rs.Rows
            ' CmbVal index 0 reads the stprtval column; any other index reads pmsrtval.
            If CmbVal.SelectedIndex = 0 Then
                l_Stkval = rnull(l_Row("stprtval"))
            Else
                l_Stkval = rnull(l_Row("pmsrtval"))
            End If
            ' Zero-value rows are dropped from both the grid and the total; for values 120.5, 0
            ' and 79.5, two rows show and the total is 200.
            If l_Stkval = 0 Then Continue For
            m_Tot = m_Tot + l_Stkval
            ' Only three values are given, so s_flg stays empty and Calc_Total leaves these rows
            ' unstyled.
            m_Dtput.Rows.Add(RnullS(l_Row("code")), RnullS(l_Row("name")), TransformN(l_Stkval, 12, m_IDecpos, True, "Y"))
        Next
        ' The total sums the raw doubles rather than the formatted strings, and its s_flg of "*"
        ' marks it for highlighting.
        m_Dtput.Rows.Add("Total", "", TransformN(m_Tot, 12, m_IDecpos, True, "Y"), "*")
        DgvRpt.DataSource = m_Dtput
        DgvRpt.EnableHeadersVisualStyles = False
        DgvRpt.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvRpt.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        DgvRpt.ReadOnly = True
        DgvRpt.Columns("s_flg").Visible = False
        DgvRpt.Columns("Description").Width = 250
        DgvRpt.Columns("Amount").Width = 100
        DgvRpt.Columns("Amount").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DgvRpt.Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Str puts a leading space before a positive number, which LTrim removes; with m_IDecpos 2
        ' this gives "N2".
        DgvRpt.Columns("Amount").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
        Call Calc_Total()
    End Sub

    Private Sub Calc_Total()
        Dim clm_lst As Integer
        ' Styles the first three cells (Code, Description, Amount) of each flagged row; s_flg is
        ' the hidden fourth column. Load_Details only writes "*", so the "#" branch colours
        ' nothing for its rows.
        For Each rowz As DataGridViewRow In Me.DgvRpt.Rows
            If RnullS(DgvRpt.Rows(rowz.Index).Cells("s_flg").Value) = "*" Then
                For clm_lst = 0 To 2
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.BackColor = Color.SteelBlue
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.ForeColor = Color.White
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.Font = New Font(DgvRpt.Font, FontStyle.Bold)
                Next
            End If
            If RnullS(DgvRpt.Rows(rowz.Index).Cells("s_flg").Value) = "#" Then
                For clm_lst = 0 To 2
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.BackColor = Color.LightSteelBlue
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.ForeColor = Color.White
                    DgvRpt.Rows(rowz.Index).Cells(clm_lst).Style.Font = New Font(DgvRpt.Font, FontStyle.Bold)
                Next
            End If
        Next
    End Sub
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        FraInput.Height = 45
        Dim output As New StringWriter
        Dim dt As New DataTable
        ' This is the same ListDt that DisplayList bound, so the XML carries every group row with
        ' its Sel value, ticked or not.
        dt = DgOrd.DataSource
        dt.WriteXml(output)
        ListString = output.ToString()
        ' Every apostrophe is stripped from the whole XML text, group names included, before it
        ' goes to GetStockSum.
        ListString = Replace(ListString, "'", "")
        ' Forces the root element to DocumentElement whether the table wrote itself under a
        ' DataSet root or not; the replace also hits any occurrence inside the data.
        ListString = Replace(ListString, "NewDataSet", "DocumentElement")
        ' Disabled while the query and grid build run, so a second click cannot start another
        ' load.
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Dispose()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim output As New StringWriter
        Dim dt As New DataTable
        dt = DgOrd.DataSource
        dt.WriteXml(output)
        ListString = output.ToString()
        ListString = Replace(ListString, "'", "")
        ListString = Replace(ListString, "NewDataSet", "DocumentElement")
        FraInput.Height = 45
        BtnPrint.Enabled = False
        Call View_Report()
        BtnPrint.Enabled = True
    End Sub
    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        ' Returns full paths that match the pattern, such as STOCKSUMMARY*.RPT.
        Dim StrFls As String() = Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each StrFl As String In StrFls
            If File.Exists(StrFl) Then
                Dim intEx As Integer = Len(StrFl)
                ' The cut depends only on the prefix length, which counts one separator character
                ' whichever one the returned path uses. With StartupPath C:\App the prefix is 15
                ' characters, so a 32-character path yields the 17-character name
                ' STOCKSUMMARY1.RPT.
                Dim intCnt As Integer = Len(Application.StartupPath & "/Reports/")

                Ctl.Items.Add(Mid(StrFl, intCnt + 1, intEx - intCnt))
            End If
        Next
    End Sub
    Sub View_Report()
        Dim Rpt_View As New Rpt_Viewer
        Dim Rpt As New ReportDocument
        Dim dtUrlParams As DataTable
        dtUrlParams = New DataTable()
        Dim m_FNm As String
        m_FNm = Application.StartupPath
        ' Loads the file named in CmbRpt from the Reports folder under the start-up path.
        Rpt.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        ' Runs the query again instead of reusing DgvRpt, so the report gets every returned row,
        ' including zero-value ones that the grid drops.
        Csrdatafn.GetStockSum(Trim(DtpFr.Text), Opt, ListString, dtUrlParams)
        Rpt.SetDataSource(dtUrlParams)
        Rpt.SetParameterValue("Firmnm", Trim(m_sFirm))
        Rpt.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        Rpt.SetParameterValue("Hdg", "Stock Summary as on " & Format(DtpFr.Value, "dd/MM/yyyy"))
        ' Passes the CmbVal index rather than a column name; the chosen report must define Firmnm,
        ' Firmadd, Hdg and Vtyp.
        Rpt.SetParameterValue("Vtyp", CmbVal.SelectedIndex)
        Rpt_View.CrptV.ReportSource = Rpt
        Rpt_View.Show()
    End Sub
    ''' <summary>
    ''' Every text change reloads the group list, so any ticks made earlier are lost.
    ''' </summary>
    Private Sub cmbList_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.TextChanged
        Call DisplayList()
    End Sub

    Private Sub cmbList_ValueMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbList.ValueMemberChanged

    End Sub
    Private Sub DgOrd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgOrd.MouseClick
        If DgOrd.CurrentRow Is Nothing Then Exit Sub
        Dim hit As DataGridView.HitTestInfo = DgOrd.HitTest(e.X, e.Y)
        ' Clicks on headers or empty space, or on a row that is not current, leave the tick
        ' unchanged; only a cell click on the current row toggles Sel.
        If hit.Type <> DataGridViewHitTestType.Cell OrElse hit.RowIndex <> DgOrd.CurrentRow.Index Then Exit Sub
        If DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Sel").Value = True Then
            DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Sel").Value = False
        Else
            DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Sel").Value = True
        End If
    End Sub

    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        ' Sets every row to the box's state, so unchecking it also clears ticks made one by one.
        For Each ro As DataGridViewRow In Me.DgOrd.Rows
            If ChkSel.Checked Then
                DgOrd.Rows(ro.Index).Cells("Sel").Value = True
            Else
                DgOrd.Rows(ro.Index).Cells("Sel").Value = False
            End If
        Next
    End Sub

    Private Sub BtnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnList.Click
        ' Re-expands the input panel that Generate and Print collapse to 45, showing the list
        ' again without changing any ticks.
        FraInput.Height = 423
    End Sub

End Class
