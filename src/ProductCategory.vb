Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class ProductCategory
    ''' <summary>
    ''' Set by txtcode_Validating: True when the typed code was found, False when it is new; SetData
    ''' and Btnsave_Click branch on it.
    ''' </summary>
    Dim Editing As Boolean
    ''' <summary>
    ''' Shared record buffer: GetProCatMas fills it on lookup, SetData writes the form into it,
    ''' scatter reads it back, and Insertdata receives it.
    ''' </summary>
    Dim prodata As New ClassProcat
    Dim prodatafn As New ClassProcatFn

    Private Sub ProductCategory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Escape asks before closing, with No as the default button. Enter acts like Tab except on a
    ''' button or grid, so Enter still presses buttons.
    ''' </summary>
    Private Sub ProductCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf (Me.ActiveControl) Is Button Or TypeOf (Me.ActiveControl) Is DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub ProductCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Proposes the next free code and blanks the other fields before the user types.
        txtcode.Text = prodatafn.GETNEWCODE
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub txtcode_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Entering the code box wipes the detail fields so values from the previous category never
        ' stay visible; leaving it (Validating) reloads them.
        Call ClearAll()
    End Sub
    Sub ClearAll()
        txtname.Text = ""

        TxtRetper.Text = ""
        TxtWper.Text = ""
        TxtConper.Text = ""
        TxtNper.Text = ""
    End Sub
    Function SetData() As Boolean
        ' A blank name makes the result False, but prodata is still filled below, so callers must
        ' check the result before saving.
        SetData = True
        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")
        End If

        ' Copies the lookup outcome from the last code validation into the record: 1 for an
        ' existing code, 0 for a new one.
        If Editing Then
            prodata.CEDIT = 1
        Else
            prodata.CEDIT = 0
        End If
        prodata.cCAT_cod = Trim(txtcode.Text)
        prodata.cCAT_nm = Trim(txtname.Text)

        ' Val yields 0 for text without a leading number and stops at the first bad character,
        ' e.g. "" gives 0 and "12.5x" gives 12.5.
        prodata.CCAT_RPER = Val(TxtRetper.Text)
        prodata.CCAT_WPER = Val(TxtWper.Text)
        prodata.CCAT_CPER = Val(TxtConper.Text)
        prodata.CCAT_NPER = Val(TxtNper.Text)


    End Function
    Sub scatter()
        ' Reverse of SetData: copies the looked-up record into the text boxes, with the four
        ' percentages formatted through TransformN.
        txtname.Text = RnullS(prodata.cCAT_nm)
        TxtRetper.Text = TransformN(prodata.CCAT_RPER, 6, 2, False, "")
        TxtWper.Text = TransformN(prodata.CCAT_WPER, 6, 2, False, "")
        TxtConper.Text = TransformN(prodata.CCAT_CPER, 6, 2, False, "")
        TxtNper.Text = TransformN(prodata.CCAT_NPER, 6, 2, False, "")
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        Dim alldata As Boolean
        alldata = SetData()
        If alldata Then
            ' The exist flag is checked only after Insertdata, and only for new entries. When it
            ' is set, the form keeps its contents and no new code is issued.
            prodatafn.Insertdata(prodata)
            If Not Editing Then
                If prodata.cCAT_exist Then
                    MsgBox("Cannot add")
                    Exit Sub
                End If
            End If
        Else
            Exit Sub
        End If
        ' After a successful save the screen resets for the next entry with a fresh code.
        txtcode.Text = prodatafn.GETNEWCODE
        Call ClearAll()
        txtcode.Focus()
    End Sub
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating
        If Len(Trim(txtcode.Text)) = 0 Then
            ' Cancelling keeps focus in the code box until something is typed.
            e.Cancel = True
        Else
            ' The lookup fills prodata, and its exist flag decides between showing the stored
            ' values (edit) and blank fields (new).
            prodatafn.GetProCatMas(Trim(txtcode.Text), prodata)
            If Not prodata.cCAT_exist Then
                Call ClearAll()
                Editing = False
            Else
                Call scatter()
                Editing = True
            End If
        End If
    End Sub
    Private Sub ProductCategory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turns validation off so a Cancel from txtcode_Validating, e.g. with a blank code, cannot
        ' stop the form from closing.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub ProductCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the character with Chr(0) discards the semicolon keystroke before it reaches a
        ' control.
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' OkCancel with DefaultButton2 makes Cancel the default, so pressing Enter does not
        ' delete.
        If MsgBox("Code " & txtcode.Text & " Product Category Name " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then
            prodata.cCAT_cod = Trim(txtcode.Text)
            ' A True result from DeleteData means nothing was removed; the fields are cleared only
            ' when it returns False.
            If prodatafn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                txtcode.Text = ""

                ClearAll()
            End If
        End If
        txtcode.Focus()
    End Sub

    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 in the code box opens the same search as the Search button, working on txtcode.
            Call m_srchprocat(txtcode)
        End If
    End Sub

    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        ' These focus handlers highlight the focused button and return it to SteelBlue when focus
        ' leaves; Delete turns red.
        btndelete.BackColor = Color.Red
    End Sub

    Private Sub btndelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        btndelete.BackColor = Color.SteelBlue
    End Sub

    Private Sub btnexit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.GotFocus
        btnexit.BackColor = Color.MidnightBlue
    End Sub

    Private Sub btnexit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.LostFocus
        btnexit.BackColor = Color.SteelBlue
    End Sub

    Private Sub Btnsave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.GotFocus
        Btnsave.BackColor = Color.MidnightBlue
    End Sub

    Private Sub Btnsave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.LostFocus
        Btnsave.BackColor = Color.SteelBlue
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        Call m_srchprocat(txtcode)
        txtcode.Focus()
    End Sub

    Private Sub Btnsave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BtnUpd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpd.Click
        Dim mRetval As Integer
        If MsgBox("Do You Want to Change Rate", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Sends the current text box values straight to UpdateRate without SetData, so the
            ' name is not checked. Only a return value of 1 counts as success.
            mRetval = prodatafn.UpdateRate(Trim(txtcode.Text), Val(TxtRetper.Text), Val(TxtWper.Text), Val(TxtConper.Text), Val(TxtNper.Text))
            If mRetval = 1 Then
                MsgBox("UPdated")
            Else
                MsgBox("Not Updated")
            End If
        Else
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click


        Dim Rpt As New Rpt_Viewer
        Dim Cryrpt As New ReportDocument
        Dim Dt As New DataTable

        ' GetGrpList fills the table that becomes the report's data source.
        prodatafn.GetGrpList(Dt)


        ' The report file is looked up under a Reports folder beside the executable.
        Cryrpt.Load(Application.StartupPath & "/Reports/SUBGRP.RPT")
        Cryrpt.SetDataSource(Dt)
        ' The heading ends with today's date in day/month/year form, e.g. "Sub Group List On
        ' 05/03/2024".
        Cryrpt.SetParameterValue("Hdg", "Sub Group List On " & Format(Now, "dd/MM/yyyy"))
        Cryrpt.SetParameterValue("Firmnm", Trim(m_sFirm))
        Cryrpt.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        ' The viewer form shows the loaded report once its source is assigned.
        Rpt.CrptV.ReportSource = Cryrpt
        Rpt.Show()
    End Sub
End Class
