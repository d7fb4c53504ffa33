''' <summary>
''' Account master entry form that looks up an account by code, loads an existing record into the
''' fields, and writes the fields back as one account record. The single Acdata buffer is shared by
''' the code lookup, scatter, the VAT-code lookup and the save, so the order of those calls decides
''' what it holds. When the code box is validated, the account is fetched and either marks a new
''' entry or fills the controls through scatter. Save copies the controls into Acdata, classifies
''' the account by which settings group its group falls under, writes it, and clears the fields for
''' the next code. The group settings used for that classification are read once when the form
''' loads.
''' </summary>
Public Class AccountMaster

    ''' <summary>
    ''' Set during code validation: False when the typed code has no record and True when an
    ''' existing record was loaded.
    ''' </summary>
    Private Editing As Boolean
    ''' <summary>
    ''' Shared record buffer: filled by each GetAcmas lookup and by Save, so a later lookup replaces
    ''' whatever an earlier one left here.
    ''' </summary>
    Private Acdata As New ClassAcmas
    Private Groupdata As New ClassGrmas
    Private GroupdataFn As New ClassGrmasFn
    Private AcdataFn As New ClassAcmasFn
    ''' <summary>
    ''' Holds the bank, cash, purchase, sales and sundry group codes read in Load, which Save
    ''' compares the account's group against.
    ''' </summary>
    Private m_Sysc As New Classsetmas
    Private m_SyscFn As New ClasssetmasFn

    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_ACSrch(txtcode, "")
        End If
    End Sub

    Private Sub AccountMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Turning off auto-validation while closing keeps the Validating handlers, which cancel on
        ' blank or unknown input, from holding focus and blocking the close.
        AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub AccountMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want To Exit", MsgBoxStyle.Question + vbYesNo) = vbYes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control like Tab, except on buttons and grids, where Enter
            ' keeps its normal action.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        End If

    End Sub

    Private Sub AccountMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Semicolons typed anywhere on the form are replaced so they never reach a field.
        If e.KeyChar = ";" Then
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' The VAT label, VAT code box, the chkpri checkbox and the second label appear only while
    ''' chkvat is ticked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkvat.CheckedChanged
        If chkvat.Checked = True Then
            lblvatcode.Visible = True
        Else : lblvatcode.Visible = False
        End If
        If chkvat.Checked = True Then
            txtvatcode.Visible = True
        Else : txtvatcode.Visible = False
        End If
        If chkvat.Checked = True Then
            chkpri.Visible = True
        Else : chkpri.Visible = False
        End If
        If chkvat.Checked = True Then
            lblvatcode1.Visible = True
        Else : lblvatcode1.Visible = False
        End If
    End Sub

    Private Sub txtcode_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        ' Lets the user reach the Exit button without first entering a code.
        If Me.ActiveControl.Name = "cmdExit" Then Exit Sub
        ' A blank code cancels the focus change, so the user cannot leave the box empty.
        If Len(Trim(txtcode.Text)) = 0 Then
            e.Cancel = True

        Else : AcdataFn.GetAcmas(Trim(txtcode.Text), Acdata)
            ' An unknown code starts a new entry (Aceditdata 0); a known code marks an edit
            ' (Aceditdata 1) and fills the form from the loaded record.
            If Acdata.Acexists = False Then
                Editing = False
                Acdata.Aceditdata = 0
            Else
                Editing = True
                Acdata.Aceditdata = 1
                scatter()

            End If

        End If

    End Sub

    Private Sub txtgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtgroup.KeyDown
        If e.KeyCode = Keys.F3 Then
            M_SrchGroup(txtgroup)
        End If
    End Sub

    Private Sub txtgroup_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtgroup.Validating
        ' Focus stays in the group box until a code is entered that GetGrmas reports as existing;
        ' then its name is shown in the label.
        If Len(Trim(txtgroup.Text)) = 0 Then
            e.Cancel = True
        Else
            GroupdataFn.GetGrmas(Trim(txtgroup.Text), Groupdata)
            If Groupdata.GrExists = False Then
                e.Cancel = True
            Else
                lblgroup.Text = Groupdata.Grnm
            End If
        End If

    End Sub

    Private Sub txtvatcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvatcode.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_ACSrch(txtvatcode, "")
        End If
    End Sub

    ''' <summary>
    ''' Ed saves the current account's existence flag, because the lookup below reuses Acdata and
    ''' would otherwise replace it.
    ''' </summary>
    Private Sub txtvatcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtvatcode.Validating
        Dim Ed As Boolean
        If Len(Trim(txtvatcode.Text)) = 0 Then
            e.Cancel = True
        Else : If txtvatcode.Text = txtcode.Text Then
                lblvatcode.Text = txtname.Text
            Else
                Ed = Acdata.Acexists
                AcdataFn.GetAcmas(Trim(txtvatcode.Text), Acdata)
                If Acdata.Acexists = False Then
                    ' The saved flag is put back on both outcomes; on a miss, focus is also kept
                    ' in the VAT box.
                    Acdata.Acexists = Ed
                    e.Cancel = True

                Else : lblvatcode.Text = Acdata.Acnm
                    Acdata.Acexists = Ed
                End If
            End If

        End If
    End Sub

    Private Sub CmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Dim Found As Boolean
        If Len(Trim(txtcode.Text)) = 0 Then
            MessageBox.Show("Accode code cannot be blank")
        ElseIf Len(Trim(txtname.Text)) = 0 Then
            MessageBox.Show("Name cannot be blank")
        ElseIf Len(Trim(txtgroup.Text)) = 0 Then
            MessageBox.Show("Group Cannot be blank")
        Else : Acdata.Accod = Trim(txtcode.Text)
            Acdata.Acnm = Trim(txtname.Text)
            Acdata.Acpl = Trim(txtplace.Text)
            ' The combo index is stored one higher: index 0 saves type 1, and scatter subtracts 1
            ' when loading.
            Acdata.Actyp = cmbtype.SelectedIndex + 1
            Acdata.AcGc = Trim(txtgroup.Text)
            ' Val reads the leading number, so "12abc" saves 12 and non-numeric text saves 0.
            Acdata.Acseq = Val(txtseqno.Text)
            Acdata.Acvatcod = Trim(txtvatcode.Text)
            ' CShort turns True into -1 and False into 0; scatter treats any nonzero value as
            ' checked.
            Acdata.AcVat = CShort(chkvat.Checked)
            Acdata.Acvatpri = CShort(chkpri.Checked)
            Acdata.Adad1 = Trim(txtaddress1.Text)
            Acdata.Adad2 = Trim(txtaddress2.Text)
            Acdata.Adad3 = Trim(txtaddress3.Text)
            Acdata.AdBank = Trim(txtbank.Text)
            Acdata.AdBranch = Trim(txtbranch.Text)
            Acdata.Adstno = Trim(txtstno.Text)
            Acdata.Adcstno = Trim(txtcstno.Text)
            Acdata.Adrc = Trim(txtrc.Text)

            Acdata.Adcrllimit = Val(txtcrlimit.Text)
            Acdata.Adcrp = Val(txtcrperiod.Text)
            Acdata.AdPhone = Trim(txtphone.Text)

            ' Tests run in a fixed order (bank, cash, purchase, sales, sundry debtors, sundry
            ' creditors), and the first group for which Isparent is true sets the type. If none
            ' match, the type stays empty.
            Acdata.Acuntyp = ""
            Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.BankGroup)
            If Found Then
                Acdata.Acuntyp = "BA"
            Else
                Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.CashGroup)
                If Found Then
                    Acdata.Acuntyp = "CA"
                Else
                    Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.PurchaseGroup)
                    If Found Then
                        Acdata.Acuntyp = "PU"
                    Else
                        Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.SalesGroup)
                        If Found Then
                            Acdata.Acuntyp = "SA"
                        Else
                            Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.SundryDebtorsGroup)
                            If Found Then
                                Acdata.Acuntyp = "SD"
                            Else
                                Found = AcdataFn.Isparent(Acdata.AcGc, m_Sysc.SundryCreditorsGroup)
                                If Found Then
                                    Acdata.Acuntyp = "SC"
                                End If
                            End If

                        End If

                    End If

                End If
            End If

            ' The same call handles both new and edited accounts; the Aceditdata value set during
            ' code validation is carried in Acdata.
            AcdataFn.AddAcmas(Acdata)
            ' ClearAll leaves the code box as it is; focus returns there for the next code.
            ClearAll()


            txtcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the loaded record into the controls, then looks up the group and VAT account names
    ''' for their labels.
    ''' </summary>
    Sub scatter()


        txtname.Text = Trim(RnullS(Acdata.Acnm))
        txtplace.Text = Trim(RnullS(Acdata.Acpl))
        txtgroup.Text = Trim(RnullS(Acdata.AcGc))
        txtseqno.Text = Val(rnull(Acdata.Acseq))

        txtvatcode.Text = Trim(RnullS(Acdata.Acvatcod))

        chkvat.Checked = IIf(Val(rnull(Acdata.AcVat)) = 0, False, True)
        chkpri.Checked = IIf(Val(rnull(Acdata.Acvatpri)) = 0, False, True)
        txtaddress1.Text = Trim(RnullS(Acdata.Adad1))
        txtaddress2.Text = Trim(RnullS(Acdata.Adad2))
        txtaddress3.Text = Trim(RnullS(Acdata.Adad3))
        txtbank.Text = Trim(RnullS(Acdata.AdBank))
        txtbranch.Text = Trim(RnullS(Acdata.AdBranch))
        txtstno.Text = Trim(RnullS(Acdata.Adstno))
        txtcstno.Text = Trim(RnullS(Acdata.Adcstno))
        txtrc.Text = Trim(RnullS(Acdata.Adrc))

        txtcrlimit.Text = Val(rnull(Acdata.Adcrllimit))
        txtcrperiod.Text = Val(rnull(Acdata.Adcrp))
        txtphone.Text = Trim(RnullS(Acdata.AdPhone))
        ' Stored type 1 selects index 0, the reverse of the +1 applied in Save.
        cmbtype.SelectedIndex = Val(rnull(Acdata.Actyp)) - 1
        GroupdataFn.GetGrmas(txtgroup.Text, Groupdata)
        ' This lookup loads the VAT account into the same Acdata buffer, so the label uses that
        ' account's name.
        AcdataFn.GetAcmas(txtvatcode.Text, Acdata)
        If Groupdata.GrExists Then lblgroup.Text = Groupdata.Grnm
        If Acdata.Acexists Then lblvatcode.Text = Acdata.Acnm
    End Sub

    ''' <summary>
    ''' Resets each detail field to empty. The type combo goes back to index 0, the same default set
    ''' in Load.
    ''' </summary>
    Sub ClearAll()

        txtname.Text = ""
        txtplace.Text = ""
        lblgroup.Text = ""
        txtgroup.Text = ""
        lblvatcode.Text = ""
        txtseqno.Text = ""
        txtvatcode.Text = ""
        chkvat.Checked = False
        chkpri.Checked = False
        txtaddress1.Text = ""
        txtaddress2.Text = ""
        txtaddress3.Text = ""
        txtbank.Text = ""
        txtbranch.Text = ""
        txtstno.Text = ""
        txtcstno.Text = ""
        txtrc.Text = ""
        txtcrlimit.Text = ""
        txtcrperiod.Text = ""
        txtphone.Text = ""
        cmbtype.SelectedIndex = 0
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
    End Sub

    Private Sub AccountMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbtype.SelectedIndex = 0
        ' Settings are read once here; Save's group classification depends on them being loaded
        ' first.
        m_SyscFn.GET_SETTINGS(m_Sysc)
    End Sub
End Class
