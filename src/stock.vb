' Shows the stock rows of m_stock in an editable grid and writes the edited values back through
' ClassStockFn. LoadDgvStock binds the grid and sets each column's caption, width, order, format
' and read-only flag. Only batch number, expiry, M.R.P and the two tax percentages stay editable,
' apart from the hidden id. Save walks the grid rows, copies the id and those five values into the
' single stodata object and passes it to Updatedata. The form closes only when no row failed. The
' Delete key marks the bound row as deleted in m_stock itself.
Imports System.Data.OleDb

Public Class Stock
    ''' <summary>
    ''' One record object is reused for every row in Save. Each pass overwrites all six fields it
    ''' fills before Updatedata runs, so none of those values carries over from the previous row.
    ''' </summary>
    Dim stodata As New ClassStock
    Dim stodatafn As New ClassStockFn
    Dim editing As Boolean
    '--------------- Common events
    Private Sub Stock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadDgvStock()
    End Sub

    Sub LoadDgvStock()
        ' Binding comes first because the lookups below find columns by m_stock's field names.
        ' Those columns exist only once the grid has built them from the source. A name not found
        ' returns Nothing, and the property set on it throws.
        dgvstock.DataSource = m_stock
        Dim col As DataGridViewColumnCollection
        dgvstock.EnableHeadersVisualStyles = False
        dgvstock.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkBlue
        dgvstock.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dgvstock.DefaultCellStyle.ForeColor = Color.Black
        col = dgvstock.Columns
        col("st_id").Width = 70
        col("st_id").HeaderText = "Id"
        col("st_id").DisplayIndex = 0
        ' The column is hidden but still bound, so Save can read each row's st_id and tell
        ' Updatedata which record to change.
        col("st_id").Visible = False
        col("st_bn").Width = 70
        col("st_bn").HeaderText = "Batch No"
        col("st_bn").DisplayIndex = 1
        ' The cast is needed because MaxInputLength belongs to the text box column type. It limits
        ' typed batch numbers to 15 characters and throws if the column is of another type.
        CType(dgvstock.Columns("st_bn"), DataGridViewTextBoxColumn).MaxInputLength = 15
        col("st_un").Width = 70
        col("st_un").HeaderText = "Packing"
        col("st_un").ReadOnly = True
        col("st_un").DisplayIndex = 2
        col("st_exp").Width = 70
        col("st_exp").HeaderText = "Ex.Dt"
        col("st_exp").DisplayIndex = 3
        ' Typed expiry values are capped at six characters. Longer input is stopped at entry
        ' rather than rejected on save.
        CType(dgvstock.Columns("st_exp"), DataGridViewTextBoxColumn).MaxInputLength = 6
        col("st_qty").Width = 70
        col("st_qty").HeaderText = "Quantity"
        col("st_qty").ReadOnly = True
        col("st_qty").DisplayIndex = 4
        col("st_sup").Width = 70
        col("st_sup").HeaderText = "Supp"
        col("st_sup").ReadOnly = True
        col("st_sup").DisplayIndex = 5
        col("st_mar").Width = 70
        col("st_mar").HeaderText = "Margin %"
        col("st_mar").ReadOnly = True
        col("st_mar").DisplayIndex = 6
        col("st_prt").Width = 70
        col("st_prt").HeaderText = "By.Rate"
        col("st_prt").ReadOnly = True
        col("st_prt").DisplayIndex = 7
        col("st_prt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_prt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ' N2 shows two decimals with group separators, so 1234.5 appears as 1,234.50 under an
        ' en-US style culture. The format only affects display; the stored value is unchanged.
        col("st_prt").DefaultCellStyle.Format = "N2"
        col("st_srt").Width = 70
        col("st_srt").HeaderText = "M.R.P"
        col("st_srt").DisplayIndex = 8
        col("st_srt").DefaultCellStyle.Format = "N2"
        col("st_srt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_srt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_cst").Width = 70
        col("st_cst").HeaderText = "P.Tax Amount"
        col("st_cst").ReadOnly = True
        col("st_cst").DisplayIndex = 9
        col("st_cst").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_cst").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_cst").DefaultCellStyle.Format = "N2"
        col("st_ptax").Width = 70
        col("st_ptax").HeaderText = "P.Tax %"
        col("st_ptax").DisplayIndex = 10
        col("st_ptax").DefaultCellStyle.Format = "N2"
        col("st_tps").Width = 70
        col("st_tps").HeaderText = "S.Tax %"
        col("st_tps").DisplayIndex = 11
        col("st_tps").DefaultCellStyle.Format = "N2"
        col("st_repl").Width = 70
        col("st_repl").HeaderText = "Repl"
        col("st_repl").ReadOnly = True
        col("st_repl").DisplayIndex = 12

        col("st_fq").Width = 70
        col("st_fq").HeaderText = "Free"
        col("st_fq").ReadOnly = True
        col("st_fq").DisplayIndex = 13

        col("st_rn").Width = 70
        col("st_rn").HeaderText = "Bill NO"
        col("st_rn").ReadOnly = True
        col("st_rn").DisplayIndex = 14

        col("st_bdt").Width = 70
        col("st_bdt").HeaderText = "Bill Date"
        col("st_bdt").ReadOnly = True
        col("st_bdt").DisplayIndex = 15

        col("st_dt").Width = 70
        col("st_dt").HeaderText = "Inw Date"
        col("st_dt").ReadOnly = True
        col("st_dt").DisplayIndex = 16
        col("st_rqty").Width = 70
        col("st_rqty").HeaderText = "Rcd.Qty"
        col("st_rqty").ReadOnly = True
        col("st_rqty").DisplayIndex = 17
        col("st_hsrt").Width = 70
        col("st_hsrt").HeaderText = "Lnd Cost"
        col("st_hsrt").ReadOnly = True
        col("st_hsrt").DisplayIndex = 18
        col("st_hsrt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_hsrt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        col("st_hsrt").DefaultCellStyle.Format = "N2"
        col("st_incl").Width = 70
        col("st_incl").HeaderText = "Incl"
        col("st_incl").ReadOnly = True
        col("st_incl").DisplayIndex = 19

        col("st_Dis").Width = 70
        col("st_Dis").HeaderText = "Dis %"
        col("st_Dis").ReadOnly = True
        col("st_Dis").DisplayIndex = 20
        col("su_nm").Width = 150
        col("su_nm").HeaderText = "Supplier"
        col("su_nm").ReadOnly = True
        col("su_nm").DisplayIndex = 21

        col = Nothing

    End Sub

    Private Sub dgvstock_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvstock.RowValidating

    End Sub


    Private Sub dgvstock_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvstock.RowEnter

    End Sub
    Private Sub dgvstock_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvstock.RowsAdded
        Try

        Catch ex As Exception
        End Try
    End Sub


    Private Sub dgvstock_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvstock.KeyDown
        If e.KeyCode = Keys.Left Then
        End If
        If e.KeyCode = Keys.Delete Then
            ' Cancel is the default button, so pressing Enter on the prompt does not delete.
            ' CurrentRow is checked only after the user confirms.
            If MsgBox("Delete Row", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok AndAlso dgvstock.CurrentRow IsNot Nothing Then
                ' The row is deleted from m_stock, as Mono's Rows.Remove on a bound grid drops another
                ' line; it is then no longer in dgvstock.Rows, so Save does not send it.
                CType(dgvstock.CurrentRow.DataBoundItem, DataRowView).Delete()
            End If

        End If
    End Sub

    Private Sub dgvstock_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvstock.CellEnter
        ' ColumnIndex is the column's position in the collection, not its DisplayIndex. This
        ' therefore reacts to whichever column was created first, even though display order was
        ' reassigned in LoadDgvStock.
        If e.ColumnIndex = 0 Then
            Try
                ' Entering a read-only cell sends a Tab to move past it. The skip is suppressed
                ' when Label26.Tag was set to "Y" beforehand, letting the cursor rest there.
                If dgvstock.CurrentCell.ReadOnly Then
                    If Label26.Tag <> "Y" Then
                        SendKeys.Send("{Tab}")
                    End If
                End If
                ' The tag is cleared on every entry to this column, so a "Y" suppresses only one
                ' skip.
                Label26.Tag = ""
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgvstock_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvstock.DataError
        ' Only data errors in collection column 0 are reported. Setting e.Cancel keeps the invalid
        ' value from being committed and holds focus in the cell.
        If e.ColumnIndex = 0 Then
            Errpro.SetError(lblerror, "")
            lblerror.Text = ""
            Errpro.SetError(lblerror, "Invalid Data Entered")
            lblerror.Text = "Invalid Data Entered"
            e.Cancel = True
        End If

    End Sub
    Private Sub CellKeyPress(sender As Object, e As KeyPressEventArgs)
    End Sub
    Function SetData() As Boolean
    End Function

    Private Sub Btnsave_Click(sender As Object, e As EventArgs) Handles Btnsave.Click
        Dim row As DataGridViewRow
        Dim failed As Boolean = False
        ' Every row still in the grid is sent, whether or not it was edited.
        For Each row In dgvstock.Rows
            stodata.cst_id = rnull(row.Cells("st_id").Value)
            stodata.cst_bn = RnullS(row.Cells("st_bn").Value)
            stodata.cst_exp = RnullS(row.Cells("st_exp").Value)
            stodata.cst_mrp = rnull(row.Cells("st_srt").Value)
            stodata.cst_ptax = rnull(row.Cells("st_ptax").Value)
            stodata.cst_tps = rnull(row.Cells("st_tps").Value)
            Try
                ' A row whose update fails is skipped and the loop goes on with the remaining
                ' rows.
                If Not stodatafn.Updatedata(stodata) Then failed = True
            Catch ex As Exception
                ' An exception from Updatedata is counted as a failure just like a False return.
                failed = True
            End Try
        Next

        ' Updatedata has shown "Stock update failed." for each row the database refused.
        If failed Then Exit Sub


        ' This is reached only when every row's update succeeded. After a failure the form stays
        ' open with the edits still in the grid, so pressing Save again re-sends all rows.
        MessageBox.Show("Update Successfully...")
        Me.Close()
    End Sub
    Private Sub Stock_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off AutoValidate keeps validation of a cell holding invalid input from blocking
        ' the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        ' Dispose releases the form and its controls during closing, so this instance cannot be
        ' shown again.
        Dispose()
    End Sub

    Private Sub Stock_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is swallowed by replacing it with the null character, so it never
        ' reaches the text.
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub dgvstock_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvstock.CellContentClick

    End Sub
End Class
