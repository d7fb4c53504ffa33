''' <summary>
''' Maintains supplier records in a form. The supplier code box drives loading, editing and
''' creating, and the save button writes the supplier, its ledger account and its company links.
''' Leaving the code box looks the code up. It either fills the fields through scatter and sets
''' Editing, or clears them for a new record, and in both cases binds the company grid to dtcomp.
''' Saving copies the fields into the shared supdata through SetData, writes it, adds the matching
''' account where needed, serializes the grid rows to XML for the company links, and then proposes
''' the next code. Entering the code box clears the form each time, so the displayed record comes
''' only from the Validating pass that follows.
''' </summary>
Public Class SupplierMaster

    Dim Editing As Boolean
    Dim supdata As New ClassSupplier
    Dim sSrchFlg As String
    Dim supdatafn As New ClassSupplierFn
    Dim comdata As New ClassCompany
    Dim comdatafn As New ClassCompanyFn
    Dim Acdata As New ClassAcmas
    Dim AcdataFn As New ClassAcmasFn
    Dim dtcomp As New DataTable
    Dim dtcomsup As New DataTable
    Dim StateData As New ClassStateMas
    Dim StateDataFn As New ClassStateMasFn
    Dim Pctrl As Control


    ''' <summary>
    ''' Escape asks before closing. Enter is turned into Tab so data entry moves from field to
    ''' field, except on buttons and the grid, where Enter keeps its own action. Form-level key
    ''' events only see keys typed into child controls when the form's KeyPreview is on.
    ''' </summary>
    Private Sub SupplierMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            End If
            SendKeys.Send("{tab}")
        End If
    End Sub
    ''' <summary>
    ''' Every return to the code box wipes the displayed supplier and its grid. The fields are
    ''' filled again only when the code box's Validating runs on leaving it.
    ''' </summary>
    Private Sub txtcodegotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        clearall()
    End Sub
    ''' <summary>
    ''' Validating is disabled first so the handlers that cancel on bad input (blank code, unknown
    ''' account or state) cannot keep the form from closing.
    ''' </summary>
    Private Sub SupplierMaster_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub
    Private Sub SupplierMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows semicolons by replacing them with the null character, so none reaches any text
        ' field.
        If e.KeyChar = ";" Then e.KeyChar = Chr(0)
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the trimmed fields into supdata even when the name is blank, and only reports the
    ''' failure through the return value. Combo boxes are stored differently: the type, terms and
    ''' period as their list index, and the day as its text. txtpin goes into CSU_FAX, and scatter
    ''' reads it back the same way, so the two mappings must stay paired.
    ''' </summary>
    Function SetData() As Boolean
        Dim Dataok As Boolean
        Dataok = True
        If Len(Trim(txtname.Text)) = 0 Then
            Dataok = False
            MessageBox.Show("Name Cannot be blank")
        End If
        If Editing = True Then
            supdata.CSU_EDIT = 1
        Else
            supdata.CSU_EDIT = 0
        End If
        supdata.CSU_COD = Trim(txtcode.Text)
        supdata.Csugst = Trim(TxtGst.Text)
        supdata.Csuftyp = CStr(Cmbftyp.SelectedIndex)
        supdata.CSU_NM = Trim(txtname.Text)
        supdata.CSU_SF = Trim(txtshort.Text)
        supdata.CSU_PN = Trim(txtkeyperson.Text)
        supdata.CsuTerms = CmbTerms.SelectedIndex
        supdata.CsuPeriod = CmbPeriod.SelectedIndex
        supdata.CSU_AD1 = Trim(txtaddress1.Text)
        supdata.CSU_AD2 = Trim(Txtaddress2.Text)
        supdata.CSU_PL = Trim(txtplace.Text)
        supdata.CSU_PH = Trim(txtphone.Text)
        supdata.CSU_FAX = Trim(txtpin.Text)
        supdata.CSU_AC = Trim(txtacccode.Text)
        supdata.CSU_EMAIL = Trim(TxtEmail.Text)
        supdata.CSU_DY = Trim(CmbDay.Text)
        supdata.CsuTin = Trim(TxtTin.Text)
        supdata.Sustate = Trim(TxtState.Text)
        Return (Dataok)
    End Function
    ''' <summary>
    ''' Resets every combo to its first item, so each combo needs at least one item or setting
    ''' SelectedIndex 0 throws. txtcode itself is left untouched, which lets save put the next code
    ''' there before calling this.
    ''' </summary>
    Sub clearall()
        TxtTin.Text = ""
        Cmbftyp.SelectedIndex = 0
        TxtGst.Text = ""
        LblAccod.Text = ""
        TxtState.Text = ""
        LblState.Text = ""
        txtname.Text = ""
        txtshort.Text = ""
        txtkeyperson.Text = ""
        CmbDay.SelectedIndex = 0
        CmbPeriod.SelectedIndex = 0
        CmbTerms.SelectedIndex = 0
        txtaddress1.Text = ""
        Txtaddress2.Text = ""
        txtplace.Text = ""
        txtphone.Text = ""
        txtpin.Text = ""
        txtacccode.Text = ""
        TxtEmail.Text = ""
        dgvcompany.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' The reverse of SetData. Stored index values are turned back into SelectedIndex, so a stored
    ''' index past a combo's item count would throw. The account label is filled only when the
    ''' account code is non-blank and found.
    ''' </summary>
    Sub scatter()
        TxtTin.Text = Trim(RnullS(supdata.CsuTin))
        txtname.Text = RnullS(supdata.CSU_NM)
        txtshort.Text = RnullS(supdata.CSU_SF)
        txtkeyperson.Text = RnullS(supdata.CSU_PN)
        TxtGst.Text = RnullS(supdata.Csugst)
        Cmbftyp.SelectedIndex = CInt(rnull(supdata.Csuftyp))
        CmbDay.Text = RnullS(supdata.CSU_DY)

        CmbPeriod.SelectedIndex = CInt(rnull(supdata.CsuPeriod))
        txtaddress1.Text = RnullS(supdata.CSU_AD1)
        Txtaddress2.Text = RnullS(supdata.CSU_AD2)
        txtplace.Text = RnullS(supdata.CSU_PL)
        txtphone.Text = RnullS(supdata.CSU_PH)
        txtpin.Text = RnullS(supdata.CSU_FAX)
        txtacccode.Text = RnullS(supdata.CSU_AC)
        TxtEmail.Text = RnullS(supdata.CSU_EMAIL)
        TxtState.Text = supdata.Sustate

        CmbTerms.SelectedIndex = CInt(rnull(supdata.CsuTerms))
        If Len(Trim(txtacccode.Text)) <> 0 Then
            AcdataFn.GetAcmas(txtacccode.Text, Acdata)
            If Acdata.Acexists = True Then
                LblAccod.Text = RnullS(Acdata.Acnm)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cancelling on a blank code keeps focus in the box until a code is typed.
    ''' </summary>
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating

        If Len(Trim(txtcode.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If

        supdatafn.GetSupMas(Trim(txtcode.Text), supdata)
        ' An unknown code is treated as a new supplier (Editing False). A known one is loaded for
        ' editing. Either way the company links for the code are then fetched into dtcomp and
        ' bound to the grid.
        If Not supdata.CSUEXIST Then
            clearall()
            Editing = False
        Else
            scatter()
            Editing = True
        End If
        supdatafn.GetCOMSUP2(Trim(txtcode.Text), supdata, dtcomp)
        If Not supdata.CSUEXIST Then LoadDgvComSup() Else LoadDgvComSup()
    End Sub
    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_srchSupMas(txtcode)
        End If
    End Sub
    ''' <summary>
    ''' A blank name stops the save before anything is written. For a new supplier, if CSUEXIST is
    ''' set after ADD_SUPMAS, the save stops before the account and company links are written.
    ''' </summary>
    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        If SetData() Then
            supdatafn.ADD_SUPMAS(supdata)
            If Not Editing Then
                If supdata.CSUEXIST Then
                    MsgBox("Cannot add")
                    Exit Sub
                End If
            End If
            ' The ledger account takes the supplier code as its own code. A new supplier's account
            ' is written with its name, also over the account a deleted supplier of the same code
            ' left; an edited supplier's existing account is left unchanged.
            AcdataFn.GetAcmas(Trim(txtcode.Text), Acdata)
            If Acdata.Acexists = False Or Not Editing Then
                ' Aceditdata is 1 when the account already exists, so the account call updates
                ' that account rather than adding a second one.
                Acdata.Aceditdata = IIf(Acdata.Acexists, 1, 0)
                Acdata.Accod = Trim(txtcode.Text)
                Acdata.Acnm = Trim(txtname.Text)
                Acdata.Acpl = Trim(txtplace.Text)
                Acdata.Actyp = "1"
                Acdata.AcGc = "399"
                Acdata.Acseq = 0
                Acdata.Acvatcod = ""
                Acdata.AcVat = 0
                Acdata.Acvatpri = 0
                Acdata.Adad1 = Trim(txtaddress1.Text)
                Acdata.Adad2 = Trim(Txtaddress2.Text)
                Acdata.Adad3 = Trim(txtplace.Text)
                Acdata.AdBank = ""
                Acdata.AdBranch = ""
                Acdata.Adstno = Trim(TxtTin.Text)
                Acdata.Adcstno = ""
                Acdata.Adrc = ""
                Acdata.Adcrllimit = 0
                ' Val reads the leading number of the period text. For example "30 Days" gives 30,
                ' and text with no leading digits gives 0.
                Acdata.Adcrp = CShort(Val(CmbPeriod.Text))
                Acdata.AdPhone = Trim(txtphone.Text)
                Acdata.Acuntyp = ""
                Acdata.Acuntyp = "SC"
                AcdataFn.AddAcmas(Acdata)
            End If
        Else
            Exit Sub
        End If
        ' The company links are serialized into supdata before ADD_COMSUP2 sends them.
        ADD_COMSUP()
        supdatafn.ADD_COMSUP2(supdata)
        ' The next code is placed before clearall, which leaves txtcode alone. Focusing the box
        ' then runs its GotFocus clear once more.
        Me.txtcode.Text = "S" & supdatafn.GETNEWCODE
        clearall()
        Me.txtcode.Focus()
    End Sub
    Public Sub ADD_COMSUP()
        Dim writter As New System.IO.StringWriter()
        ' The grid must be bound to a DataTable here. clearall sets DataSource to Nothing, so this
        ' relies on txtcode_Validating having reloaded the grid since then. WriteXml also needs
        ' the table to have a TableName. The grid's blank last line is left out.
        dtcomsup = FilledLines(dgvcompany.DataSource, 0)
        dtcomsup.WriteXml(writter)
        supdata.CCODE = Trim(txtcode.Text)
        ' The grid rows travel as one XML string, keyed by the supplier code in CCODE.
        supdata.CCOMSUPXML = writter.ToString()
    End Sub
    ''' <summary>
    ''' Column names cs_ccod and cm_nm must exist in dtcomp, or Item throws. The name column is
    ''' read-only because CellValidating fills it from the company master. The code is limited to 15
    ''' characters.
    ''' </summary>
    Public Sub LoadDgvComSup()
        dgvcompany.DataSource = dtcomp
        KeepNewLine(dgvcompany, 0)
        dgvcompany.EnableHeadersVisualStyles = False
        dgvcompany.ColumnHeadersDefaultCellStyle.BackColor = Color.DarkBlue
        dgvcompany.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        dgvcompany.DefaultCellStyle.ForeColor = Color.Black
        With dgvcompany.Columns
            .Item("cs_ccod").Width = 50
            .Item("cs_ccod").HeaderText = "Code"
            .Item("cs_ccod").DisplayIndex = 0
            DirectCast(dgvcompany.Columns("cs_ccod"), DataGridViewTextBoxColumn).MaxInputLength = 15
            .Item("cm_nm").Width = 160
            .Item("cm_nm").HeaderText = "Name"
            .Item("cm_nm").ReadOnly = True
            .Item("cm_nm").DisplayIndex = 1
        End With
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' The form is cleared only when DltSupMas returns True. On a False return the fields stay
        ' as they were.
        If MsgBox("Code " & txtcode.Text & " Supplier Name " & txtname.Text & " will be deleted", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            supdata.CSU_COD = Trim(txtcode.Text)
            If supdatafn.DltSupMas(Trim(txtcode.Text)) Then
                txtcode.Text = ""
                clearall()
                txtcode.Focus()
            End If
        End If
    End Sub
    Private Sub dgvcompany_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvcompany.RowsAdded
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvcompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvcompany.KeyDown
        If e.KeyCode = Keys.Left Then

        End If
        ' Delete removes the current grid row after an OK. The change reaches storage only on the
        ' next save, through the XML of the remaining rows.
        If e.KeyCode = Keys.Delete Then
            If MsgBox("Delete Row", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                dgvcompany.Rows.Remove(dgvcompany.CurrentRow())
            End If
        End If
    End Sub
    ''' <summary>
    ''' A read-only code cell is skipped by sending Tab, unless Label13.Tag is "Y". The tag is reset
    ''' on every entry to column 0, so that bypass lasts for a single entry.
    ''' </summary>
    Private Sub dgvcompany_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvcompany.CellEnter
        If e.ColumnIndex = 0 Then
            Try
                If dgvcompany.CurrentCell.ReadOnly Then
                    If Label13.Tag <> "Y" Then
                        SendKeys.Send("{Tab}")
                    End If
                End If
                Label13.Tag = ""
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub dgvcompany_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvcompany.CellLeave
        If e.ColumnIndex = 0 Then
            Me.ErrPro.SetError(Me.lblerror, "")
            lblerror.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Rules for the code column: "." moves focus to the save button to leave the grid, a blank
    ''' code is accepted as is, and an unknown company code cancels so the cell stays in edit. A
    ''' known code writes the company name into column index 1 of the same row. That is the bound
    ''' column order, not DisplayIndex, so cm_nm must be second in dtcomp.
    ''' </summary>
    Private Sub dgvcompany_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvcompany.CellValidating
        lblerror.Text = ""
        If e.ColumnIndex = 0 Then
            If Trim(e.FormattedValue) = "." Then
                Btnsave.Focus()
                Exit Sub
            End If
            If Len(Trim(e.FormattedValue)) = 0 Then
                If Me.ActiveControl.Name = "BtnSave" Then
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
            comdatafn.GetComMas(RnullS(e.FormattedValue), comdata)
            If Not comdata.CCM_EXIST Then
                e.Cancel = True
            Else
                Me.ErrPro.Clear()
                dgvcompany.Item(1, e.RowIndex).Value = RnullS(comdata.CCM_NM)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Format errors in the code column are shown on the error label and cancelled, so the bad
    ''' value is not committed.
    ''' </summary>
    Private Sub dgvcompany_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvcompany.DataError
        If e.ColumnIndex = 0 Then
            Me.ErrPro.SetError(Me.lblerror, "")
            lblerror.Text = ""

            Me.ErrPro.SetError(Me.lblerror, "Invalid Data Entered")
            lblerror.Text = "Invalid Data Entered"
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox across cells, so each handler is removed before it is
    ''' added, so that it fires once per key rather than once per edit session.
    ''' </summary>
    Private Sub dgvcompany_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvcompany.EditingControlShowing
        If dgvcompany.CurrentCell.ColumnIndex = 0 AndAlso TypeOf e.Control Is TextBox Then
            sSrchFlg = "I"
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf CellKeyPress
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown
            AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf CellKeyDown

        End If
    End Sub
    ''' <summary>
    ''' F3 in a grid code cell hands the typed text to the company search through lblerror. Whatever
    ''' the label holds afterwards is written into both the cell and the editing box, and then the
    ''' label is cleared.
    ''' </summary>
    Private Sub CellKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            lblerror.Text = sender.text
            m_srchComMas(lblerror)
            dgvcompany.Item(0, dgvcompany.CurrentRow.Index).Value = lblerror.Text
            sender.text = lblerror.Text
            lblerror.Text = ""
            sSrchFlg = ""
        End If
    End Sub
    Private Sub CellKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub
    ''' <summary>
    ''' Focus colours for the buttons: dark blue (red for delete) while focused, steel blue
    ''' otherwise.
    ''' </summary>
    Private Sub Btnsave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.GotFocus
        Btnsave.BackColor = Color.MidnightBlue
    End Sub
    Private Sub Btnsave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.LostFocus
        Btnsave.BackColor = Color.SteelBlue
    End Sub
    Private Sub btnexit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.GotFocus
        btnexit.BackColor = Color.MidnightBlue
    End Sub
    Private Sub btnexit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnexit.LostFocus
        btnexit.BackColor = Color.SteelBlue
    End Sub
    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        btndelete.BackColor = Color.Red
    End Sub
    Private Sub btndelete_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.LostFocus
        btndelete.BackColor = Color.SteelBlue
    End Sub
    Private Sub txtacccode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtacccode.KeyDown
        If e.KeyCode = Keys.F3 Then
            Pctrl = txtacccode
            m_ACSrch(txtacccode, "")
        End If
    End Sub
    ''' <summary>
    ''' A blank account code is allowed. A non-blank one must exist, or focus stays in the box.
    ''' </summary>
    Private Sub txtacccode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtacccode.Validating

        If Len(Trim(txtacccode.Text)) = 0 Then
            Exit Sub
        End If
        AcdataFn.GetAcmas(txtacccode.Text, Acdata)
        If Acdata.Acexists = False Then
            e.Cancel = True
            Exit Sub
        Else
            LblAccod.Text = RnullS(Acdata.Acnm)
        End If
    End Sub
    Private Sub dgvcompany_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvcompany.CellContentClick

    End Sub
    ''' <summary>
    ''' The search result only loads once focus leaves txtcode, because focusing it clears the form
    ''' and its Validating does the lookup.
    ''' </summary>
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        m_srchSupMas(txtcode)
        txtcode.Focus()
    End Sub
    Private Sub BtnAcSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAcSearch.Click
        m_ACSrch(txtacccode, "")
        txtacccode.Focus()
    End Sub
    Private Sub txtacccode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtacccode.TextChanged

    End Sub
    ''' <summary>
    ''' Each opening of the form starts on a proposed new code with an "S" prefix.
    ''' </summary>
    Private Sub SupplierMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtcode.Text = "S" & supdatafn.GETNEWCODE
    End Sub

    Private Sub TxtState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtState.KeyDown
        If e.KeyCode = Keys.F3 Then
            m_srchState(TxtState)
        End If
    End Sub

    ''' <summary>
    ''' There is no blank-code shortcut here, unlike the account box. A blank state passes only if
    ''' the lookup reports it as existing, and otherwise focus is held in the box.
    ''' </summary>
    Private Sub TxtState_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtState.Validating
        StateDataFn.GetStateMas(TxtState.Text, StateData)
        If StateData.Exist Then
            LblState.Text = StateData.Name
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the same state search as F3 in the state box.
    ''' </summary>
    Private Sub BtnState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnState.Click
        m_srchState(TxtState)
    End Sub
End Class
