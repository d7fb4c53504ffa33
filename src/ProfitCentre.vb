' A Windows form for keeping profit centre records: code, name and sequence number. Leaving the
' code box looks the code up through Get_Profit into the shared Prdata record and shows its name
' and sequence when it exists. Save copies the three boxes back into Prdata for Add_Profit, and
' Delete sends the trimmed code to Del_profit. DbService1 is the one server object passed to every
' call.
Imports System.ComponentModel
Imports System.Object

Public Class ProfitCentre
    Dim DbService1 As New ClassServer
    ''' <summary>
    ''' Set True when the validated code already exists and False otherwise.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Reused for every lookup and save: Get_Profit fills it, and CmdSave overwrites its fields
    ''' before Add_Profit.
    ''' </summary>
    Dim Prdata As New ClassPrmas
    Dim PrdataFn As New ClassPrmasFn
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Txtcod_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtcod.GotFocus
        ClearAll()
    End Sub

    Private Sub Txtcod_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtcod.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_SrchPROFIT(Txtcod)
            Exit Sub
        End If
    End Sub

    Private Sub ProfitCentre_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off auto-validation here stops the empty-code check in Txtcod_Validating1 from
        ' running while the form closes.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Dispose()
    End Sub

    Private Sub ProfitCentre_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox(m_MsgExit, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Close()
                Exit Sub
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is left alone on buttons and grids so they keep their own Enter behaviour;
            ' anywhere else it becomes Tab and moves to the next control.
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then Exit Sub
            SendKeys.Send("{tab}")
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 switches the shared m_Language between "E" and "A", then Transalator reapplies
            ' every caption.
            If m_Language = "E" Then
                m_Language = "A"
            Else
                m_Language = "E"
            End If
            Transalator()
            Exit Sub
        End If
    End Sub

    Private Sub ProfitCentre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ";" Then e.KeyChar = ""
    End Sub

    Private Sub cmdExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click

        Prdata.Prcod = Trim(Txtcod.Text)
        Prdata.Prnm = Trim(txtName.Text)
        ' Val gives 0 for blank or non-numeric text, so an empty sequence box is saved as 0.
        Prdata.Prsn = Val(TxtSeqno.Text)

        PrdataFn.Add_Profit(Prdata, DbService1)
        ClearAll()
        Txtcod.Focus()


    End Sub
    Private Sub Transalator()
        If m_Language = "E" Then
            lblcode.Text = "Code"
            lblname.Text = "Name"
            lblseqno.Text = "Seq No."
            cmdExit.Text = "&Close"
            CmdSave.Text = "&Save"
            cmdDelete.Text = "Delete"
            lblaccountmaster.Text = "Profit Centre"
        Else
            lblcode.Text = "الكود"
            lblname.Text = "الاسم"
            lblseqno.Text = "ترتيب"
            cmdExit.Text = "خروج"
            CmdSave.Text = "حفظ"
            cmdDelete.Text = "حذف"
            lblaccountmaster.Text = "مركز الربح"
        End If
        ' The shared helpers run after this form's own captions are set, for the form and then the
        ' group box.
        M_Transalator(Me)
        M_GrpControls(Me, grppc)
    End Sub
    Sub scatter()
        txtName.Text = Trim(RnullS(Prdata.Prnm))
        TxtSeqno.Text = rnull(Prdata.Prsn)
    End Sub

    Sub ClearAll()
        txtCode.Text = ""
        txtName.Text = ""

        TxtSeqno.Text = ""

    End Sub

    Private Sub Txtcod_Validating1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Txtcod.Validating
        ' Blank or whitespace-only codes cancel validation, so focus stays in the code box.
        If Len(Trim(Txtcod.Text)) = 0 Then e.Cancel = True : Exit Sub

        PrdataFn.Get_Profit(Trim(Txtcod.Text), Prdata, DbService1)
        ' For a code that isn't found, the other boxes stay as ClearAll left them, ready for a new
        ' entry.
        If Prdata.PrExists = False Then Editing = False : Exit Sub
        Editing = True : scatter()

    End Sub
   
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MsgBox(m_MsgDelete, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' A True result shows m_MsgCannotDelete. Whatever the answer or result, the form is
            ' cleared and focus returns to the code box.
            If PrdataFn.Del_profit(Trim(Txtcod.Text), DbService1) = True Then
                MsgBox(m_MsgCannotDelete)
            End If
        End If
        ClearAll()
        Txtcod.Focus()


    End Sub


    Private Sub txtCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.GotFocus
       
        ClearAll()
    End Sub

    Private Sub ProfitCentre_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Transalator()
    End Sub
End Class
