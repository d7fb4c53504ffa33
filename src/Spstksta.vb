' Builds a stock statement as of a chosen date, shows it in a grid, and can copy it to Excel or
' print it as a PDF. cmdSave_Click fills M_Dt from Trndata.RPT_STKSTA; CmdExcel_Click reads the
' grid and CmdPrint_Click reads M_Dt, so both export whatever the last Show run produced. Group
' heading rows and the total row carry "*" in the hidden s_flg column; the Excel export uses that
' flag for bold rows, and the PDF call names it as the flag column. The Validating handlers look
' up master records and cancel focus changes while a code is unknown.
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class SpStksta
    ''' <summary>
    ''' Report rows built by cmdSave_Click and read by CmdPrint_Click; it is replaced by a new table
    ''' on every run.
    ''' </summary>
    Dim M_Dt As New DataTable()
    ''' <summary>
    ''' Dtf is set only in cmdSave_Click, and CmdPrint_Click reads it for the PDF heading.
    ''' </summary>
    Dim Dtf, Dtt As Date
    Dim sDtf, sDtt As String
    ''' <summary>
    ''' Raw rows returned by RPT_STKSTA for the current run.
    ''' </summary>
    Private Dt As New DataTable

    Dim Brdata As New ClassBranch
    Dim BrdataFn As New ClassBranchFn
    Dim Trndata As New ClassSpStksta
    Dim Pddata As New ClassPdf
    Dim PddataFn As New ClassPdfFn
    Dim Grpdata As New ClassGeneric
    Dim GrpdataFn As New ClassGenericFn
    Dim Comdata As New ClassCompany
    Dim ComdtaFn As New ClassCompanyFn
    Dim Sgrpdata As New ClassProcat
    Dim SgrpdataFn As New ClassProcatFn
    Dim Supdata As New ClassSupplier
    Dim SupdataFn As New ClassSupplierFn

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub BrLedger_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turns off the validation mode that Form_Activated switches on, then disposes the form.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim flg As Integer
        Dim scod, gcode, snm As String
        Dim slno As Integer
        Dim qtyt, amt, amtt, dif As Double
        snm = "" : gcode = "" : scod = "" : qtyt = 0.0 : amt = 0.0
        amtt = 0.0 : dif = 0.0 : slno = 0
        ' Maps the selected option to the mode code passed to RPT_STKSTA: Group 0, Sub Group 1,
        ' Company 2, and anything else (Supplier) 3.
        If OptGrp.Checked = True Then
            flg = 0
        ElseIf OptCom.Checked = True Then
            flg = 2
        ElseIf OptSgrp.Checked = True Then
            flg = 1
        Else
            flg = 3
        End If
        Dtf = DtpDtf.Value
        ' The date goes to the query as a yyyy-MM-dd string.
        sDtf = Format(Dtf, "yyyy-MM-dd").ToString
        ' Every column is a string because quantities and values are formatted with TransformN
        ' before being added.
        M_Dt = New DataTable()
        M_Dt.Columns.Add(New DataColumn("s_slno", GetType(System.String)))
        M_Dt.Columns.Add(New DataColumn("s_pc", GetType(System.String)))
        M_Dt.Columns.Add(New DataColumn("s_nm", GetType(System.String)))
        M_Dt.Columns.Add(New DataColumn("s_qty", GetType(System.String)))
        M_Dt.Columns.Add(New DataColumn("s_amt", GetType(System.String)))
        M_Dt.Columns.Add(New DataColumn("s_flg", GetType(System.String)))
        ' Filters are the branch text, the trimmed TxtLoc code, the date and the mode code. The
        ' loop below compares each row only with the previous one, so a group or product code that
        ' reappears later starts a new heading or line.
        Dt = Trndata.RPT_STKSTA(TxtBranch.Text, Trim(TxtLoc.Text), sDtf, flg)
        Dim dr As DataRow
        Dim iqty As Double
        For Each dr In Dt.Rows
            iqty = rnull(dr.Item("st_qty"))
            If iqty <> 0.0 Then
                ' A change of pm_gc first flushes the pending product, then adds a "*" heading
                ' row. If the first row's pm_gc is blank it matches the initial empty gcode, so no
                ' heading is added.
                If gcode <> Trim(RnullS(dr.Item("pm_gc"))) Then
                    If qtyt <> 0.0 Then
                        slno = slno + 1
                        M_Dt.Rows.Add(slno, scod, snm, TransformN(qtyt, 10, m_IQtypos, False, ""), TransformN(amt, 18, m_IDecpos, True, "Y"), "")
                        amtt = amtt + amt
                        dif = dif + amt
                        amt = 0.0 : qtyt = 0.0
                        ' The new row's code is taken here so the pm_cod check below sees no
                        ' change and does not emit anything twice.
                        scod = Trim(RnullS(dr.Item("pm_cod")))
                        snm = Trim(RnullS(dr.Item("pm_nm")))
                    End If
                    ' The serial number restarts, so No. counts products within each group.
                    slno = 0
                    M_Dt.Rows.Add("", Trim(RnullS(dr.Item("pm_gc"))), Trim(RnullS(dr.Item("gr_nm"))), "", "", "*")
                End If
                ' A new product code flushes the previous product's totals, if any, and clears the
                ' accumulators.
                If scod <> Trim(RnullS(dr.Item("pm_cod"))) Then
                    If qtyt <> 0.0 Then
                        slno = slno + 1
                        M_Dt.Rows.Add(slno, scod, snm, TransformN(qtyt, 10, m_IQtypos, False, ""), TransformN(amt, 18, m_IDecpos, True, "Y"), "")
                        amtt = amtt + amt
                        dif = dif + amt
                    End If
                    amt = 0.0 : qtyt = 0.0
                End If
                scod = Trim(RnullS(dr.Item("pm_cod")))
                snm = Trim(RnullS(dr.Item("pm_nm")))
                qtyt = qtyt + iqty
                amt = amt + iqty * rnull(dr.Item("st_nrt"))
                gcode = Trim(RnullS(dr.Item("pm_gc")))
            End If
        Next
        ' Emits the last product, which no later row triggered.
        If qtyt <> 0.0 Then
            slno = slno + 1
            M_Dt.Rows.Add(slno, scod, snm, TransformN(qtyt, 10, m_IQtypos, False, ""), TransformN(amt, 18, m_IDecpos, True, "Y"), "")
            amtt = amtt + amt
            dif = dif + amt
            amt = 0.0 : qtyt = 0.0
        End If
        ' The total row is always added last. It is flagged "*" and coloured below by its
        ' position.
        M_Dt.Rows.Add("", "Total", "", "", TransformN(amtt, 18, m_IDecpos, True, "Y"), "*")
        ' The grid auto-generates columns named after the table columns, which the .Item lookups
        ' below rely on.
        RptView.DataSource = M_Dt
        RptView.EnableHeadersVisualStyles = False
        With RptView.Columns
            .Item("s_slno").Width = 50
            .Item("s_slno").HeaderText = "No."
            .Item("s_slno").DisplayIndex = 0
            .Item("s_slno").ReadOnly = True

            .Item("s_pc").Width = 150
            .Item("s_pc").HeaderText = "Code"
            .Item("s_pc").DisplayIndex = 1
            .Item("s_pc").ReadOnly = True

            .Item("s_nm").Width = 400
            .Item("s_nm").HeaderText = "Name"
            .Item("s_nm").DisplayIndex = 2
            .Item("s_nm").ReadOnly = True

            .Item("s_qty").Width = 100
            .Item("s_qty").HeaderText = "Stock Qty"
            .Item("s_qty").DisplayIndex = 3
            .Item("s_qty").ReadOnly = True
            .Item("s_qty").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_amt").Width = 130
            .Item("s_amt").HeaderText = "Value"
            .Item("s_amt").DisplayIndex = 4
            .Item("s_amt").ReadOnly = True
            .Item("s_amt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("s_amt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

            .Item("s_flg").Width = 110
            .Item("s_flg").HeaderText = "fLG"
            .Item("s_flg").DisplayIndex = 5
            ' The flag column stays at index 5 while hidden, so the Excel export skips index 5.
            .Item("s_flg").Visible = False

        End With
        Dim i As Integer
        ' Colours cells 0 to 4 of the last row, which is the total row because it was the last
        ' added to M_Dt.
        For i = 0 To 4
            RptView.Rows(M_Dt.Rows.Count - 1).Cells(i).Style.BackColor = Color.DodgerBlue
            RptView.Rows(M_Dt.Rows.Count - 1).Cells(i).Style.ForeColor = Color.White
        Next
        RptView.Focus()
    End Sub


    Private Sub BrLedger_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Sizes the form to the screen's working area and lays out the panels and grid relative to
        ' it.
        Me.Size = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Size
        PanelMain.Width = Me.Width - 35
        PanelMain.Height = Me.Height - 140
        PanelMain.Top = Me.Top + 45
        PanelMain.Left = (Me.Width - PanelMain.Width) / 2
        PanelBottom.Top = PanelMain.Bottom - (PanelBottom.Height + 25)
        RptView.Height = PanelMain.Height - PanelBottom.Height - 75
        RptView.Width = PanelMain.Width - 15
        PanelBottom.Width = PanelMain.Width - 15

        ' Seeds the date only when m_Date is above the picker's MinDate, because a Value below
        ' MinDate raises an exception.
        If m_Date > DtpDtf.MinDate Then DtpDtf.Value = m_Date
        ' When a branch code is preset, the branch box is locked to it and the branch name is
        ' shown.
        If Len(Trim(m_BranchCode)) <> 0 Then
            TxtBranch.Text = m_BranchCode
            TxtBranch.TabStop = False
            TxtBranch.Enabled = False
            BrdataFn.GetBrmas(TxtBranch.Text, Brdata)
            If Brdata.Cbrexist = True Then LblBranch.Text = Brdata.Cbrname
        End If
        OptGrp.Checked = True
    End Sub

    Private Sub TxtBranch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBranch.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens a branch search that fills TxtBranch.
            m_srchBrMas(TxtBranch)
        End If
    End Sub

    Private Sub TxtBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtBranch.Validating
        ' Skips the lookup when focus is moving to Exit, so the form can be left with an invalid
        ' branch.
        If Me.ActiveControl.Name = "cmdExit" Then
            Exit Sub
        End If
        BrdataFn.GetBrmas(TxtBranch.Text, Brdata) ' PASSING BY REFERENCE
        If Brdata.Cbrexist = False Then
            ' An unknown branch cancels validation, and under EnablePreventFocusChange the focus
            ' stays in the box.
            e.Cancel = True
        Else
            LblBranch.Text = Brdata.Cbrname
        End If
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Reapplied on every activation, since FormClosing switches validation off.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
    Private Sub Form_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub
    Private Sub CmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExcel.Click
        Dim MaxCol As Int16
        ' Excel is opened and made visible before filling, so the user watches the sheet being
        ' built. The Finally only drops the reference and leaves Excel open.
        Dim xlApp As New Excel.Application
        Try
            Dim xlBook As Excel.Workbook
            Dim xlSheet As Excel.Worksheet
            Dim irow, icol As Integer
            Dim MR As Int16
            'MY EXCEL FILE
            xlBook = xlApp.Workbooks.Add
            xlSheet = xlBook.Worksheets(1)
            xlApp.Visible = True
            ' Counts are cast to Int16; a grid past that range throws, and the Catch shows the
            ' message.
            MR = CType(Me.RptView.RowCount - 1, Int16)
            MaxCol = CType(Me.RptView.Columns.Count - 1, Int16)
            With xlSheet
                .Cells.Select()
                .Cells.Delete()
                ' Headers go to row 1 and grid rows start at row 2, skipping the hidden flag
                ' column at index 5.
                For icol = 0 To MaxCol
                    If icol <> 5 Then
                        .Cells(1, icol + 1).Value = RptView.Columns(icol).HeaderText
                    End If
                Next

                For irow = 0 To MR
                    For icol = 0 To MaxCol
                        If icol <> 5 Then
                            .Cells(irow + 2, icol + 1).value = RptView.Rows(irow).Cells(icol).Value
                        End If
                    Next

                    ' Heading and total rows, flagged "*", are made bold.
                    If RptView.Rows(irow).Cells(5).Value = "*" Then
                        .Rows(irow + 2).Font.FontStyle = "Bold"
                    End If
                Next
                .Rows("1:1").Font.FontStyle = "Bold"
                .Rows("1:1").Font.Size = 10

                .Cells.Columns.AutoFit()
                .Cells.Select()
                .Cells.EntireColumn.AutoFit()
                .Cells(1, 1).Select()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            xlApp = Nothing
        End Try
    End Sub


    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        ' ihd holds the headers, ialg the per-column values (0.6, 1.4, 4.1, 1.4, 1.5, summing to
        ' 9.0), and iwid stays zero. All three are passed to PrintPdf.
        Dim ihd(5) As String
        Dim iwid(5) As Integer
        Dim ialg(4) As Single
        ihd(0) = "Slno" : iwid(0) = 0 : ialg(0) = 0.6
        ihd(1) = "Code" : iwid(1) = 0 : ialg(1) = 1.4
        ihd(2) = "Description" : iwid(2) = 0 : ialg(2) = 4.1
        ihd(3) = "Stock Qty" : iwid(3) = 0 : ialg(3) = 1.4
        ihd(4) = "Value" : iwid(4) = 0 : ialg(4) = 1.5
        Pddata.PdfCols = 5
        ' The file name is fixed and the heading uses Dtf from the last Show run.
        Pddata.PdfFilename = "spstk.pdf"
        Pddata.Pdfflgcol = 5
        Pddata.PdfHead = "Stock Statement as on " & Format(Dtf, "dd-MM-yyyy")
        Pddata.Pdftotwidh = 490.0F

        ' The PDF is built from M_Dt, not from the grid, with column 5 named as the flag column.
        Pddata.Dt = M_Dt
        PddataFn.PrintPdf(ihd, ialg, iwid, Pddata)

    End Sub
    Private Sub TxtLoc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' F3 opens the search that matches the selected option and fills TxtLoc.
        If e.KeyCode = Keys.F3 Then
            If OptGrp.Checked = True Then
                m_srchgenmas(TxtLoc)
            ElseIf OptSgrp.Checked = True Then
                m_srchprocat(TxtLoc)
            ElseIf OptCom.Checked = True Then
                m_srchComMas(TxtLoc)
            ElseIf OptSup.Checked = True Then
                m_srchSupMas(TxtLoc)
            End If
        End If
    End Sub

    Private Sub TxtLoc_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' A blank code is accepted and passed to the report as an empty filter.
        If Len(Trim(TxtLoc.Text)) = 0 Then
            Exit Sub
        End If
        ' The code is looked up in the master that matches the selected option. An unknown code
        ' cancels validation; a known one shows its name in LblLoc.
        If OptGrp.Checked = True Then
            GrpdataFn.GetGenMas(TxtLoc.Text, Grpdata) ' PASSING BY REFERENCE
            If Grpdata.cge_exist = False Then
                e.Cancel = True
            Else
                LblLoc.Text = Grpdata.cge_nm
            End If
        ElseIf OptCom.Checked = True Then
            ComdtaFn.GetComMas(TxtLoc.Text, Comdata) ' PASSING BY REFERENCE
            If Comdata.CCM_EXIST = False Then
                e.Cancel = True
            Else
                LblLoc.Text = Comdata.CCM_NM
            End If
        ElseIf OptSgrp.Checked = True Then
            SgrpdataFn.GetProCatMas(TxtLoc.Text, Sgrpdata) ' PASSING BY REFERENCE
            If Sgrpdata.cCAT_exist = False Then
                e.Cancel = True
            Else
                LblLoc.Text = Sgrpdata.cCAT_nm
            End If
        ElseIf OptSup.Checked = True Then
            SupdataFn.GetSupMas(TxtLoc.Text, Supdata) ' PASSING BY REFERENCE
            If Supdata.CSUEXIST = False Then
                e.Cancel = True
            Else
                LblLoc.Text = Supdata.CSU_NM
            End If
        End If

    End Sub

    Private Sub AlteaPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelMain.Paint

    End Sub

    Private Sub OptCom_Click(sender As System.Object, e As System.EventArgs) Handles OptCom.Click
        ' Each option click relabels the caption of the code box to match the master it searches.
        LblGcCap.Text = "Comp"
    End Sub

    Private Sub OptGrp_Click(sender As System.Object, e As System.EventArgs) Handles OptGrp.Click
        LblGcCap.Text = "Group"
    End Sub

    Private Sub OptSgrp_Click(sender As System.Object, e As System.EventArgs) Handles OptSgrp.Click
        LblGcCap.Text = "Sub Group"
    End Sub


    Private Sub OptSup_Click(sender As System.Object, e As System.EventArgs) Handles OptSup.Click
        LblGcCap.Text = "Supplier"
    End Sub
    Private Sub TxtLoc_TextChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
