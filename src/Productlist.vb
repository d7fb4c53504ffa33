' Lets the user pick product groupings from a list, tick some of them, and then view or print the
' matching products. Choosing an entry in cmbList sets the one-letter code Opt and reloads DgOrd
' from Csrdatafn.GetList, with an added tick column. Generate and Print both turn DgOrd's bound
' table into XML in ListString and pass it with Opt to Csrdatafn. Generate binds the result to
' RptView, and Print feeds a Crystal report file picked in CmbRpt. Opt and ListString are shared
' state, so a list must be chosen before either button is used.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Public Class Productlist
    Dim Csrdata As New ClassProductlist
    Dim Csrdatafn As New ClassProductlistfn
    Dim m_Dt As New DataTable
    Dim Tamt, Tdis, Ttax, Tadd, Tless, Slno, Tadj, Tcoi As Double
    ''' <summary>
    ''' Set only by DisplayList and passed unchanged to every Csrdatafn call.
    ''' </summary>
    Dim Opt As String
    Dim ListDt As New DataTable
    ''' <summary>
    ''' XML of DgOrd's bound table, including the Sel flags. It is rebuilt on every Generate and
    ''' Print, so it always reflects the current ticks.
    ''' </summary>
    Dim ListString As String

    Sub Clearall()
        DtpFr.Value = CDate(Date.Today)
    End Sub

    Private Sub Itemlist_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Escape asks before closing. Enter acts as Tab except on buttons and grids, so those keep
    ''' their own Enter behaviour.
    ''' </summary>
    Private Sub PurchaseReg_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            Else
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is System.Windows.Forms.Button Or TypeOf Me.ActiveControl Is System.Windows.Forms.DataGridView Then
                Exit Sub
            End If
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub
    Private Sub DisplayList()

        ' Index 0 gives "C", 1 gives "G" and 2 gives "T". Any other index, including -1 when
        ' nothing is selected, falls through to "R".
        If cmbList.SelectedIndex = 0 Then Opt = "C" : Else If cmbList.SelectedIndex = 1 Then Opt = "G" : Else If cmbList.SelectedIndex = 2 Then Opt = "T" : Else Opt = "R"

        Csrdatafn.GetList(Opt, ListDt)
        DgOrd.Refresh()
        DgOrd.EnableHeadersVisualStyles = False
        DgOrd.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgOrd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' The Boolean column is added before binding and shows as a checkbox; rows start unticked.
        ' ChkSel reads and writes it by the name "Sel".
        Dim Col As New DataColumn("Sel")
        Col.DataType = Type.GetType("System.Boolean")
        Col.DefaultValue = False
        ListDt.Columns.Add(Col)
        ' Binding after the column is added makes the grid create a checkbox column for Sel.
        DgOrd.DataSource = ListDt
        With DgOrd.Columns
            .Item("code").Visible = False
            .Item("Name").Width = 300
            .Item("Name").HeaderText = "Description"
            .Item("Name").DisplayIndex = 1
            .Item("Name").ReadOnly = True
        End With
    End Sub
    Private Sub SalesJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Clearall()
        Dim csr As New ClassServer
        ' Errors in the remaining lines are ignored so the form still opens, for example when no
        ' report file matches and setting CmbRpt.SelectedIndex to 0 fails.
        On Error Resume Next
        Get_Rpt(CmbRpt, "ItemList*.RPT")
        CmbRpt.SelectedIndex = 0
        ' Setting the index raises SelectedIndexChanged, which runs DisplayList, so the first list
        ' loads on open with Opt "C".
        cmbList.SelectedIndex = 0
        ' 397 shows the full selection panel. Generate shrinks it to 45 and BtnList restores it.
        FraInput.Height = 397
    End Sub

    Private Sub Get_Rpt(ByRef Ctl As ComboBox, ByVal Fl As String)
        Dim FList() As String
        Dim MyFile As String
        Dim iExt, Es As Integer
        ' Only files matching the wildcard, such as ItemList1.RPT, are returned.
        FList = Directory.GetFiles(Application.StartupPath & "/Reports", Fl)
        Ctl.Items.Clear()
        For Each MyFile In FList
            If System.IO.File.Exists(MyFile) Then
                iExt = Len(MyFile)
                Es = Len(Application.StartupPath & "/Reports/")
                ' Strips the folder prefix to leave the bare file name. With a startup path of
                ' "C:\App", the prefix "C:\App/Reports\" is 15 characters, so Mid of a
                ' 28-character path from position 16 for 13 characters gives "ItemList1.RPT".
                ' GetFiles keeps the given folder text as the start of each path, so the lengths
                ' match.
                Ctl.Items.Add(Mid(MyFile, Es + 1, iExt - Es))
            End If
        Next
    End Sub
    Sub Load_Details()
        Dim m_Tdt As New DataTable
        Tamt = 0 : Ttax = 0 : Tdis = 0 : Tadd = 0 : Tless = 0 : Slno = 0 : Tcoi = 0 : Tadj = 0

        ' Depends on ListString and Opt already being set by the caller. Every column named below
        ' must exist in the returned table, because Columns.Item throws on an unknown name.
        Csrdatafn.GetProductlist(m_Tdt, ListString, Opt)

        RptView.DataSource = m_Tdt
        RptView.EnableHeadersVisualStyles = False
        RptView.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        RptView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        RptView.ColumnHeadersDefaultCellStyle.Font = New Font(RptView.Font, FontStyle.Bold)
        With RptView.Columns
            .Item("PM_COD").Width = 100
            .Item("PM_COD").HeaderText = "Product Code"
            .Item("PM_COD").DisplayIndex = 0
            .Item("PM_COD").ReadOnly = True
            .Item("PM_NM").Width = 250
            .Item("PM_NM").HeaderText = "Product Name"
            .Item("PM_NM").DisplayIndex = 1
            .Item("PM_NM").ReadOnly = True
            .Item("PM_BARCODE").HeaderText = "HSN"
            .Item("PM_BARCODE").Width = 120
            .Item("PM_BARCODE").DisplayIndex = 2
            .Item("PM_BARCODE").Visible = True
            .Item("PM_UOM").HeaderText = "UOM"
            .Item("PM_UOM").Width = 75
            .Item("PM_UOM").DisplayIndex = 3
            .Item("PM_UOM").Visible = True
            .Item("CM_NM").HeaderText = "Company Name"
            .Item("CM_NM").Width = 200
            .Item("CM_NM").DisplayIndex = 4
            .Item("CM_NM").ReadOnly = True
            .Item("GE_NM").HeaderText = "GROUP"
            .Item("GE_NM").Width = 150
            .Item("GE_NM").DisplayIndex = 5
            .Item("GE_NM").Visible = True
            .Item("SG_NM").HeaderText = "SUB GROUP"
            .Item("SG_NM").Width = 150
            .Item("SG_NM").DisplayIndex = 6
            .Item("SG_NM").Visible = True
            .Item("PM_PRT").HeaderText = "By Rate"
            .Item("PM_PRT").Width = 75
            .Item("PM_PRT").DisplayIndex = 7
            .Item("PM_PRT").Visible = True
            ' Shows at most two decimals, for example 1234.567 as "1234.57" and 12.5 as "12.5".
            .Item("PM_PRT").DefaultCellStyle.Format = "###.##"
            .Item("PM_PRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PM_SRT").HeaderText = "Se.Rate"
            .Item("PM_SRT").Width = 75
            .Item("PM_SRT").DisplayIndex = 9
            .Item("PM_SRT").Visible = True
            .Item("PM_SRT").DefaultCellStyle.Format = "###.##"
            .Item("PM_SRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PM_MRP").HeaderText = "M.R.P"
            .Item("PM_MRP").Width = 75
            ' Display index 8 places M.R.P between By Rate (7) and Se.Rate (9).
            .Item("PM_MRP").DisplayIndex = 8
            .Item("PM_MRP").DefaultCellStyle.Format = "###.##"
            .Item("PM_MRP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PM_CRT").HeaderText = "Con.Rate"
            .Item("PM_CRT").Width = 75
            .Item("PM_CRT").DisplayIndex = 10
            .Item("PM_CRT").Visible = True
            .Item("PM_CRT").DefaultCellStyle.Format = "###.##"
            .Item("PM_CRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PM_WRT").HeaderText = "Who.Rate"
            .Item("PM_WRT").Width = 75
            .Item("PM_WRT").DisplayIndex = 11
            .Item("PM_WRT").Visible = True
            .Item("PM_WRT").DefaultCellStyle.Format = "###.##"
            .Item("PM_WRT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PM_TPS").HeaderText = "Tax%"
            .Item("PM_TPS").Width = 75
            .Item("PM_TPS").DisplayIndex = 12
            .Item("PM_TPS").Visible = True
            .Item("PM_TPS").DefaultCellStyle.Format = "###.##"
            .Item("PM_TPS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight

        End With

    End Sub

    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        FraInput.Height = 45
        Dim sb As New StringWriter
        Dim odt As New DataTable
        ' The grid's data source is the table filled by DisplayList, so the serialized XML carries
        ' every row with its Sel value for the data layer to filter on.
        odt = DgOrd.DataSource
        odt.WriteXml(sb)
        ListString = sb.ToString()
        ' Disabling the button while loading stops a second click from starting another load.
        BtnGenerate.Enabled = False
        Call Load_Details()
        BtnGenerate.Enabled = True
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click

        ' Closes the form directly, without the confirmation that Escape asks for.
        Me.Dispose()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Clearall()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPrint.Enabled = False
        View_PrintListReport()
        BtnPrint.Enabled = True
    End Sub

    Private Sub DgvItem_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub RptView_KeyDown(sender As Object, e As KeyEventArgs) Handles RptView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Reads the hidden code column of the current row. Column lookup ignores case, so
            ' "pm_cod" finds PM_COD. The value is handed over through the shared m_Globalcode
            ' before ProductMaster is shown.
            m_Globalcode = RnullS(RptView.CurrentRow.Cells("pm_cod").Value)
            ProductMaster.Show()
        End If
    End Sub

    Sub View_PrintListReport()
        Dim Report As New ReportDocument
        Dim view_Rpt As New Rpt_Viewer
        Dim Rptdt As New DataTable
        Dim Rptdt1 As New DataTable
        Dim sb As New StringWriter
        Dim odt As New DataTable
        odt = DgOrd.DataSource
        odt.WriteXml(sb)
        ListString = sb.ToString()
        ' Both calls receive the same XML and option. The CRYCRE call runs first, then the CRY
        ' call fills Rptdt1, which becomes the report's data.
        Csrdatafn.GetProductlistCRYCRE(ListString, Opt)
        Csrdatafn.GetProductlistCRY(Rptdt1, ListString, Opt)

        ' The file name comes from CmbRpt, filled by Get_Rpt. The loaded report must define the
        ' Hdg, Firmnm and Firmadd parameters set below.
        Report.Load(Application.StartupPath & "/Reports/" & CmbRpt.Text)
        Report.SetDataSource(Rptdt1)
        Report.SetParameterValue("Hdg", "Product List On " & Format(Now, "dd/MM/yyyy"))
        Report.SetParameterValue("Firmnm", Trim(m_sFirm))
        Report.SetParameterValue("Firmadd", Trim(m_sFirmAdd))

        view_Rpt.CrptV.ReportSource = Report
        view_Rpt.Show()

    End Sub

    ''' <summary>
    ''' Scans rows from R onward and checks grid columns 0 to 6 by index, not display order. It
    ''' matches visible cells whose text contains the search text, ignoring case. The first match
    ''' becomes the current cell and the F flag ends both loops. There is no wrap-around, and any
    ''' exception is discarded.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim i, F, C As Integer

        Try

            If Len(Trim(Txtsrch.Text)) = 0 Then Exit Sub
            F = 0
            For i = R To RptView.Rows.Count - 1
                For C = 0 To 6
                    If RnullS(RptView.Item(C, i).Value).ToString.ToUpper.Contains(Txtsrch.Text.ToUpper) And RptView.Item(C, i).Visible = True Then
                        RptView.Rows(i).Cells(C).Selected = True
                        Application.DoEvents()
                        RptView.CurrentCell = RptView.Rows(i).Cells(C)
                        F = 1
                        Exit For
                    End If
                Next
                If F = 1 Then Exit For
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnList_Click(sender As Object, e As EventArgs) Handles BtnList.Click
        FraInput.Height = 397
    End Sub

    Private Sub cmbList_TextChanged(sender As Object, e As EventArgs) Handles cmbList.SelectedIndexChanged
        Call DisplayList()
    End Sub

    Private Sub ChkSel_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSel.CheckedChanged
        ' Copies the checkbox state into every row's Sel cell, ticking or clearing them all.
        For Each row As DataGridViewRow In DgOrd.Rows
            If ChkSel.Checked = True Then
                row.Cells("Sel").Value = True
            Else
                row.Cells("Sel").Value = False
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Always searches from the first row.
        If Len(Trim(Txtsrch.Text)) > 0 Then Call Search(0)
    End Sub

    Private Sub BtnNextSrch_Click(sender As Object, e As EventArgs) Handles BtnNextSrch.Click
        If RptView.CurrentRow Is Nothing Then Exit Sub
        ' Starts one row after the current row, so repeated clicks step through later matches.
        ' After the last match nothing moves.
        Call Search(RptView.CurrentRow.Index + 1)
    End Sub
End Class
