''' <summary>
''' Lets a user pick products by company, generic and/or category code, tick them in a grid, and
''' send one rate update per ticked product using the value typed in TxtMrpper. CmdGet requires at
''' least one filter, then DisplayProducts fills the shared OrdDt through Updata.GetProducts, adds a
''' Boolean "Select" column and binds the table to DgOrd. Ticks come from the grid checkbox, a click
''' elsewhere on a row, or ChkSel for all rows. CmdAdd then walks the grid, calls
''' Ratedata.fbUpdaterate for each ticked row and clears OrdDt. Each filter box checks its code
''' against a master lookup on Validating and shows the matching name in a label.
''' </summary>
Public Class RateUpd
    ''' <summary>
    ''' Updata and Ratedata are separate instances of the same class; here the first only loads
    ''' products and the second only sends updates.
    ''' </summary>
    Dim Updata As New ClassRateUpdate
    Dim M_SpRDt As New DataTable
    Dim SpDt As New DataTable
    ''' <summary>
    ''' Shared product table: filled by DisplayProducts, bound to DgOrd, read back through the grid
    ''' by CmdAdd, and emptied after updating and on load.
    ''' </summary>
    Dim OrdDt As New DataTable
    Dim Comdata As New ClassCompany
    Dim ComdataFn As New ClassCompanyFn
    Dim GrData As New ClassGeneric
    Dim GrDataFn As New ClassGenericFn
    Dim Sgrdata As New ClassProcat
    Dim SgrdataFn As New ClassProcatFn
    Dim Ratedata As New ClassRateUpdate

    Private Sub DisplayProducts()
        ' Only the company code is trimmed here; generic and category text reach GetProducts
        ' exactly as typed, although their Validating handlers trim before the lookup.
        Call Updata.GetProducts(Trim(txtcompany.Text), txtgeneric.Text, txtcategory.Text, OrdDt)
        DgOrd.Refresh()
        DgOrd.EnableHeadersVisualStyles = False
        DgOrd.ColumnHeadersDefaultCellStyle.BackColor = Color.DodgerBlue
        DgOrd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Added after GetProducts fills OrdDt, so it follows the product columns; CmdAdd,
        ' DgOrd_MouseClick and ChkSel_CheckedChanged all find it by this name.
        Dim CheckOrd As DataColumn = New DataColumn("Select")
        CheckOrd.DataType = System.Type.GetType("System.Boolean")
        CheckOrd.DefaultValue = False
        ' DefaultValue fills "Select" with False for rows already loaded. The table is bound once it
        ' has the column, so every grid (Mono's too) shows it as a checkbox column.
        OrdDt.Columns.Add(CheckOrd)
        DgOrd.DataSource = OrdDt
        ' Columns are set by name, so the table must contain pm_cod, pm_nm, pm_srt and pm_mrp;
        ' only these four get a header and position and are made read-only, which leaves "Select"
        ' as the one editable column.
        With DgOrd.Columns
            .Item("pm_cod").Width = 50
            .Item("pm_cod").HeaderText = "No."
            .Item("pm_cod").DisplayIndex = 0
            .Item("pm_cod").ReadOnly = True
            .Item("pm_nm").Width = 200
            .Item("pm_nm").HeaderText = "Product"
            .Item("pm_nm").DisplayIndex = 1
            .Item("pm_nm").ReadOnly = True
            .Item("pm_srt").Width = 100
            .Item("pm_srt").HeaderText = "Se.Rate"
            .Item("pm_srt").DisplayIndex = 2
            .Item("pm_srt").ReadOnly = True
            .Item("pm_mrp").Width = 100
            .Item("pm_mrp").HeaderText = "M.R.P"
            .Item("pm_mrp").DisplayIndex = 3
            .Item("pm_mrp").ReadOnly = True
        End With
    End Sub

    Private Sub SpRct_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validation is switched off as the form closes, so the filter boxes' Validating handlers
        ' no longer run during disposal.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape asks before closing; Enter acts as Tab to move to the next control, except on a
        ' button or the grid, where Enter keeps its own behaviour.
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do you want exit  ", vbQuestion + vbYesNo) = vbYes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced by Chr(0), so the character never reaches the focused
        ' control.
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FraCus.Visible = True
        ' Starts the grid with no rows; columns already in OrdDt are kept.
        OrdDt.Clear()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub FraCus_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraCus.Enter

    End Sub
    Private Sub DgOrd_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgOrd.CellContentClick

    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Try
            ' The button is disabled and repainted at once so it cannot be pressed again mid-run;
            ' the label refreshes and DoEvents let the progress text show between update calls.
            CmdAdd.Enabled = False
            CmdAdd.Refresh()
            Dim i As Integer
            Dim j As Integer = 0
            For i = 0 To DgOrd.Rows.Count - 1
                ' Rows whose column 0 cell trims to empty are skipped before their tick is read.
                ' Example: three filled rows with the first and third ticked give j = 1 then 2,
                ' the label shows "Updating Rate 1" then "Updating Rate 2", and fbUpdaterate runs
                ' twice.
                If Len(Trim(RnullS(DgOrd.Item(0, i).Value))) <> 0 Then
                    If DgOrd.Rows(i).Cells("Select").Value = True Then
                        j = j + 1
                        LblError.Text = "Updating Rate " & j
                        LblError.Show()
                        LblError.Refresh()
                        Application.DoEvents()
                        ' Val gives 0 for empty or non-numeric text, e.g. "12.5" gives 12.5 and
                        ' "abc" gives 0; the same value is sent for every ticked product.
                        Call Ratedata.fbUpdaterate(RnullS(DgOrd.Rows(i).Cells("pm_cod").Value), Val(TxtMrpper.Text))
                    End If
                End If
            Next i
            LblError.Text = ""
            LblError.Refresh()
            CmdAdd.Enabled = True
            CmdAdd.Refresh()
            ' Emptying OrdDt clears the grid, so Get must be pressed again to see products.
            OrdDt.Clear()
        Catch ex As Exception
            ' Any error shows its message and closes the form; the button is not re-enabled, and
            ' nothing here undoes update calls already made.
            MsgBox(Err.Description)
            Me.Close()
        End Try


    End Sub

    Private Sub DgOrd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgOrd.MouseClick
        ' Only a click on a data cell counts; clicks on headers or empty grid area leave the ticks
        ' unchanged.
        If DgOrd.CurrentRow Is Nothing Then Exit Sub
        Dim hit As DataGridView.HitTestInfo = DgOrd.HitTest(e.X, e.Y)
        If hit.Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If DgOrd.Columns(hit.ColumnIndex).Name = "Select" Then Exit Sub
        ' A click on any other cell of a row flips the tick of the current row; the checkbox
        ' cell toggles itself.
        If DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Select").Value = True Then
            DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Select").Value = False
        Else
            DgOrd.Rows(DgOrd.CurrentRow.Index).Cells("Select").Value = True
        End If
    End Sub

    Private Sub LblError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ChkSel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        ' Every row's tick is set to match ChkSel, overwriting ticks set one by one.
        For Each r As DataGridViewRow In DgOrd.Rows
            If ChkSel.Checked = True Then
                r.Cells("Select").Value = True
            Else
                r.Cells("Select").Value = False
            End If
        Next
    End Sub

    Public Sub InsertOrder(ByRef SpRctObj As ClassRateUpdate, ByVal Rflg As Integer)
    End Sub

    Private Sub BtnComSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnComSearch.Click
        ' Focus goes back to the box afterwards, so its Validating handler checks the code when
        ' the user leaves it.
        Call m_srchComMas(txtcompany)
        txtcompany.Focus()
    End Sub


    Private Sub txtcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcompany.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call m_srchComMas(txtcompany)
        End If
    End Sub

    Private Sub txtcompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcompany.Validating
        ' An empty box passes, which keeps the filter optional; a non-empty code the company
        ' master does not know cancels validation and holds focus in the box; a known code shows
        ' its name in lblcompany.
        If Len(Trim(txtcompany.Text)) = 0 Then
        Else
            ComdataFn.GetComMas(Trim(txtcompany.Text), Comdata)
            If Comdata.CCM_EXIST = False Then
                e.Cancel = True
            Else
                lblcompany.Text = Comdata.CCM_NM
            End If
        End If
    End Sub

    Private Sub txtgeneric_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgeneric.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call m_srchgenmas(txtgeneric)
        End If
    End Sub

    Private Sub txtgeneric_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgeneric.Validating
        ' Same rule as the company box, checked against the generic master, with the name shown in
        ' lblgeneric.
        If Len(Trim(txtgeneric.Text)) = 0 Then
        Else
            GrDataFn.GetGenMas(Trim(txtgeneric.Text), GrData)
            If GrData.cge_exist = False Then
                e.Cancel = True
            Else
                lblgeneric.Text = GrData.cge_nm
            End If
        End If
    End Sub

    Private Sub txtcategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcategory.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call m_srchprocat(txtcategory)
        End If
    End Sub

    Private Sub txtcategory_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcategory.Validating
        ' Same rule as the company box, checked against the category master, with the name shown
        ' in lblcategory.
        If Len(Trim(txtcategory.Text)) = 0 Then
        Else
            SgrdataFn.GetProCatMas(Trim(txtcategory.Text), Sgrdata)
            If Sgrdata.cCAT_exist = False Then
                e.Cancel = True
            Else
                lblcategory.Text = Sgrdata.cCAT_nm
            End If
        End If
    End Sub

    Private Sub Btngensrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btngensrch.Click
        Call m_srchgenmas(txtgeneric)
        txtgeneric.Focus()
    End Sub

    Private Sub BtnCatSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCatSearch.Click
        Call m_srchprocat(txtcategory)
        txtcategory.Focus()
    End Sub

    Private Sub CmdGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdGet.Click
        ' Products load once any one of the three boxes is non-blank; for example, a category code
        ' alone passes, while all three blank shows the message and returns focus to the company
        ' box.
        If Len(Trim(txtcategory.Text)) = 0 And Len(Trim(txtcompany.Text)) = 0 And Len(Trim(txtgeneric.Text)) = 0 Then
            MsgBox("Any one of the above should select")
            txtcompany.Focus()
        Else
            DisplayProducts()
        End If
    End Sub

    Private Sub txtgeneric_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgeneric.TextChanged

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    Private Sub txtcategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcategory.TextChanged

    End Sub
End Class
