''' <summary>
''' Maintains salesman records: a code typed in txtcode is looked up in Validating, the shared
''' repdata record fills the name fields, and Editing records whether the code already existed. Save
''' copies the fields back into repdata through SetData before Insertdata, and delete works on the
''' code in the box; both end by clearing and refocusing the code box.
''' </summary>
Public Class SalesManMaster
    ''' <summary>
    ''' Set only by txtcode_Validating; SetData sends it as CEDIT, 1 for an existing code and 0 for
    ''' a new one.
    ''' </summary>
    Dim Editing As Boolean
    Dim repdata As New ClassSalesMan
    Dim repdatafn As New ClassSalesManFn

    Private Sub SalesManMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ClearAll()
    End Sub
    Private Sub SalesManMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons keep Enter so it still clicks them; elsewhere Enter moves on like Tab.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub SalesManMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A typed semicolon is replaced by a null character, so it never reaches the text boxes.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub SalesManMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning validation off stops txtcode_Validating, which cancels on an empty code, from
        ' blocking the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Clears the name fields on each entry to the code box, so details of the last salesman
        ' never stay beside a new code.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtshort.Text = ""
    End Sub
    Function SetData() As Boolean
        ' A blank name returns False and shows a message, but repdata is still filled;
        ' Btnsave_Click stops on False.
        SetData = True
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If
        repdata.CEDIT = IIf(Editing, 1, 0)
        repdata.CRM_COD = Trim(txtcode.Text)
        repdata.CRM_NM = Trim(txtname.Text)
        repdata.CRM_SF = Trim(txtshort.Text)
    End Function
    Sub Scatter()
        txtname.Text = RnullS(repdata.CRM_NM)
        txtshort.Text = RnullS(repdata.CRM_SF)
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        ' An empty code cancels validation, so focus stays in the code box.
        If Len(Trim(txtcode.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        repdatafn.GetRepMas(Trim(txtcode.Text), repdata)
        If repdata.CRM_EXIST Then
            Call Scatter()
            Editing = True
        Else
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchRepMas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchRepMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' The Validating lookup has already set Editing, so SetData marks this save as an edit or
        ' a new record.
        If Not SetData() Then Exit Sub
        repdatafn.Insertdata(repdata)
        txtcode.Text = ""
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If MsgBox("Code " & txtcode.Text & " Sales Man " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' True means the sales man is still in use and was not deleted.
            If repdatafn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                ' Clearing the code first leaves the box empty when the focus below reaches it.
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
