' Builds a balance sheet report in a grid, with liabilities on the left and assets on the right,
' from a dataset returned by the server call fvGetBsheet. CmdDown_Click loads the rows into m_Dt
' and adds a total row, then DisplayOrder binds and styles the grid and Calc_Total colours the
' flagged rows. Pressing Enter on an amount row opens the Ledger form for that account and stores
' the row in Zflg, so the next key press on this form reruns the report and returns to that row.
' CmdExcel_Click copies the six visible grid columns into a new Excel worksheet.
Imports Microsoft.Office.Interop
Imports BrideMex.Module1

Public Class Bsheet
    Private Dbservice1 As New ClassServer
    ''' <summary>
    ''' Holds the report rows that are bound to RptView; CmdDown_Click rebuilds it on each run.
    ''' </summary>
    Dim m_Dt As New DataTable
    Dim ProdDt As New DataTable
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' The last report range, kept so that the Excel title can show it.
    ''' </summary>
    Dim Dtf, Dtt As Date
    ''' <summary>
    ''' Trct sums the left-hand (liability) amounts and Tpay sums the right-hand (asset) amounts for
    ''' the total row.
    ''' </summary>
    Dim Opb, Trct, Tpay As Double
    Dim Pdat As Date
    Dim Clb As Double
    Dim Zflg As Double
    
   
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
   
    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Zflg holds the grid row saved before a ledger was opened. The next key press on this
        ' form reruns the report, puts the cursor back on that row if it is still there and clears
        ' it. -1 means nothing is pending.
        If Zflg >= 0 Then
            CmdDown_Click(Me, e)
            If Zflg < Me.RptView.Rows.Count Then Me.RptView.CurrentCell = Me.RptView.Rows(Zflg).Cells(1)
            Zflg = -1
        End If
        ' Escape only unbinds the grid; m_Dt keeps its rows until the next run replaces it.
        If e.KeyCode = Keys.Escape Then
            Me.RptView.DataSource = Nothing
            Me.RptView.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Uses "*" and "%" in the hidden s_flg column as row markers. It styles only cells 0 to 5, the
    ''' six visible columns, so the hidden columns are left alone. It must run after the grid is
    ''' bound, because it styles grid rows and not table rows.
    ''' </summary>
    Private Sub Calc_Total()

        Dim I, J As Integer
        For i = 0 To Me.RptView.Rows.Count - 1
            If rnullS(Me.RptView.Rows(i).Cells("s_flg").Value) = "*" Then
                For J = 0 To 5
                    Me.RptView.Rows(i).Cells(j).Style.BackColor = Color.SteelBlue
                    Me.RptView.Rows(i).Cells(j).Style.ForeColor = Color.White
                Next
            End If
            If rnullS(Me.RptView.Rows(i).Cells("s_flg").Value) = "%" Then
                For J = 0 To 5
                    Me.RptView.Rows(i).Cells(j).Style.ForeColor = Color.Red
                Next
            End If

        Next
    End Sub
    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Swallows a typed semicolon by replacing the key character before the control receives
        ' it.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If

    End Sub
    Public Shared Sub SetDoubleBuffered(ByVal control As Control)
        ' DoubleBuffered is not public on Control, so it is set through reflection with NonPublic
        ' and Instance binding flags.
        GetType(Control).InvokeMember("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.SetProperty, Nothing, control, New Object() {True})
    End Sub

    Private Sub SpRct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblBc.Text = ""
        ' -1 means no ledger drill-down is waiting to restore a grid row.
        Zflg = -1
        Me.txtBc.Text = m_Sysc.DefaultBranch
        ' The branch label and text box stay hidden unless branch accounting is on, but the
        ' default branch code is still filled in and sent to the query.
        If m_Sysc.BranchAccounting Then
            lblbr.Visible = True
            lblBc.Visible = True
            txtBc.Visible = True
        End If
        ' The default range runs from the accounting start date to today.
        Me.MskDtf.Text = m_Sysc.AcStartDate
        Me.MskDtt.Text = Date.Today

    End Sub

    Private Sub DisplayOrder()

        ' Header visual styles must be off, or the SteelBlue header colours set below would not
        ' show.
        Me.RptView.EnableHeadersVisualStyles = False
        Application.DoEvents()
        Me.RptView.DataSource = m_Dt
        Me.RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        Me.RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White


        With Me.RptView.Columns
            .Item("lCode").Width = 120
            .Item("lCode").HeaderText = "Code"
            .Item("ldes").Width = 300
            .Item("ldes").HeaderText = "Liabilities"
            .Item("lamt").Width = 140
            .Item("lamt").HeaderText = "Amount"
            .Item("aCode").Width = 120
            .Item("aCode").HeaderText = "Code"
            .Item("ades").Width = 300
            .Item("ades").HeaderText = "Assets"
            .Item("aamt").Width = 140
            .Item("aamt").HeaderText = "Amount"

            ' s_flg holds the row marker, and lgc and agc carry the group codes from the query;
            ' all three are kept in the table but hidden.
            .Item("s_flg").Visible = False
            .Item("lgc").Visible = False
            .Item("agc").Visible = False
        End With
        Calc_Total()

    End Sub
    Private Sub CmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDown.Click

        Dim dt As New DataTable
        Dim s1 As String
        Dim dset As New DataSet
        Dim Sgrp As String = ""
        Dtf = Me.MskDtf.Value
        Dim Dt3 As String = Format(Dtf, "yyyy-MM-dd").ToString
        Dtt = Me.MskDtt.Value
        Dim Dt4 As String = Format(Dtt, "yyyy-MM-dd").ToString
       
        Pdat = Dtf


        Tpay = 0
        Trct = 0

        ' m_Dt is still bound to the grid at this point, so clearing it first empties the grid. If
        ' the query below then fails, no stale rows are left on screen.
        m_Dt.Clear()
        Try
            m_Dt = New DataTable
            m_Dt.Columns.Add(New DataColumn("lCode", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("ldes", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("lamt", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("aCode", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("ades", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("aamt", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("s_flg", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("lgc", GetType(String)))
            m_Dt.Columns.Add(New DataColumn("agc", GetType(String)))

            
            ' The second argument is 1 for a cumulative report and 0 otherwise. The accounting
            ' start date, the chosen range and the trimmed branch code are passed as text in
            ' yyyy-MM-dd form.
            dset = Dbservice1.fvGetBsheet(m_AcConstring, IIf(ChkCum.Checked = True, 1, 0), Format(m_Sysc.AcStartDate, "yyyy-MM-dd").ToString, Dt3, Dt4, Trim(Me.txtBc.Text), "")
            dt = dset.Tables(0)

            For Each Dr As DataRow In dt.Rows
                s1 = ""
                ' The profit and loss labels are tested on both sides, but s1 is not written into
                ' the row added below.
                If Trim(Rnulls(Dr("t_ldes"))) = "Net Profit" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_ldes"))) = "Gross Profit" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_ldes"))) = "Net Loss" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_ldes"))) = "Gross Loss" Then
                    s1 = "%"
                End If
                If Trim(Rnulls(Dr("t_rdes"))) = "Net Profit" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_rdes"))) = "Gross Profit" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_rdes"))) = "Net Loss" Then
                    s1 = "%"
                ElseIf Trim(Rnulls(Dr("t_rdes"))) = "Gross Loss" Then
                    s1 = "%"
                End If
                ' Amounts are stored as text from TransformN with width 14 and m_IDecpos decimals.
                ' The raw numeric values from the query are the ones summed into the totals.
                m_Dt.Rows.Add(Rnulls(Dr("t_lcod")), Rnulls(Dr("t_ldes")), TransformN(rnull(Dr("t_lamt")), 14, m_IDecpos, False), Rnulls(Dr("t_rcod")), Rnulls(Dr("t_rdes")), TransformN(rnull(Dr("t_ramt")), 14, m_IDecpos, False), "", Rnulls(Dr("t_lgc")), Rnulls(Dr("t_rgc")))
                Tpay = Tpay + rnull(Dr("t_ramt"))
                Trct = Trct + rnull(Dr("t_lamt"))
            Next
            ' The total row is added only when the two sums are not zero together. For example,
            ' left 500 and right 500 give a row, but left -100 and right 100 add up to zero and
            ' give none.
            If Tpay + Trct <> 0 Then
                ' The "*" marker makes Calc_Total paint this row and makes the Excel export bold
                ' it. Its blank code columns also stop RptView_KeyDown from opening a ledger for
                ' it.
                m_Dt.Rows.Add("", "Total", TransformN(Trct, 14, m_IDecpos, False), "", "", TransformN(Tpay, 14, m_IDecpos, False), "*")
            End If

            DisplayOrder()

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()

    End Sub

    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        ' Excel starts as a new visible instance and stays open for the user; the Finally block
        ' only drops this reference to it.
        Dim xlApp As New excel.Application 'Declare the receiver of the Interop
        Try
            Dim I As Integer
            Dim J As Integer, K As Int16
            Dim TotRow As Int16
            Dim xlHsheet As Excel.Worksheet
            ' Adds a new workbook.
            Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add
            ' Takes the first worksheet of the workbook.
            xlHsheet = xlBook.Worksheets.Item(1)
            ' Displays the instance of EXCEL to the user.
            xlApp.Visible = True

            TotRow = Me.RptView.RowCount - 1
            ' Columns 0 to 6 are walked, but column 6 (s_flg) is skipped, so only the six visible
            ' columns are exported.
            K = 6

            With xlHsheet
                .Cells.Select()
                .Cells.Delete()
                .Cells(1, 1).value = m_sFirm
                .Cells(2, 1).value = m_sFirmAdd
                ' Rows 1 to 3 hold the firm name, the address and a title with the saved date
                ' range. Row 4 holds the headers and data starts at row 5.
                .Cells(3, 1).value = "Profit & Loss Account From " & Format(Dtf, "dd-MM-yyyy") & " To " & Format(Dtt, "dd-MM-yyyy")
                For J = 0 To K
                    If J <> 6 Then
                        .Cells(4, J + 1).Value = Me.RptView.Columns(J).HeaderText
                    End If

                Next J
                For I = 0 To TotRow
                    For J = 0 To K
                        If J <> 6 Then
                            .Cells(I + 5, J + 1).value = Me.RptView.Rows(I).Cells(J).Value
                        End If
                    Next J

                    'Make all Summary Line Bold
                    If RnullS(Me.RptView.Rows(I).Cells(6).Value) = "*" Or RnullS(Me.RptView.Rows(I).Cells(6).Value) = "%" Then
                        .Rows(I + 5).Font.FontStyle = "Bold"
                    End If

                Next I
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10
                .Rows("2:1").Font.FontStyle = "Bold"
                .Rows("2:1").Font.Size = 10
                .Rows("3:1").Font.FontStyle = "Bold"
                .Rows("3:1").Font.Size = 10
                .Rows("4:1").Font.FontStyle = "Bold"
                .Rows("4:1").Font.Size = 10

                ' Columns are auto-fitted after all values are written, so the widths match the
                ' full content.
                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            xlApp = Nothing
        End Try
    End Sub

    Private Sub RptView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RptView.KeyDown
        ' Opens a ledger only when the row's two amounts do not sum to zero.
        If e.KeyCode = Keys.Enter AndAlso Me.RptView.CurrentRow IsNot Nothing Then
            If rnull(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("lamt").Value) + rnull(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("aamt").Value) <> 0 Then
                ' Columns 0 to 2 are the liability side and columns 3 and up are the asset side.
                ' The current cell therefore chooses which code and description are sent to the
                ' ledger.
                If Me.RptView.CurrentCell.ColumnIndex < 3 Then
                    If Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("ldes").Value))) <> 0 AndAlso Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("lCode").Value))) <> 0 Then

                        ' The Ledger form gets this report's dates and branch before Create_Ledger
                        ' runs, so the ledger covers the same range.
                        Ledger.MskDtf.Text = Me.MskDtf.Text
                        Ledger.MskDtt.Text = Me.MskDtt.Text
                        Ledger.txtBc.Text = Me.txtBc.Text
                        Ledger.TxtCode.Text = RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("lCode").Value)
                        Ledger.LblAcnm.Text = Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("ldes").Value))
                        ' Storing the row index arms the rerun-and-restore step in SpRct_KeyDown
                        ' for the next key press on this form.
                        Zflg = Me.RptView.CurrentRow.Index
                        Ledger.Show()
                        Ledger.Create_Ledger()
                        Ledger.RptView.Focus()
                    End If
                Else
                    If Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("ades").Value))) <> 0 AndAlso Len(Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("aCode").Value))) <> 0 Then

                        Ledger.MskDtf.Text = Me.MskDtf.Text
                        Ledger.MskDtt.Text = Me.MskDtt.Text
                        Ledger.txtBc.Text = Me.txtBc.Text
                        Ledger.TxtCode.Text = RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("aCode").Value)
                        Ledger.LblAcnm.Text = Trim(RnullS(Me.RptView.Rows(Me.RptView.CurrentRow.Index).Cells("ades").Value))
                        ' Same hand-off as the liability branch, but using the asset code and
                        ' description.
                        Zflg = Me.RptView.CurrentRow.Index
                        Ledger.Show()
                        Ledger.Create_Ledger()
                        Ledger.RptView.Focus()
                    End If
                End If
            End If


        End If

    End Sub

    Private Sub ChkCum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCum.CheckedChanged
        ' In cumulative mode the from-date is hidden. CmdDown_Click still reads it, and the query
        ' receives the cumulative flag set to 1.
        If ChkCum.Checked = True Then
            Me.Lbldtf.Visible = False
            Me.MskDtf.Visible = False
        Else
            Me.Lbldtf.Visible = True
            Me.MskDtf.Visible = True
        End If
    End Sub

  
End Class
