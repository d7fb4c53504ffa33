''' <summary>
''' Maintains scrap records keyed by the code in txtcode. When focus leaves the code box, the record
''' is looked up into scrdata: an existing one fills name, description and rate and sets Editing,
''' otherwise those boxes are blanked. Save copies the boxes into scrdata through SetData and hands
''' it to Insertdata, then clears the form for the next code. F3 or the search button fill txtcode
''' from the shared search.
''' </summary>
Public Class ScrapMaster
    Dim Editing As Boolean
    Dim scrdata As New ClassScrap
    Dim scrdatafn As New ClassScrapFn

    Private Sub ScrapMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ClearAll()
    End Sub
    Private Sub ScrapMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' DefaultButton2 makes No the default answer, so a stray Enter does not close the
            ' form.
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is left to buttons so it clicks them instead of tabbing past.
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub ScrapMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub ScrapMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off validation first means txtcode_Validating cannot cancel the close when the
        ' code box is empty.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtdes.Text = ""
        txtrate.Text = ""
    End Sub
    ''' <summary>
    ''' A blank name returns False, but scrdata is still filled; Btnsave stops before saving.
    ''' </summary>
    Function SetData() As Boolean
        SetData = True
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If
        ' CEDIT comes from the last code lookup: 1 for an existing record, 0 for a new one.
        scrdata.CEDIT = IIf(Editing, 1, 0)
        scrdata.ScCOD = Trim(txtcode.Text)
        scrdata.ScNM = Trim(txtname.Text)
        scrdata.ScDes = Trim(txtdes.Text)
        ' Val reads the leading number: "12.5kg" gives 12.5, and "" or "abc" gives 0.
        scrdata.ScRate = Val(txtrate.Text)
    End Function
    Sub Scatter()
        txtname.Text = RnullS(scrdata.ScNM)
        txtdes.Text = RnullS(scrdata.ScDes)
        txtrate.Text = TransformN(scrdata.ScRate, 12, m_IDecpos, False, "")
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' Cancelling keeps focus in the code box until a code is entered.
            e.Cancel = True
            Exit Sub
        End If
        scrdatafn.GetSCRAPMas(Trim(txtcode.Text), scrdata)
        If scrdata.ScEXIST Then
            Call Scatter()
            Editing = True
        Else
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_srchScrapMas(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchScrapMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Not SetData() Then Exit Sub
        scrdatafn.Insertdata(scrdata)
        ' The code is emptied so the next lookup starts fresh; focusing txtcode clears the other
        ' boxes again.
        txtcode.Text = ""
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
End Class
