''' <summary>
''' Store price updation: lists the products of a company, group or sub group (as RateUpd does),
''' and writes the edited selling rates and M.R.P. to the stock through UpdateStoRate.
''' </summary>
Public Class VegPrice
    Dim Updata As New ClassRateUpdate
    Dim ProData As New ClassProduct
    Dim ProDataFn As New ClassProductFn
    Dim OrdDt As New DataTable

    Private Sub VegPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchComMas(txtcompany)
    End Sub
    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchgenmas(txtgeneric)
    End Sub
    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchprocat(txtcategory)
    End Sub
    Private Sub CmdGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGet.Click
        ' Any of the three filters may be blank, but not all of them. They are passed trimmed to
        ' GetProducts.
        If Len(Trim(txtcategory.Text)) = 0 And Len(Trim(txtcompany.Text)) = 0 And Len(Trim(txtgeneric.Text)) = 0 Then
            MsgBox("Any one of the above should select")
            txtcompany.Focus()
            Exit Sub
        End If
        ' A new table on each load drops edits that were not yet written.
        OrdDt = New DataTable
        Updata.GetProducts(Trim(txtcompany.Text), Trim(txtgeneric.Text), Trim(txtcategory.Text), OrdDt)
        ' Changes are tracked from here, so Update writes only the rows edited after loading.
        OrdDt.AcceptChanges()
        DgOrd.DataSource = OrdDt
        DgOrd.EnableHeadersVisualStyles = False
        DgOrd.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgOrd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' The column setup runs only when the result holds the rate columns; otherwise the grid
        ' shows the columns as returned.
        If Not OrdDt.Columns.Contains("pm_srt") Then Exit Sub
        With DgOrd.Columns
            .Item("pm_cod").HeaderText = "Code" : .Item("pm_cod").ReadOnly = True
            .Item("pm_nm").HeaderText = "Product" : .Item("pm_nm").Width = 250 : .Item("pm_nm").ReadOnly = True
            .Item("pm_srt").HeaderText = "Se.Rate"
            .Item("pm_mrp").HeaderText = "M.R.P"
        End With
    End Sub
    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Dim j As Integer = 0
        ' EndEdit commits the cell in progress so its row counts as Modified.
        DgOrd.EndEdit()
        ' Disabling the button stops a second pass from starting while rates are being written.
        CmdAdd.Enabled = False
        For Each Rw As DataRow In OrdDt.Rows
            ' Only rows edited since the load or the last update are sent.
            If Rw.RowState <> DataRowState.Modified Then Continue For
            ' The contract and wholesale rates are sent back as the product master holds them.
            ProDataFn.GetProMas(RnullS(Rw("pm_cod")), ProData)
            ' j counts only the calls that return True. Failed rows are still marked unchanged by
            ' AcceptChanges below, so a later press does not resend them.
            If ProDataFn.UpdateStoRate(RnullS(Rw("pm_cod")), rnull(Rw("pm_srt")), rnull(Rw("pm_mrp")), ProData.Cpm_Crt, ProData.Cpm_Wrt) Then j = j + 1
            LblError.Text = "Updating Rate " & j
            ' Refresh repaints the label inside the loop, where the form would not otherwise
            ' redraw.
            LblError.Refresh()
        Next
        OrdDt.AcceptChanges()
        LblError.Text = j & " Rates Updated"
        CmdAdd.Enabled = True
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
