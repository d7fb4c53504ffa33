' Provides a Windows Forms screen to enter, edit and delete account groups, each with a code,
' name, sequence number, short heading, parent group ("under") and one of four types. Leaving the
' code box loads that code through GrdataFn.GetGrmas into the shared Grdata object, and scatter
' copies it into the fields. Save copies the fields back into Grdata and passes it to AddGrmas.
' Grdata is also reused for parent lookups, so its GrExists flag is saved and restored around
' them. F1 switches between English and Arabic, F3 searches groups, Enter moves to the next
' control and Escape asks before closing.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Public Class Groupmaster
    Dim Editing As Boolean
    Dim Grdata As New ClassGrmas
    Dim GrdataFn As New ClassGrmasFn
    Dim Dbservice1 As New ClassServer
    Private Sub Transalator()
        Dim typ As Integer = Cmbtyp.SelectedIndex
        If m_Language = "E" Then
            FraAra.Visible = False
            FraEng.Visible = True
            cmdExit.Text = "&Close"
            CmdSave.Text = "&Save"
            cmdDelete.Text = "Delete"
            lblaccountmaster.Text = "Group Master"
            Cmbtyp.Items.Clear()
            Cmbtyp.Items.Add("Asset")
            Cmbtyp.Items.Add("Liability")
            Cmbtyp.Items.Add("Income")
            Cmbtyp.Items.Add("Expenditure")
        Else
            FraAra.Visible = True
            FraEng.Visible = False
            cmdExit.Text = "خروج"
            CmdSave.Text = "حفظ"
            cmdDelete.Text = "حذف"
            lblaccountmaster.Text = "مجموعة ماستر"
            Cmbtyp.Items.Clear()
            Cmbtyp.Items.Add("الأصول")
            Cmbtyp.Items.Add("المطلوبات")
            Cmbtyp.Items.Add("الدخل")
            Cmbtyp.Items.Add("النفقات")
        End If
        Cmbtyp.SelectedIndex = typ
        M_Transalator(Me)
    End Sub
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
        ' Clears every field except the code itself, so each code entry starts from empty fields.
        ClearAll()
    End Sub
    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.F3 Then M_SrchGroup(txtCode)
    End Sub
    Private Sub GroupMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turns validation off so the Validating handlers, which cancel on an empty code or
        ' parent, cannot block closing.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub Groupmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox(m_MsgExit, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Buttons and grids keep Enter for themselves; anywhere else Enter becomes Tab, which
            ' also fires the Validating event of the control being left.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
            Else
                SendKeys.Send("{tab}")
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If m_Language = "E" Then
                m_Language = "A"
            Else
                m_Language = "E"
            End If
            Transalator()
        End If
    End Sub
    Private Sub GroupMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Replaces a typed semicolon with a null character so it is dropped.
        If CStr(e.KeyChar) = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub
    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        'save 
        Grdata.Grcod = Trim(txtCode.Text)
        Grdata.Grnm = Trim(txtName.Text)
        ' Val returns 0 for empty or non-numeric text, and "12a" gives 12.
        Grdata.Grsn = Val(Txtseqno.Text)
        Grdata.Grsf = Trim(txtShortHeading.Text)
        Grdata.Grund = Trim(Txtunder.Text)
        ' The type is stored as the list index, so Asset is 0 and Expenditure is 3.
        Grdata.Grtyp = Cmbtyp.SelectedIndex
        GrdataFn.AddGrmas(Grdata, Dbservice1)
        ClearAll()
        txtCode.Focus()
    End Sub
    Sub scatter()
        ' This local hides the form field and only holds GrExists across the parent lookup below.
        Dim Editing As Boolean
        txtName.Text = Trim(RnullS(Grdata.Grnm))
        Txtseqno.Text = Trim(RnullS(Grdata.Grsn))
        txtShortHeading.Text = Trim(RnullS(Grdata.Grsf))
        Txtunder.Text = Trim(RnullS(Grdata.Grund))
        Cmbtyp.SelectedIndex = Val(rnull(Grdata.Grtyp))
        Editing = Grdata.GrExists
        ' Loads the parent into Grdata to show its name; only GrExists is put back, and save later
        ' refills the other fields from the boxes.
        GrdataFn.GetGrmas(Txtunder.Text, Grdata)
        If Grdata.GrExists Then lbl1under.Text = Trim(RnullS(Grdata.Grnm))
        Grdata.GrExists = Editing
    End Sub
    Sub ClearAll()
        txtName.Text = ""
        Txtseqno.Text = ""
        txtShortHeading.Text = ""
        Txtunder.Text = ""
        lbl1under.Text = ""
        ' Index 0 resets the type to the first category.
        Cmbtyp.SelectedIndex = 0
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        'Delete
        If MsgBox(m_MsgDelete, vbInformation + vbOKCancel + vbDefaultButton2) = MsgBoxResult.Ok Then
            ' A True result is shown as the cannot-delete message; the form is cleared either way.
            If GrdataFn.DeleteGrmas(Trim(txtCode.Text)) Then
                MsgBox(m_MsgCannotDelete)
            End If
        End If
        ClearAll()
        txtCode.Focus()
    End Sub
    Private Sub txtCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCode.Validating
        ' Moving focus to Close skips validation, so an empty code does not trap the user.
        If Me.ActiveControl.Name = "cmdExit" Then
            Exit Sub
        End If
        If Len(Trim(txtCode.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        GrdataFn.GetGrmas(Trim(txtCode.Text), Grdata)
        If Not Grdata.GrExists Then
            Editing = False
            ' Greditdata is 0 for a new code and 1 for an existing one, matching Editing.
            Grdata.Greditdata = 0
        Else
            Editing = True
            Grdata.Greditdata = 1
            scatter()
        End If
    End Sub
    Private Sub Txtunder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtunder.KeyDown
        If e.KeyCode = Keys.F3 Then M_SrchGroup(Txtunder)
    End Sub
    Private Sub Txtunder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txtunder.Validating
        Dim Editing As Boolean
        Editing = Grdata.GrExists
        If Len(Trim(Txtunder.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        ' A group may be placed under itself; its own typed name is shown without a lookup, so
        ' this also works for a code not yet saved.
        If Txtunder.Text = txtCode.Text Then
            lbl1under.Text = txtName.Text
        Else
            GrdataFn.GetGrmas(Trim(Txtunder.Text), Grdata)
            If Grdata.GrExists = False Then
                Grdata.GrExists = Editing
                ' An unknown parent code keeps focus in the parent box.
                e.Cancel = True
            Else
                lbl1under.Text = Grdata.Grnm
                Grdata.GrExists = Editing
            End If
        End If
    End Sub
    Private Sub Groupmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the type list on first show, so the list is empty until this runs.
        Transalator()
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged

    End Sub
End Class
