''' <summary>
''' Edits one company record at a time, keyed by the code in txtcode. Leaving the code box runs its
''' Validating handler, which loads the record through comdatafn into comdata. A found record is
''' shown with Scatter and sets Editing; an unknown code blanks the fields and clears it. Saving
''' copies the boxes into comdata with SetData, sends it to Insertdata with Editing passed as
''' CCM_EDIT, then fetches a fresh code and clears the form.
''' </summary>
Public Class CompanyMaster
    ''' <summary>
    ''' True once the typed code matches an existing record; SetData sends it as CCM_EDIT 1,
    ''' otherwise 0.
    ''' </summary>
    Dim Editing As Boolean
    Dim comdata As New ClassCompany
    Dim comdatafn As New ClassCompanyFn

    Private Sub CompanyMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtcode.Text = comdatafn.GETNEWCODE
        Call ClearAll()
    End Sub
    Private Sub CompanyMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default answer, so a stray Enter after Escape keeps the
            ' form open.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons are left alone so Enter still presses them instead of moving focus.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub CompanyMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the key character with Chr(0) discards a typed semicolon.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub CompanyMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning validation off stops txtcode_Validating, which cancels on an empty code, from
        ' blocking the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Every return to the code box wipes the other fields, so unsaved edits there are lost.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtshort.Text = ""
        txtrack.Text = ""
        txtloc.Text = ""
    End Sub
    Function SetData() As Boolean
        SetData = True
        ' Whitespace counts as blank: a name of three spaces trims to length 0. The fields below
        ' are still copied when this check fails, and Btnsave_Click then stops before Insertdata.
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If
        comdata.CCM_EDIT = IIf(Editing, 1, 0)
        comdata.CCM_COD = Trim(txtcode.Text)
        comdata.CCM_NM = Trim(txtname.Text)
        comdata.CCM_SF = Trim(txtshort.Text)
        comdata.CCM_RCK = Trim(txtrack.Text)
        comdata.CCM_LOC = Trim(txtloc.Text)
    End Function
    Sub Scatter()
        txtname.Text = RnullS(comdata.CCM_NM)
        txtshort.Text = RnullS(comdata.CCM_SF)
        txtrack.Text = RnullS(comdata.CCM_RCK)
        txtloc.Text = RnullS(comdata.CCM_LOC)
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' Cancelling keeps focus in the code box until a code is entered.
            e.Cancel = True
            Exit Sub
        End If
        comdatafn.GetComMas(Trim(txtcode.Text), comdata)
        If comdata.CCM_EXIST Then
            Call Scatter()
            Editing = True
        Else
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchComMas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchComMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Not SetData() Then Exit Sub
        comdatafn.Insertdata(comdata)
        txtcode.Text = comdatafn.GETNEWCODE
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If MsgBox("Code " & txtcode.Text & " Company Name " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' True means the company is still in use and was not deleted.
            If comdatafn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                txtcode.Text = ""
                Call ClearAll()
            End If
        End If
        txtcode.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
