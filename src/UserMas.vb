''' <summary>
''' Maintains user accounts: a name is typed, looked up when its box is validated, and, if found,
''' the user's password, card details, flags and rights are loaded into the controls. Rights are
''' shown as eight checked lists. Each list is tied to a category string that is passed to
''' UserdataFn together with each item's trimmed text. Saving copies the controls into the shared
''' Userdata object through SetData, writes it, then deletes and reinserts every checked right for
''' the name. The Editing flag is set by name validation, which must therefore run before Save to
''' decide whether the save is an edit or a new user.
''' </summary>
Public Class UserMas
    Dim MainRs As SqlClient.SqlDataReader
    Dim Cmd As New SqlClient.SqlCommand
    Dim Pctrl As Control
    ''' <summary>
    ''' True only when GetUser found the typed name during validation; SetData and CmdSave_Click
    ''' read it to set Usreditdata and to decide whether an existing name blocks saving.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Userdata is one record shared by lookup, scatter, SetData and save, and GetUserRights writes
    ''' UsrRightsExists into it, so its contents reflect whichever call ran last.
    ''' </summary>
    Dim Userdata As New ClassUser, UserdataFn As New ClassUserFn
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub UserMas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub UserMas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' With validation disabled, closing does not run the Validating handlers, which could
        ' otherwise cancel on a blank name or password and keep focus from moving.
        Me.AutoValidate = AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub UserMas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape asks for confirmation before closing; every other key is ignored here.
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do you want exit  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Me.Close()
            Else

            End If
        Else

        End If


    End Sub



    Private Sub UserMas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens with every detail field and rights list blank.
        ClearAll()
    End Sub
    ''' <summary>
    ''' Fills the controls from Userdata after GetUser has loaded it, trimming each text value and
    ''' passing it through RnullS or rnull first.
    ''' </summary>
    Public Sub scatter()

        txtPswd.Text = CStr(Trim(RnullS(Userdata.UsrPwd)))
        txtRetypePswd.Text = CStr(Trim(RnullS(Userdata.UsrPwd)))
        txtBranch.Text = CStr(Trim(RnullS(Userdata.UsrBranch)))
        ' The stored type is used directly as a list index, so it must lie within CmbTyp's items;
        ' SetData stores SelectedIndex back, which keeps the round trip consistent.
        CmbTyp.SelectedIndex = CInt(rnull(Userdata.UsrTyp))
        TxtCardName.Text = CStr(Trim(RnullS(Userdata.Cardname)))
        TxtCardno.Text = CStr(Trim(RnullS(Userdata.Cardno)))
        TxtCardPassword.Text = CStr(Trim(RnullS(Userdata.CardPwd)))

        ' Any nonzero stored flag checks its box; SetData writes the flags back as "1" or "0".
        If rnull(Userdata.Usrcancelrights) = 0 Then
            chkBillCancel.Checked = False
        Else
            chkBillCancel.Checked = True
        End If

        If rnull(Userdata.UsrCopyrights) = 0 Then
            chkCopy.Checked = False
        Else
            chkCopy.Checked = True
        End If

        If rnull(Userdata.UsrEditrights) = 0 Then
            chkEdit.Checked = False
        Else
            chkEdit.Checked = True
        End If

        Dim i, Tc As Integer

        ' Each item costs one GetUserRights lookup keyed by the typed name, the category and the
        ' item's trimmed text, so a list of 10 items makes 10 calls; the text must match what
        ' CmdSave_Click inserted for the box to be checked.
        For i = 0 To lstRights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "File", Trim(lstRights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                lstRights.SetItemChecked(i, True)
            Else

                lstRights.SetItemChecked(i, False)
            End If
        Next

        For i = 0 To Trnrights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "Trn", Trim(Trnrights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                Trnrights.SetItemChecked(i, True)
            Else

                Trnrights.SetItemChecked(i, False)
            End If
        Next
        For i = 0 To SalReprights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "SalRpt", Trim(SalReprights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                SalReprights.SetItemChecked(i, True)
            Else

                SalReprights.SetItemChecked(i, False)
            End If
        Next

        For i = 0 To PurRepRights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "PurRpt", Trim(PurRepRights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                PurRepRights.SetItemChecked(i, True)
            Else

                PurRepRights.SetItemChecked(i, False)
            End If
        Next

        For i = 0 To ToolsRights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "Tools", Trim(ToolsRights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                ToolsRights.SetItemChecked(i, True)
            Else

                ToolsRights.SetItemChecked(i, False)
            End If
        Next

        For i = 0 To VehRptrights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "VehRpt", Trim(VehRptrights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                VehRptrights.SetItemChecked(i, True)
            Else

                VehRptrights.SetItemChecked(i, False)
            End If
        Next
        For i = 0 To Sprptrights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "SpRpt", Trim(Sprptrights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                Sprptrights.SetItemChecked(i, True)
            Else

                Sprptrights.SetItemChecked(i, False)
            End If
        Next

        For i = 0 To SerRptrights.Items.Count - 1
            UserdataFn.GetUserRights(Trim(txtName.Text), "SerRpt", Trim(SerRptrights.Items(i).ToString), Userdata)

            If Userdata.UsrRightsExists Then
                SerRptrights.SetItemChecked(i, True)
            Else

                SerRptrights.SetItemChecked(i, False)
            End If
        Next


    End Sub

    ''' <summary>
    ''' Blanks the detail fields, flags and all eight rights lists, but leaves txtName and CmbTyp as
    ''' they are; it runs on load, whenever the name box gets focus, and after save or delete.
    ''' </summary>
    Public Sub ClearAll()


        txtBranch.Text = ""
        lblBranch.Text = ""
        TxtCardName.Text = ""
        TxtCardno.Text = ""
        TxtCardPassword.Text = ""
        TxtLoc.Text = ""
        LblLoc.Text = ""
        txtPswd.Text = ""
        txtRetypePswd.Text = ""


        chkBillCancel.Checked = False
        chkCopy.Checked = False
        chkEdit.Checked = False

        For i = 0 To lstRights.Items.Count - 1
            lstRights.SetItemChecked(i, False)
        Next
        For i = 0 To Trnrights.Items.Count - 1
            Trnrights.SetItemChecked(i, False)
        Next
        For i = 0 To SalReprights.Items.Count - 1
            SalReprights.SetItemChecked(i, False)
        Next
        For i = 0 To PurRepRights.Items.Count - 1
            PurRepRights.SetItemChecked(i, False)
        Next
        For i = 0 To ToolsRights.Items.Count - 1
            ToolsRights.SetItemChecked(i, False)
        Next

        For i = 0 To VehRptrights.Items.Count - 1
            VehRptrights.SetItemChecked(i, False)
        Next
        For i = 0 To Sprptrights.Items.Count - 1
            Sprptrights.SetItemChecked(i, False)
        Next
        For i = 0 To SerRptrights.Items.Count - 1
            SerRptrights.SetItemChecked(i, False)
        Next

    End Sub

    ''' <summary>
    ''' Returns False on a password mismatch (with a message) or a blank name (silently), yet still
    ''' copies every control into Userdata, so Userdata always reflects the form afterwards.
    ''' </summary>
    Public Function SetData() As Boolean

        Dim urp As String
        urp = ""
        SetData = True

        If Trim(txtPswd.Text) <> Trim(txtRetypePswd.Text) Then
            SetData = False
            MessageBox.Show("Password Mismatch")
        End If

        If Trim(txtName.Text) = "" Then
            SetData = False

        End If

        If Editing Then
            Userdata.Usreditdata = 1
        Else
            Userdata.Usreditdata = 0
        End If

        Userdata.UsrName = Trim(txtName.Text)
        Userdata.UsrPwd = Trim(txtPswd.Text)
        ' The branch is always stored as "001", whatever txtBranch shows.
        Userdata.UsrBranch = "001"
        Userdata.Usrcancelrights = IIf(chkBillCancel.Checked = True, "1", "0")
        Userdata.UsrCopyrights = IIf(chkCopy.Checked = True, "1", "0")
        Userdata.UsrEditrights = IIf(chkEdit.Checked = True, "1", "0")
        Userdata.UsrTyp = CmbTyp.SelectedIndex
        Userdata.Cardno = Trim(TxtCardno.Text)
        Userdata.Cardname = Trim(TxtCardName.Text)
        Userdata.CardPwd = Trim(TxtCardPassword.Text)
        ' Builds one character per item from lstRights items 0 to 6 by fixed index, so the list
        ' must hold at least seven items; checking items 0 and 2 gives "1010000".
        If lstRights.GetItemChecked(0) = True Then
            urp = "1"
        Else
            urp = "0"
        End If
        If lstRights.GetItemChecked(1) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If

        If lstRights.GetItemChecked(2) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If

        If lstRights.GetItemChecked(3) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If

        If lstRights.GetItemChecked(4) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If

        If lstRights.GetItemChecked(5) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If
        If lstRights.GetItemChecked(6) = True Then
            urp = urp & "1"
        Else
            urp = urp & "0"
        End If

        ' Menu rights are stored as seven zeros whatever the list shows; the lstRights checks
        ' reach storage only as the rows inserted by CmdSave_Click.
        Userdata.UsrMenurights = "0000000"

    End Function

    Private Sub TxtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        ' Entering the name box discards anything shown, so a user's details stay on screen only
        ' until focus returns here.
        ClearAll()
    End Sub

    Private Sub TxtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown

        ' F3 opens the user search; other keys pass through.
        If e.KeyCode = Keys.F3 Then
            Srch()
        Else

        End If
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click


        Dim i, Tc As Integer

        ' Nothing is written when SetData fails.
        If SetData() Then
            If Editing Then
                Userdata.Usreditdata = 1
            Else
                Userdata.Usreditdata = 0
            End If


            ' Insertdata runs before the duplicate check; for a new user, UsrExists as left after
            ' this call decides whether the save stops with "Cannot add" before any rights are
            ' touched, leaving the form as it was.
            UserdataFn.Insertdata(Userdata)
            If Not Editing Then
                If Userdata.UsrExists Then
                    MsgBox("Cannot add")
                    Exit Sub
                End If
            End If

            ' Rights are replaced wholesale: every row for the name is deleted, then one row is
            ' inserted per checked item, so unchecking an item removes that right.
            UserdataFn.Deleterights(Trim(txtName.Text))

            For i = 0 To lstRights.Items.Count - 1
                If lstRights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "File", Trim(lstRights.Items(i).ToString))
                End If
            Next

            For i = 0 To Trnrights.Items.Count - 1
                If Trnrights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "Trn", Trim(Trnrights.Items(i).ToString))
                End If

            Next
            For i = 0 To SalReprights.Items.Count - 1
                If SalReprights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "SalRpt", Trim(SalReprights.Items(i).ToString))
                End If

            Next
            For i = 0 To PurRepRights.Items.Count - 1
                If PurRepRights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "PurRpt", Trim(PurRepRights.Items(i).ToString))
                End If

            Next
            For i = 0 To ToolsRights.Items.Count - 1
                If ToolsRights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "Tools", Trim(ToolsRights.Items(i).ToString))
                End If

            Next

            For i = 0 To VehRptrights.Items.Count - 1
                If VehRptrights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "VehRpt", Trim(VehRptrights.Items(i).ToString))
                End If

            Next
            For i = 0 To Sprptrights.Items.Count - 1
                If Sprptrights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "SpRpt", Trim(Sprptrights.Items(i).ToString))
                End If

            Next
            For i = 0 To SerRptrights.Items.Count - 1
                If SerRptrights.GetItemChecked(i) Then
                    UserdataFn.InsertUserrights(Trim(txtName.Text), "Serrpt", Trim(SerRptrights.Items(i).ToString))
                End If

            Next


        Else
            Exit Sub
        End If

        ' After a successful save the form is cleared and focus returns to the name box, ready for
        ' the next user.
        ClearAll()

        txtName.Focus()


    End Sub

    ''' <summary>
    ''' The form is cleared whether or not the deletion is confirmed.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Want to delete ?
        If MsgBox("User " & txtName.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            Userdata.UsrName = Trim(txtName.Text)

            ' A True result from DeleteData is what shows "Cannot Delete".
            If UserdataFn.DeleteData(Trim(txtName.Text)) Then

                MsgBox("Cannot Delete")
            End If

        End If
        ClearAll()
        txtName.Focus()

    End Sub

    ''' <summary>
    ''' Opens a modal search over user names and codes; RtnControl points the dialog at txtName,
    ''' which is where a chosen name is returned.
    ''' </summary>
    Private Sub Srch()
        Dim RsSearch As SqlClient.SqlDataReader
        Dim Ssql, SearchStr As String
        Dim RtnValue(2) As String
        ' The nolock hint lets the list read rows that other sessions have not yet committed.
        Ssql = "SELECT usr_sUsername as User_Name,usr_sCode as Code FROM tbluser with (nolock)  "
        SearchStr = "Name                                 |Code"
        RtnValue(0) = "usr_sUsername"
        RtnValue(1) = "usr_sCode"
        Dim Srchdialog As New Search_Frm
        Srchdialog.RtnControl = txtName
        Srchdialog.SearchData(Ssql, "usr_sUsername", "usr_sUsername", txtName.Text, 0, SearchStr, RtnValue, "D", "N", -1)
        Srchdialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' A blank name cancels validation, which keeps focus in the box while AutoValidate prevents
    ''' focus changes.
    ''' </summary>
    Private Sub txtName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtName.Validating
        If Len(Trim(txtName.Text)) = 0 Then
            e.Cancel = True
            Exit Sub

        End If

        ' if not exists then
        ' Editing=False

        UserdataFn.GetUser(Trim(txtName.Text), Userdata)
        ' A name that is not found leaves the cleared controls for a new user; a name that is
        ' found switches to editing and loads its details through scatter.
        If Not Userdata.UsrExists Then
            Editing = False
        Else

            Editing = True
            scatter()
        End If



    End Sub

    Private Sub txtBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then

        Else

        End If

    End Sub

    Private Sub txtBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranch.Validating
        If Len(Trim(txtBranch.Text)) = 0 Then

        Else


        End If


    End Sub

    Private Sub txtRetypePswd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetypePswd.TextChanged


    End Sub

    ''' <summary>
    ''' Blocks leaving the retype box until both passwords match; SetData repeats the check at save
    ''' time.
    ''' </summary>
    Private Sub txtRetypePswd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRetypePswd.Validating
        If Trim(txtPswd.Text) <> Trim(txtRetypePswd.Text) Then
            MessageBox.Show("Password Mismatch")
            e.Cancel = True
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Blocks leaving the password box while it is blank after trimming.
    ''' </summary>
    Private Sub txtPswd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPswd.Validating
        If Len(Trim(txtPswd.Text)) = 0 Then
            MessageBox.Show("Password cannot be blank")
            e.Cancel = True
            Exit Sub

        End If
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs alongside UserMas_Activated on the same event, and re-enables the focus-blocking
        ' validation that closing turns off.
        Me.AutoValidate = Windows.Forms.AutoValidate.EnablePreventFocusChange
    End Sub

    Private Sub Form_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub

    Private Sub TxtLoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLoc.KeyDown
        If e.KeyCode = Keys.F3 Then
        Else

        End If

    End Sub

    Private Sub TxtLoc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLoc.Validating
        Dim Lstr As String

        If Len(Trim(TxtLoc.Text)) = 0 Then
            Exit Sub
        End If

    End Sub
    Private Sub TxtCardName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCardName.TextChanged

    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub
End Class
