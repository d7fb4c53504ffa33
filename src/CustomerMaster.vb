''' <summary>
''' Maintains customer records keyed by the code in txtcode, following the same load, show, save and
''' delete cycle as the company form. The code box's Validating handler asks CusdataFn to fill
''' Cusdata; a found record is shown with Scatter and sets Editing, while an unknown code starts a
''' blank record with Editing cleared. Saving goes through SetData, which copies the text boxes, the
''' numeric limit and both combo positions into Cusdata before Insertdata runs and a new code is
''' fetched.
''' </summary>
Public Class CustomerMaster
    ''' <summary>
    ''' Decides CuEDIT in SetData: 1 after a code was found, 0 for a new one.
    ''' </summary>
    Dim Editing As Boolean
    Dim Cusdata As New ClassCustomer
    Dim CusdataFn As New ClassCustomerFn

    Private Sub CustomerMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtcode.Text = CusdataFn.GETNEWCODE
        Call ClearAll()
    End Sub
    Private Sub CustomerMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Then Exit Sub
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub CustomerMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub CustomerMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub txtcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Because this runs on every focus, moving back to the code box discards anything typed in
        ' the fields below it.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""
        txtad1.Text = ""
        txtad2.Text = ""
        txtad3.Text = ""
        txtphone.Text = ""
        txtmobile.Text = ""
        txtemail.Text = ""
        txtfax.Text = ""
        txttin.Text = ""
        txtidno.Text = ""
        txtlimit.Text = ""
        ' Setting index 0 needs each combo to hold at least one item; with an empty list this
        ' assignment throws.
        CmbRtyp.SelectedIndex = 0
        Cmbftyp.SelectedIndex = 0
        LblPoint.Text = ""
    End Sub
    Function SetData() As Boolean
        SetData = True
        ' SetData returns False here but keeps filling Cusdata, and the save button then stops
        ' before Insertdata.
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If
        Cusdata.CuEDIT = IIf(Editing, 1, 0)
        Cusdata.Cucode = Trim(txtcode.Text)
        Cusdata.CuNM = Trim(txtname.Text)
        Cusdata.CuAd1 = Trim(txtad1.Text)
        Cusdata.Cuad2 = Trim(txtad2.Text)
        Cusdata.CuAD3 = Trim(txtad3.Text)
        Cusdata.CuPHONE = Trim(txtphone.Text)
        Cusdata.CuMob = Trim(txtmobile.Text)
        Cusdata.CuEMAIL = Trim(txtemail.Text)
        Cusdata.CuFax = Trim(txtfax.Text)
        Cusdata.CuTin = Trim(txttin.Text)
        Cusdata.CuIdno = Trim(txtidno.Text)
        ' Val reads leading digits and ignores the rest: "2500abc" gives 2500, while an empty or
        ' non-numeric box gives 0.
        Cusdata.CuInvLimit = Val(txtlimit.Text)
        ' Stored as list positions: Retail 0, Wholesale 1, Contract 2; Inter State No 0, Yes 1.
        Cusdata.CuType = CmbRtyp.SelectedIndex
        Cusdata.Ftyp = Cmbftyp.SelectedIndex
    End Function
    Sub Scatter()
        txtname.Text = RnullS(Cusdata.CuNM)
        txtad1.Text = RnullS(Cusdata.CuAd1)
        txtad2.Text = RnullS(Cusdata.Cuad2)
        txtad3.Text = RnullS(Cusdata.CuAD3)
        txtphone.Text = RnullS(Cusdata.CuPHONE)
        txtmobile.Text = RnullS(Cusdata.CuMob)
        txtemail.Text = RnullS(Cusdata.CuEMAIL)
        txtfax.Text = RnullS(Cusdata.CuFax)
        txttin.Text = RnullS(Cusdata.CuTin)
        txtidno.Text = RnullS(Cusdata.CuIdno)
        txtlimit.Text = TransformN(Cusdata.CuInvLimit, 12, m_IDecpos, False, "")
        ' A stored position outside the list, such as 3 with the three retail types, would make
        ' SelectedIndex throw, so it is skipped and the combo keeps its current choice.
        If Cusdata.CuType >= 0 And Cusdata.CuType < CmbRtyp.Items.Count Then CmbRtyp.SelectedIndex = Cusdata.CuType
        If Cusdata.Ftyp >= 0 And Cusdata.Ftyp < Cmbftyp.Items.Count Then Cmbftyp.SelectedIndex = Cusdata.Ftyp
        ' Points are shown in a label with 2 decimals; SetData never reads LblPoint, so they
        ' cannot be edited here.
        LblPoint.Text = TransformN(Cusdata.CuPoint, 12, 2, False, "")
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' With a blank code, focus stays in the box until something is entered.
            e.Cancel = True
            Exit Sub
        End If
        CusdataFn.GetCusmas(Trim(txtcode.Text), Cusdata)
        If Cusdata.Cuexists Then
            Call Scatter()
            Editing = True
        Else
            ' A new code starts from an empty record, so points of the last customer shown do not carry over.
            Cusdata = New ClassCustomer
            Call ClearAll()
            Editing = False
        End If
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then m_CusSrch(txtcode)
    End Sub
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_CusSrch(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If Not SetData() Then Exit Sub
        CusdataFn.Insertdata(Cusdata)
        ' The next code is fetched only after Insertdata, and ClearAll leaves txtcode alone, so
        ' the new code stays visible.
        txtcode.Text = CusdataFn.GETNEWCODE
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If MsgBox("Code " & txtcode.Text & " Customer Name " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' True means the customer is still in use and was not deleted.
            If CusdataFn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                ' Clearing the code leaves an empty box, and the Validating handler then keeps
                ' focus there until a new code is typed.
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
