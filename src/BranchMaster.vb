' Windows Forms editor for branch records keyed by a code. Focusing the code box blanks the name
' and address boxes. Leaving the code box looks the code up into the shared Brdata object and,
' when found, copies its fields into the boxes. Save copies the trimmed boxes back into Brdata and
' passes it to AddBrmas, and Delete passes only the code to DeleteBrmas.
Imports System.ComponentModel
Public Class BranchMaster
    Dim Editing As Boolean
    Dim Brdata As New ClassBrmas
    Dim BrdataFn As New ClassBrmasFn
    Dim DbService1 As New ClassServer
    Private Sub cmdExit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As EventArgs) Handles txtCode.GotFocus
        ClearAll()
    End Sub

    Private Sub txtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_SrchBranch(txtCode)
        End If
    End Sub

    Private Sub BranchMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Turning validation off before disposing keeps txtCode_Validating from cancelling the
        ' close when the code box is blank.
        AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub BranchMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do you want exit  ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If

        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab to step through the boxes, but buttons and grids keep Enter for
            ' their own action.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub BranchMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the key with Chr(0) discards every typed semicolon before any box receives it.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub

    Private Sub cmdExit_Click_1(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        Brdata.Brcod = Trim(txtCode.Text)
        Brdata.Brnm = Trim(txtName.Text)
        Brdata.Brad1 = Trim(txtAdd1.Text)
        Brdata.Brad2 = Trim(txtAdd2.Text)
        Brdata.Brpl = Trim(txtAdd3.Text)

        ' The same call is made whether the code was found on validation or is new.
        BrdataFn.AddBrmas(Brdata, DbService1)
        ClearAll()
        txtCode.Focus()
    End Sub
    ''' <summary>
    ''' The code box is left untouched so the typed code stays beside its loaded fields.
    ''' </summary>
    Public Sub scatter()

        txtName.Text = Trim(RnullS(Brdata.Brnm))
        txtAdd1.Text = Trim(RnullS(Brdata.Brad1))
        txtAdd2.Text = Trim(RnullS(Brdata.Brad2))
        txtAdd3.Text = Trim(RnullS(Brdata.Brpl))
    End Sub
    Public Sub ClearAll()
        txtName.Text = ""
        txtAdd1.Text = ""
        txtAdd2.Text = ""
        txtAdd3.Text = ""
    End Sub

    Private Sub txtCode_Validating(sender As Object, e As CancelEventArgs) Handles txtCode.Validating

        ' A blank code cancels validation, so focus cannot leave the code box until something is
        ' typed.
        If Len(Trim(txtCode.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        BrdataFn.GetBrmas(Trim(txtCode.Text), Brdata, DbService1)
        ' An unknown code leaves the boxes blank from the focus handler, ready for a new entry.
        If Not (Brdata.BrExists) Then
            Editing = False
            Exit Sub
        End If
        Editing = True
        scatter()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If MsgBox("Code " & txtCode.Text & " Branch " & txtName.Text & " will be deleted", MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            ' A True result means deletion was refused because transactions exist for the branch.
            If BrdataFn.DeleteBrmas(Trim(txtCode.Text), DbService1) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            End If
        End If
        ' The form is reset whether the user cancelled, the delete succeeded or it was refused.
        ClearAll()
        txtCode.Focus()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub BranchMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
