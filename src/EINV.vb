' Lists e-invoice QR records for a date range, either still unprinted or already printed, and for
' each selected bill stores a QR image and prints or previews its invoice through Crystal Reports.
' Load rewrites the GET_EINVFORPRINT procedure and fills the firm, report-format and copy-name
' combos. The refresh button fills Dt through BarcodedataFn.GetBarcodegrndet and then calls
' Print_Barcode, which adds customer, salesman and copy-count details to build the grid.
' BtnPrint_Click walks the selected rows, stores each bill's QR image, and hands the bill to
' View_Bill or, when m_WsPort is "R", to View_BillRetail, then refreshes the list. GeOUT passes
' its results to View_Bill through class fields and the dvar array, so it must run before the
' report parameters are set.
Imports System.Data.SqlClient
Imports System.IO
Imports ThoughtWorks.QRCode.Codec
Public Class EINV
    Dim Barcodedata As New ClassBarcode
    Dim BarcodedataFn As New ClassBarcodeFn
    Dim Prodata As New ClassProduct
    Dim ProdataFn As New ClassProductFn
    ''' <summary>
    ''' Receives the QR rows from GetBarcodegrndet in Button1_Click; Print_Barcode reads qr_billno,
    ''' qr_bdt, qr_id, qr_irn and qr_qrcod from it.
    ''' </summary>
    Dim Dt As DataTable
    Dim oWrite As StreamWriter
    ''' <summary>
    ''' Indexes 0 to 200; GeOUT clears 1 to 200 and puts up to five outstanding bills in slots 122
    ''' to 141, which View_Bill turns into report parameters.
    ''' </summary>
    Dim dvar(200)
    Private Sub Barcode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Turning off AutoValidate keeps CmbFirm_Validating from running during the close.
    ''' </summary>
    Private Sub Barcode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes only after a Yes answer, because the default button is No. Enter acts as Tab
    ''' except on a button or the grid, where Enter keeps its own meaning.
    ''' </summary>
    Private Sub Barcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            If TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView Then
                Exit Sub
            Else
                SendKeys.Send("{tab}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows a typed semicolon so it never reaches the focused control.
    ''' </summary>
    Private Sub Barcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ";" Then
            e.KeyChar = ""
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The report-format and copy combos must already hold items, because their SelectedIndex is
    ''' set to 0 straight after they are filled.
    ''' </summary>
    Private Sub Barcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Mainform.ToolStripStatusLabel2.Text = ""
        DtpFr.Value = Date.Today
        DtpTo.Value = Date.Today
        Dim S As New ClassServer
        Dim Strsql As String
        ' The procedure is rewritten on every load. Option 'U' returns rows whose FLG is null or
        ' 0, in ascending QR_ID order. Any other option returns rows with FLG 1, newest QR_ID
        ' first, and both branches keep only QR_BDT inside the date range.
        Strsql = "ALTER PROCEDURE GET_EINVFORPRINT @OPT VARCHAR(1),@DTF VARCHAR(10),@DTT VARCHAR(10) AS" & vbCrLf
        Strsql = Strsql & "IF @OPT='U'" & vbCrLf
        Strsql = Strsql & "SELECT QR_BILLNO,QR_BDT ,QR_ID,QR_IRN,QR_QRCOD FROM EINVQRC WITH (NOLOCK) WHERE QR_BDT BETWEEN @DTF AND @DTT AND ISNULL(FLG,0)=0 ORDER BY QR_ID" & vbCrLf
        Strsql = Strsql & "ELSE" & vbCrLf
        Strsql = Strsql & "SELECT QR_BILLNO,QR_BDT ,QR_ID,QR_IRN,QR_QRCOD FROM EINVQRC WITH (NOLOCK) WHERE  QR_BDT BETWEEN @DTF AND @DTT AND ISNULL(FLG,0)=1 ORDER BY QR_ID DESC" & vbCrLf

        ' The text is run as a single batch, so the procedure must already exist for ALTER to
        ' succeed.
        S.Exec(m_Constring, Strsql)
        GetFirm(CmbFirm)
        CmbFirm.SelectedIndex = 0
        Get_Rpt(CmbCopyFormat)
        CmbCopyFormat.SelectedIndex = 0
        Cmbcopy.SelectedIndex = 0
    End Sub
    Private Sub AlteaPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel1.Paint

    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Turns each row of Dt into a grid row by looking up the sales header for that bill. A bill
    ''' with no matching header gets no grid row, so the grid can be shorter than Dt.
    ''' </summary>
    Private Sub Print_Barcode()
        FraBarcode.Visible = True
        Dim dtInvoice As New DataTable
        Dim cmdInvoice As SqlDataAdapter
        Dim dsInvoice As DataSet
        Dim Col As DataColumn
        Dim UpdtStr As String
        Dim Col1 As DataColumn
        Dim da As New ClassServer
        UpdtStr = ""

        Dim S1 As String = ""
        Dim ab As New SqlConnection
        Dim strSQL1 As String
        Dim table As String
        Dim tbl As String
        Dim tmp As String
        cmdInvoice = New SqlDataAdapter
        dsInvoice = New DataSet
        strSQL1 = ""
        table = ""
        tmp = ""
        Dim Ledtype As String = ""
        Dim Remark As String = ""

        Dim Drow As DataRow
        DgBarcode.Refresh()
        'Generic Datagrid
        dtInvoice = New DataTable
        dtInvoice.Columns.Add(New DataColumn("st_slno", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("st_billno", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("st_dt", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("Party", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("SalesMan", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("st_id", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("st_irn", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("st_qrcod", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("Noc", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("Type", GetType(String)))
        dtInvoice.Columns.Add(New DataColumn("BilledBy", GetType(String)))
        ' Dt must be filled first by Button1_Click. Print_Barcode also sets Nocopy, but
        ' BtnPrint_Click loads it again from each row's Noc cell.
        For Each Drow In Dt.Rows
            If m_WsPort <> "R" Then
                ' The unit is the single character at position 52 of the firm combo text, the same
                ' value CmbFirm_Validating copies into m_Unit. GetEQINVFIL returns a table name
                ' here and fills tbl, which is the table the query below joins.
                S1 = da.GetEQINVFIL(m_Constring, RnullS(Drow("qr_billno")), Format(Drow("qr_bdt"), "yyyy-MM-dd"), Mid(CmbFirm.Text, 52, 1), m_mthbase, tbl)
                ' A name without ".DBO." is qualified with the current database. For example, "X"
                ' becomes m_sDatabase & ".dbo.X", and tbl gets the same prefix.
                Dim pos As Integer = InStr(S1, ".DBO.")
                If pos = 0 Then
                    S1 = m_sDatabase & ".dbo." & S1
                    tbl = m_sDatabase & ".dbo." & tbl
                End If

                ab = New SqlConnection(m_Constring)
                ' Joins the customer master to the bill table on s_dc for transaction code '50'.
                ' The left join on repmas keeps bills that have no salesman, in which case rm_nm
                ' comes back null.
                cmdInvoice = New SqlDataAdapter("select s_nm+' '+isnull(s_pl,'') s_nm,rm_nm,cu_nocopy,S_TYP,s_usr from cusmas with (nolock), " & tbl & " with (nolock) left join repmas with (nolock) on s_rc=rm_cod where s_dc=cu_cod and s_unit=@unit and s_tc='50' and s_no=@billno and s_dt=@dt ", ab)
                cmdInvoice.SelectCommand.Parameters.Add("@unit", SqlDbType.VarChar).Value = Mid(CmbFirm.Text, 52, 1)
                cmdInvoice.SelectCommand.Parameters.Add("@billno", SqlDbType.VarChar).Value = Trim(RnullS(Drow("qr_billno")))
                cmdInvoice.SelectCommand.Parameters.Add("@dt", SqlDbType.VarChar).Value = Format(Drow("qr_bdt"), "yyyy-MM-dd")

            Else
                ab = New SqlConnection(m_Constring)
                ' Retail path: reads the fixed sal table keyed by s_in and returns a constant copy
                ' count of 1 and an empty s_usr for every bill.
                cmdInvoice = New SqlDataAdapter("select isnull(cu_name,'')+' '+isnull(cu_add3,'') s_nm,rm_nm,1 cu_nocopy,S_TYPe s_typ,'' s_usr from cusmas with (nolock),sal with (nolock) left join repmas with (nolock) on s_rc=rm_cod where s_ccode=cu_codE  and s_tc='50' and s_in=@billno and s_dt=@dt ", ab)
                cmdInvoice.SelectCommand.Parameters.Add("@billno", SqlDbType.VarChar).Value = Trim(RnullS(Drow("qr_billno")))
                cmdInvoice.SelectCommand.Parameters.Add("@dt", SqlDbType.VarChar).Value = Format(Drow("qr_bdt"), "yyyy-MM-dd")
            End If

            If Not IsNothing(cmdInvoice) Then
                dsInvoice = New DataSet
                cmdInvoice.Fill(dsInvoice)
                cmdInvoice.Dispose()
            End If
            Dim NAME = ""
            Dim SalesMan As String = ""
            Ledtype = ""
            Remark = ""
            tmp = "1"
            Remark = ""

            ' Nocopy is reset for each bill so a bill without a header does not inherit the count
            ' of the bill before it.
            Nocopy = 0
            If dsInvoice.Tables(0).Rows.Count > 0 Then
                NAME = RnullS(dsInvoice.Tables(0).Rows(0).Item("s_nm"))
                SalesMan = RnullS(dsInvoice.Tables(0).Rows(0).Item("rm_nm"))
                Remark = RnullS(dsInvoice.Tables(0).Rows(0).Item("s_usr"))
                Ledtype = RnullS(dsInvoice.Tables(0).Rows(0).Item("S_TYP"))
                Nocopy = rnull(dsInvoice.Tables(0).Rows(0).Item("cu_nocopy"))

                ' The serial column is always 1. The date is stored in yyyy-MM-dd text so that
                ' View_Bill can pass it on as a date string.
                dtInvoice.Rows.Add(1, RnullS(Drow("qr_billno")), Format(Drow("qr_bdt"), "yyyy-MM-dd"), NAME, SalesMan, rnull(Drow("qr_id")), RnullS(Drow("qr_irn")), RnullS(Drow("qr_qrcod")), Nocopy, Ledtype, Remark)
            End If
        Next
        DgBarcode.EnableHeadersVisualStyles = False
        DgBarcode.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgBarcode.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        ' Added after the rows are filled, so every existing row takes the default: ticked in the
        ' unprinted view and unticked in the printed view.
        Dim dg As New DataColumn("Select")
        dg.DataType = System.Type.GetType("System.Boolean")
        If Optup.Checked = True Then
            dg.DefaultValue = True
        Else
            dg.DefaultValue = False
        End If
        dtInvoice.Columns.Add(dg)
        DgBarcode.DataSource = dtInvoice
        With DgBarcode.Columns
            .Item("st_slno").Width = 50
            .Item("st_slno").HeaderText = "No."
            .Item("st_slno").DisplayIndex = 0
            .Item("st_slno").ReadOnly = True
            .Item("st_billno").Width = 100
            .Item("st_billno").HeaderText = "Billno"
            .Item("st_billno").ReadOnly = True
            .Item("Party").Width = 200
            .Item("SalesMan").Width = 150
            .Item("st_dt").Width = 100
            .Item("st_dt").HeaderText = "Date"
            .Item("st_dt").ReadOnly = True
            .Item("st_id").Visible = False
            .Item("st_irn").Visible = False
            .Item("st_qrcod").Visible = False
            .Item("Noc").Visible = False
            .Item("Type").Width = 40
            .Item("Select").Width = 50
        End With

    End Sub
    ''' <summary>
    ''' Encodes the fixed qrData with the same encoder settings as BtnPrint_Click, writes it to
    ''' qrcode.bmp in the working folder, loads that file into PictureBox1 and copies the stream's
    ''' buffer into bmpBytes.
    ''' </summary>
    Private Sub btnCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNCREATE.Click
        Dim qrData As String = "SIGNED_QR_CODE_PLACEHOLDER"
        Dim qrImage As Image
        Dim encoder As New QRCodeEncoder
        Dim oStream As New MemoryStream
        Dim bmp As Bitmap
        encoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
        encoder.QRCodeScale = 10
        encoder.QRCodeVersion = 0
        encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.L
        qrImage = encoder.Encode(qrData)
        bmp = New Bitmap(qrImage)
        bmp.Save("qrcode.bmp")
        PictureBox1.Load("qrcode.bmp")
        PictureBox1.Refresh()
        Me.PictureBox1.Image.Save(oStream, System.Drawing.Imaging.ImageFormat.Bmp)
        Dim bmpBytes As Byte() = oStream.GetBuffer()
        Dim S As New ClassServer
    End Sub

    Private Sub FraBarcode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraBarcode.Enter
    End Sub
 
    ''' <summary>
    ''' Gathers the data for the outstanding-bills part of the invoice and returns it through fields
    ''' rather than through the returned DataSet. These are Tout (the total), Nob (the count), Days,
    ''' Nws, Dept, RptForm and dvar slots 122 to 141. View_Bill discards the DataSet it returns.
    ''' </summary>
    Private Function GeOUT(ByVal billno As String, ByVal bdt As String, ByVal Sfil As String, ByVal Un As String) As DataSet
        Dim cmdout As New SqlDataAdapter
        Dim dsout As New DataSet
        Dim cmdFirm As New SqlDataAdapter
        Dim dsFirm As New DataSet
        Dim cnFirm As New SqlConnection
        Dim dtOut As New DataTable
        Dim dtdetail As DataTable
        Dim NETREMARK As String = ""
        Dim amd As Double = 0
        Dim Sdept As String = ""
        Dim Con1 As String = ""
        Dim DRow As DataRow
        Dim Cams As String
        Dim s_Pkby As String = ""
        Dim k As Integer
        ' Clearing the slots first means an earlier bill's outstanding entries can never appear on
        ' this one. Slots that no row fills stay empty, and View_Bill's Val turns them into 0.
        For k = 1 To 200
            dvar(k) = ""
        Next
        Dim BillDate As Date
        BillDate = CDate(bdt)
        Tout = 0
        Days = 0
        Nob = 0
        Nws = ""
        Dept = 0
        RptForm = ""

        Try
            cnFirm = New SqlConnection(m_Constring)
            ' Sfil is the bill table. This reads the bill's s_dc code, department and packer, plus
            ' the firm's catalog name (fm_cams) and report file (fm_invform).
            cmdFirm = New SqlDataAdapter("select s_dc,s_dept,s_packedby,fm_cams,fm_invform from firm with (nolock), " & Sfil & " with (nolock) where s_unit=fm_cod and s_tc='50' and s_no=@billno and s_dt=@bdt and s_unit=@unit", cnFirm)
            cmdFirm.SelectCommand.Parameters.Add("@billno", SqlDbType.VarChar).Value = Trim(billno)
            cmdFirm.SelectCommand.Parameters.Add("@bdt", SqlDbType.VarChar).Value = If(bdt, "")
            cmdFirm.SelectCommand.Parameters.Add("@unit", SqlDbType.VarChar).Value = If(Un, "")
            If Not IsNothing(cmdFirm) Then
                dsFirm = New DataSet
                cmdFirm.Fill(dsFirm)
                cmdFirm.Dispose()
            End If
            If dsFirm.Tables(0).Rows.Count > 0 Then
                Sdept = RnullS(dsFirm.Tables(0).Rows(0).Item("s_dc"))
                Dept = rnull(dsFirm.Tables(0).Rows(0).Item("s_dept"))
                Cams = RnullS(dsFirm.Tables(0).Rows(0).Item("fm_cams"))
                s_Pkby = RnullS(dsFirm.Tables(0).Rows(0).Item("s_packedby"))
                RptForm = RnullS(dsFirm.Tables(0).Rows(0).Item("fm_invform"))
                ' The outstanding query runs in the firm's fm_cams catalog with the same server
                ' and credentials. If no firm row is found, Con1 stays empty, the second block
                ' fails, and its message box is shown while the totals stay at zero.
                Con1 = "Server=" & m_sServer & ";Initial Catalog=" & Cams & ";User Id=" & m_sUser & ";Pwd=" & m_sPwd
                ' The packer code is characters 5 to 7 of s_packedby. For example, "AB01P12X"
                ' gives "P12".
                Dim ncm As New SqlDataAdapter("select * from packmas with (nolock) where pa_cod=@pacod", cnFirm)
                ncm.SelectCommand.Parameters.Add("@pacod", SqlDbType.VarChar).Value = Mid(s_Pkby, 5, 3)
                If Not IsNothing(ncm) Then
                    Dim nds As New DataSet
                    ncm.Fill(nds)
                    ncm.Dispose()
                    If nds.Tables(0).Rows.Count > 0 Then
                        Nws = RnullS(nds.Tables(0).Rows(0).Item("pa_nm"))
                    End If
                End If
              
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Try
            ' This block runs even when the first block failed, because each block has its own
            ' Try.
            cnFirm = New SqlConnection(Con1)

            ' CommandTimeout 0 lets the procedure run without a time limit.
            cmdout = New SqlDataAdapter("GET_CUSOUTINBILLING", cnFirm)
            cmdout.SelectCommand.CommandTimeout = 0
            cmdout.SelectCommand.CommandType = CommandType.StoredProcedure
            cmdout.SelectCommand.Parameters.Add(New SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = Format(Sysc.Wdate, "yyyy-MM-dd")
            cmdout.SelectCommand.Parameters.Add(New SqlParameter("@pdcout", SqlDbType.Int)).Value = 0
            ' Passing Sdept as both @cf and @ct limits the result to that one code.
            cmdout.SelectCommand.Parameters.Add(New SqlParameter("@cf", SqlDbType.VarChar, 15)).Value = Sdept
            cmdout.SelectCommand.Parameters.Add(New SqlParameter("@ct", SqlDbType.VarChar, 15)).Value = Sdept
            cmdout.SelectCommand.Parameters.Add(New SqlParameter("@LEDT", SqlDbType.VarChar, 10)).Value = Format(BillDate, "yyyy-MM-dd")
            If Not IsNothing(cmdout) Then
                dsout = New DataSet
                cmdout.Fill(dsout)
                cmdout.Dispose()
            End If
            dtOut = dsout.Tables(0)
            ' Rows are counted in the order the procedure returns them, so the first five
            ' qualifying rows are the ones that fill the slots.
            For Each DRow In dtOut.Rows
                amd = rnull(DRow.Item("Amount"))
                ' Amounts of 0.01 or less count as settled and are left out of the total and the
                ' count.
                If amd <= 0.01 Then Continue For
                ' Bills whose number starts with "DC" or "OP", and vouchers of type "Iv" or "Dv",
                ' are skipped and do not affect Tout or Nob.
                If Mid(RnullS(DRow.Item("BILLNO")), 1, 2) = "DC" Or RnullS(DRow.Item("LE_VTYP")) = "Iv" Or RnullS(DRow.Item("LE_VTYP")) = "Dv" Or Mid(RnullS(DRow.Item("BILLNO")), 1, 2) = "OP" Then Continue For
                Tout = Tout + amd
                ' Age in days from the outstanding bill's date to this invoice's date. Days keeps
                ' only the last included row's value, while the per-bill ages go into slots 137 to
                ' 141.
                Days = DateDiff("D", DRow.Item("BDATE"), BillDate)
                Nob += 1
                ' Bill n fills slots 122+3(n-1) for the number, the next slot for the date in
                ' dd-MM-yy form, the slot after for the amount, and 136+n for the age. For
                ' example, n=3 fills 128, 129, 130 and 139. Rows after the fifth only add to Tout
                ' and Nob.
                If Nob = 1 Then
                    dvar(122) = RnullS(DRow.Item("billno"))
                    dvar(123) = Format(DRow.Item("bdate"), "dd-MM-yy")
                    dvar(124) = TransformN(amd, 12, m_IDecpos, True)
                    dvar(137) = Days
                End If
                If Nob = 2 Then
                    dvar(125) = RnullS(DRow.Item("billno"))
                    dvar(126) = Format(DRow.Item("bdate"), "dd-MM-yy")
                    dvar(127) = TransformN(amd, 12, m_IDecpos, True)
                    dvar(138) = Days
                End If
                If Nob = 3 Then
                    dvar(128) = RnullS(DRow.Item("billno"))
                    dvar(129) = Format(DRow.Item("bdate"), "dd-MM-yy")
                    dvar(130) = TransformN(amd, 12, m_IDecpos, True)
                    dvar(139) = Days
                End If
                If Nob = 4 Then
                    dvar(131) = RnullS(DRow.Item("billno"))
                    dvar(132) = Format(DRow.Item("bdate"), "dd-MM-yy")
                    dvar(133) = TransformN(amd, 12, m_IDecpos, True)
                    dvar(140) = Days
                End If
                If Nob = 5 Then
                    dvar(134) = RnullS(DRow.Item("billno"))
                    dvar(135) = Format(DRow.Item("bdate"), "dd-MM-yy")
                    dvar(136) = TransformN(amd, 12, m_IDecpos, True)
                    dvar(141) = Days
                End If
            Next
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return dsFirm
    End Function

    ''' <summary>
    ''' Starting from row R, finds the first row whose trimmed bill number equals the trimmed search
    ''' text, then selects and focuses its third cell. Any error is ignored.
    ''' </summary>
    Private Sub Search(ByVal R As Integer)
        Dim rowsTotal, colsTotal, I As Integer
        Try
            rowsTotal = 0

            ' Exit For stops at the first match, so a bill number that appears twice is always
            ' found at its earlier row.
            For I = R To DgBarcode.Rows.Count - 1
                With DgBarcode
                    If Trim(RnullS(.Rows(I).Cells("St_billno").Value)) = Trim(Txtsrch.Text) Then
                        .Rows(I).Cells(2).Selected = True
                        Application.DoEvents()
                        .CurrentCell = .Rows(I).Cells(2)
                        rowsTotal = 1
                        Exit For
                    End If
                End With
            Next I

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Loads and fills the invoice report for one wholesale bill, then either prints it with extra
    ''' duplicate copies or shows it in the viewer. On Error GoTo Err1 with Resume Next writes any
    ''' error to lblMsg and carries on with the next statement.
    ''' </summary>
    Private Sub View_Bill(ByVal Billno As String, ByVal Bdt As String, ByVal Typ As String, ByVal Opt As String, ByVal Hd As String, ByVal Un As String, ByVal Id As Double, ByVal Irn As String, ByVal Qrcode As String)
        On Error GoTo Err1

        Dim s_con2 As String
        Dim ObjTable1 As CrystalDecisions.CrystalReports.Engine.Table
        Dim C As Integer
        Dim w_viewer As New Rpt_Viewer
        Dim s_plcode As String

        Dim s_pl As String

        Dim ds3 As DataTable
        Dim ds5 As DataTable
        Dim ds6 As DataTable
        Dim uwsl As Integer
        Dim Rpt_Form As String
        Dim Za As New ClassServer
        Dim PrnFail As Boolean = False
        ' Copies are the larger of the bill's Nocopy and the number typed in TxtNoc. For example,
        ' Nocopy 2 and TxtNoc "3" gives 3: one copy named from Cmbcopy and two "DUPLICATE COPY".
        uwsl = IIf(Nocopy > Val(TxtNoc.Text), Nocopy, Val(TxtNoc.Text))
        Dim w_report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ds3 = New DataTable
        ds5 = New DataTable
        ds6 = New DataTable

        Dim J As Integer = 0
        s_plcode = ""
        Dim ss As Integer
        s_pl = ""

        ' s_plcode receives the returned table name and s_pl the second one. The report maps s_pl
        ' to its first table and s_plcode to its second.
        s_plcode = Za.GetEQINVFIL(m_Constring, Billno, Bdt, Un, m_mthbase, s_pl)

        ss = InStr(s_plcode, ".DBO.")
        If ss = 0 Then
            s_plcode = m_sDatabase & ".dbo." & s_plcode
            s_pl = m_sDatabase & ".dbo." & s_pl
        End If
        ' Only port "I" refreshes the outstanding data. On other ports, Dept, RptForm, Tout, Nob,
        ' Nws and dvar keep whatever an earlier call left in them.
        If m_WsPort = "I" Then GeOUT(Billno, Bdt, s_pl, Mid(CmbFirm.Text, 52, 1))
        ' Report choice, in order: if m_Dept0 is set, Dept 0 uses m_Dept0 and any other Dept uses
        ' m_Dept1. If m_Dept0 is empty, the firm's fm_invform is used, and if that is empty too,
        ' the format picked in CmbCopyFormat.
        If Len(Trim(m_Dept0)) <> 0 Then
            If Dept = 0 Then
                w_report.Load(Application.StartupPath & "/Reports/" & m_Dept0)
            Else
                w_report.Load(Application.StartupPath & "/Reports/" & m_Dept1)
            End If
        Else
            If Len(Trim(RptForm)) <> 0 Then
                w_report.Load(Application.StartupPath & "/Reports/" & RptForm)
            Else
                w_report.Load(Application.StartupPath & "/Reports/" & CmbCopyFormat.Text)
            End If
        End If
        w_report.SetDatabaseLogon(m_sUser, m_sPwd, m_sServer, m_sDatabase)

        ' Tables are matched by their position in the report. The report's table order must be the
        ' bill table, the second table, then CUSMAS, COMMAS, REPMAS, FIRM, ARMAS and QRIMage, or
        ' the data will come from the wrong tables.
        J = 0
        For Each ObjTable1 In w_report.Database.Tables
            With ObjTable1
                J = J + 1
                If J = 1 Then
                    .Location = s_pl
                End If
                If J = 2 Then
                    .Location = s_plcode
                End If
                If J = 3 Then
                    .Location = m_sDatabase & ".DBO.CUSMAS"

                End If
                If J = 4 Then
                    .Location = m_sDatabase & ".DBO.COMMAS"

                End If
                If J = 5 Then
                    .Location = m_sDatabase & ".DBO.REPMAS"

                End If

                If J = 6 Then
                    .Location = m_sDatabase & ".DBO.FIRM"

                End If
                If J = 7 Then
                    .Location = m_sDatabase & ".DBO.ARMAS"

                End If
                If J = 8 Then
                    .Location = m_sDatabase & ".DBO.QRIMage"

                End If
            End With
        Next
        ' With m_Crprint "Y", the first subreport gets the same two tables in the opposite order:
        ' s_plcode first, then s_pl.
        If m_Crprint = "Y" Then
            J = 0
            For Each ObjTable1 In w_report.Subreports(0).Database.Tables
                With ObjTable1
                    J = J + 1
                    If J = 1 Then
                        .Location = s_plcode
                    End If
                    If J = 2 Then
                        .Location = s_pl
                    End If
                End With
            Next
        End If
        C = m_IDecpos
        ' Keeps only lines with a quantity or free quantity above 0.001 that belong to this bill
        ' number, type and unit under transaction code '50', and leaves out lines with in_vn
        ' 9999999.
        w_report.RecordSelectionFormula = "({invdat.in_qty}>0.001 or {invdat.in_frq}>0.001)  and {salesmon.S_typ} =  {invdat.in_typ} and {salesmon.S_NO} ='" & Trim(Billno) & "'  and  {salesmon.S_typ} ='" & Trim(Typ) & "' and  {salesmon.S_unit} ='" & Trim(Un) & "' and  {salesmon.S_tc} ='50'  and {invdat.in_vn}<>9999999"
        w_report.SetParameterValue("COPYNAME", Trim(Cmbcopy.Text))
        w_report.SetParameterValue("BillNo1", Trim(dvar(122)))
        w_report.SetParameterValue("Date1", Trim(dvar(123)))
        w_report.SetParameterValue("Amount1", Val(TransformN(Val(dvar(124)), 12, C, True)))
        w_report.SetParameterValue("Day1", Val(dvar(137)))
        w_report.SetParameterValue("BillNo2", Trim(dvar(125)))
        w_report.SetParameterValue("Date2", Trim(dvar(126)))
        w_report.SetParameterValue("Amount2", Val(TransformN(Val(dvar(127)), 12, C, True)))
        w_report.SetParameterValue("Day2", Val(dvar(138)))
        w_report.SetParameterValue("BillNo3", Trim(dvar(128)))
        w_report.SetParameterValue("Date3", Trim(dvar(129)))
        w_report.SetParameterValue("Amount3", Val(TransformN(Val(dvar(130)), 12, C, True)))
        w_report.SetParameterValue("Day3", Val(dvar(139)))
        w_report.SetParameterValue("BillNo4", Trim(dvar(131)))
        w_report.SetParameterValue("Date4", Trim(dvar(132)))
        w_report.SetParameterValue("Amount4", Val(TransformN(Val(dvar(133)), 12, C, True)))
        w_report.SetParameterValue("Day4", Val(dvar(140)))
        w_report.SetParameterValue("BillNo5", Trim(dvar(134)))
        w_report.SetParameterValue("Date5", Trim(dvar(135)))
        w_report.SetParameterValue("Amount5", Val(TransformN(Val(dvar(136)), 12, C, True)))
        w_report.SetParameterValue("Day5", Val(dvar(141)))
        w_report.SetParameterValue("Tout", Tout)
        w_report.SetParameterValue("TBill", Nob)
        w_report.SetParameterValue("Cpy", "Original")
        w_report.SetParameterValue("News", Nws)
        ' GeOUT never fills slots 156 and 158 to 161 here, so these parameters get Val of an empty
        ' slot, which is 0.
        w_report.SetParameterValue("NetAmtAfter", Val(dvar(159)))
        w_report.SetParameterValue("NetAftDes", Val(dvar(161)))
        w_report.SetParameterValue("NetBefDes", Val(dvar(160)))
        w_report.SetParameterValue("NetAmtBefore", Val(dvar(158)))

        w_report.SetParameterValue("NetAmtMbc", Val(dvar(156)))
        w_report.SetParameterValue("Cai", "")
        w_report.SetParameterValue("DisInd", "")
        lblMsg.Text = "Printing Bill No. " & Billno
        lblMsg.Refresh()
        ' PrnFail is reset just before printing, so only an error raised from the first print
        ' onward stops the print flags from being written.
        If ChkPrint.Checked = True Then
            PrnFail = False
            w_report.PrintToPrinter(1, False, 1, 9999)
            ' Each extra copy changes only COPYNAME to "DUPLICATE COPY" and prints the whole page
            ' range again.
            If uwsl > 1 Then
                For J = 1 To uwsl - 1
                    w_report.SetParameterValue("COPYNAME", Trim("DUPLICATE COPY"))
                    w_report.PrintToPrinter(1, False, 1, 9999)

                Next
            End If
            ' Flag 1 on the record's Id moves it into the printed list (FLG 1) the next time the
            ' list is refreshed.
            If Not PrnFail Then Za.fsUpdatePRINTFLAG(m_Constring, Id, 1)
            If m_WsPort = "I" And Not PrnFail Then Za.fsUpdatePRINTMARK(m_Constring, Billno, Typ, Un)
            w_report.Close()
            w_report.Dispose()

        Else
            ' In preview mode the report is not closed, because the viewer still shows it. No
            ' print flag is written.
            w_viewer.CrptV.ReportSource = w_report
            w_viewer.Show()

        End If
        Exit Sub
' Any failure lands here. Resume Next then carries on at the statement after the failing one, so
' the rest of the report setup still runs.
Err1:
        lblMsg.Text = Err.Description
        lblMsg.Refresh()
        PrnFail = True
        Resume Next
    End Sub
    ''' <summary>
    ''' Retail version of View_Bill. It uses the fixed EINVRETAIL.RPT report, tables in the current
    ''' database, and bill number s_in. It sets no unit filter and no outstanding-bill parameters,
    ''' but the copy count and print-flag handling are the same.
    ''' </summary>
    Private Sub View_BillRetail(ByVal Billno As String, ByVal Bdt As String, ByVal Typ As String, ByVal Opt As String, ByVal Hd As String, ByVal Un As String, ByVal Id As Double, ByVal Irn As String, ByVal Qrcode As String)
        On Error GoTo Err1

        Dim ObjTable1 As CrystalDecisions.CrystalReports.Engine.Table
        Dim C As Integer
        Dim w_viewer As New Rpt_Viewer
      
        Dim uwsl As Integer
        Dim Za As New ClassServer
        Dim PrnFail As Boolean = False
        uwsl = IIf(Nocopy > Val(TxtNoc.Text), Nocopy, Val(TxtNoc.Text))
        Dim w_report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim ds3 As New DataTable
        Dim ds5 As New DataTable
        Dim ds6 As New DataTable
        Dim J As Integer = 0
        Dim s_plcode As String = ""
        Dim s_pl As String
        Dim s_plcode1 As String = ""

        ' Unqualified table names, applied only to the subreport when m_Crprint is "Y".
        s_plcode = "inv"
        s_plcode1 = "sal"
        w_report.Load(Application.StartupPath & "/Reports/EINVRETAIL.RPT")

        w_report.SetDatabaseLogon(m_sUser, m_sPwd, m_sServer, m_sDatabase)

        J = 0
        For Each ObjTable1 In w_report.Database.Tables
            With ObjTable1
                J = J + 1
                If J = 1 Then
                    .Location = m_sDatabase & ".DBO.SAL"
                End If

                If J = 2 Then
                    .Location = m_sDatabase & ".DBO.iNV"
                End If

                If J = 3 Then
                    .Location = m_sDatabase & ".DBO.CUSMAS"
                End If
                If J = 4 Then
                    .Location = m_sDatabase & ".DBO.COMMAS"
                End If
                If J = 5 Then
                    .Location = m_sDatabase & ".DBO.REPMAS"
                End If
                If J = 6 Then
                    .Location = m_sDatabase & ".DBO.FIRMMAS"
                End If
                If J = 7 Then
                    .Location = m_sDatabase & ".DBO.QRIMage"
                End If
            End With
        Next
        If m_Crprint = "Y" Then
            J = 0
            For Each ObjTable1 In w_report.Subreports(0).Database.Tables
                With ObjTable1
                    J = J + 1
                    If J = 1 Then
                        .Location = s_plcode
                    End If
                    If J = 2 Then
                        .Location = s_plcode1
                    End If
                End With
            Next
        End If
        C = m_IDecpos
        ' Matches on S_IN and S_type rather than S_NO and S_typ, and has no unit condition and no
        ' in_vn exclusion.
        w_report.RecordSelectionFormula = "({invdat.in_qty}>0.001 or {invdat.in_frq}>0.001)  and {salesmon.S_type} =  {invdat.in_typ} and {salesmon.S_IN} ='" & Trim(Billno) & "'  and  {salesmon.S_type} ='" & Trim(Typ) & "' and  {salesmon.S_tc} ='50' "
        w_report.SetParameterValue("COPYNAME", Trim(Cmbcopy.Text))

        lblMsg.Text = "Printing Bill No. " & Billno
        lblMsg.Refresh()
        If ChkPrint.Checked = True Then
            PrnFail = False
            w_report.PrintToPrinter(1, False, 1, 9999)
           
            If uwsl > 1 Then
                For J = 1 To uwsl - 1
                    w_report.SetParameterValue("COPYNAME", Trim("DUPLICATE COPY"))
                    w_report.PrintToPrinter(1, False, 1, 9999)

                Next
            End If
            If Not PrnFail Then Za.fsUpdatePRINTFLAG(m_Constring, Id, 1)
            If m_WsPort = "I" And Not PrnFail Then Za.fsUpdatePRINTMARK(m_Constring, Billno, Typ, Un)
            w_report.Close()
            w_report.Dispose()

        Else
            w_viewer.CrptV.ReportSource = w_report
            w_viewer.Show()

        End If


        Exit Sub
Err1:
        lblMsg.Text = Err.Description
        lblMsg.Refresh()
        PrnFail = True
        Resume Next
    End Sub
    ''' <summary>
    ''' Fills the combo with the names of the INVOICE*.RPT files in the Reports folder, without the
    ''' folder part, so that View_Bill can rebuild the full path as StartupPath &amp; "/Reports/"
    ''' &amp; name.
    ''' </summary>
    Private Sub Get_Rpt(ByRef Ctl As System.Windows.Forms.ComboBox)
        Dim sFolder As String = Application.StartupPath & "/Reports"
        Dim sFiles() As String = System.IO.Directory.GetFiles(sFolder, "INVOICE*.RPT")
        Ctl.Items.Clear()
        Dim sFilename As String
        Dim I, J, K As Integer
        For Each sFilename In sFiles
            If System.IO.File.Exists(sFilename) Then
                J = Len(sFilename)
                ' The prefix length is the same whichever separator GetFiles adds. For example,
                ' with StartupPath "C:\App", K is 15 and "C:\App/Reports\INVOICEA.RPT" (27
                ' characters) yields Mid(...,16,12), which is "INVOICEA.RPT".
                K = Len(Application.StartupPath & "/Reports/")
                 
                Ctl.Items.Add(Mid(sFilename, K + 1, J - K))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Set per bill by GeOUT (Tout, Days, Nob, Nws, Dept, RptForm) and by BtnPrint_Click (Nocopy),
    ''' then read by View_Bill. Their values carry over from one bill to the next unless they are
    ''' reset.
    ''' </summary>
    Dim Tout As Double = 0
    Dim Days As Integer = 0
    Dim Nob As Integer = 0
    Dim Nocopy As Integer
    Dim Nws As String = ""
    Dim Dept As Integer
    Dim RptForm As String

    ''' <summary>
    ''' For each ticked row that has a bill number, the handler encodes the row's QR payload, stores
    ''' the PNG bytes with ADDQRIMAGE, and then prints the bill. The image is stored before the
    ''' bill's report runs. The list is refreshed at the end so that printed rows move out of the
    ''' unprinted view.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim Da As New ClassServer
        Dim k, I As Integer
        Dim TmpFile As String
        Dim buf As Byte()
        Dim K1 As Integer = 0
        I = 0
        For k = K1 To DgBarcode.Rows.Count - 1
            ' Column 1 is st_billno, because the DataTable's column order sets the index whatever
            ' the DisplayIndex is.
            If Len(Trim(RnullS(DgBarcode.Item(1, k).Value))) = 0 Then Continue For
            If RnullS(DgBarcode.Rows(k).Cells("Select").Value) = False Then Continue For
            ' The temporary PNG is named after the bill. Replace removes every "/" in the whole
            ' path, so bill "A/12" gives "A12.PNG".
            TmpFile = Application.StartupPath & "\" & Trim(RnullS(DgBarcode.Rows(k).Cells("St_billno").Value)) & ".PNG"
            TmpFile = Replace(TmpFile, "/", "")
            Dim qrData As String
            qrData = RnullS(DgBarcode.Rows(k).Cells("St_QRCOD").Value)
            Dim qrImage As Image
            Dim encoder As New QRCodeEncoder
            Dim oStream As New MemoryStream
            Dim bmp As Bitmap

            ' Byte mode, scale 10 and error-correction level L match btnCreate_Click.
            encoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
            encoder.QRCodeScale = 10
            encoder.QRCodeVersion = 0
            encoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.L
            qrImage = encoder.Encode(qrData)
            bmp = New Bitmap(qrImage)
            bmp.Save(TmpFile)
            bmp.Dispose()
            qrImage.Dispose()
            ' The bitmap is written to disk and loaded back so that the PictureBox shows it.
            ' Saving the shown image as PNG then gives the bytes that are stored.
            PictureBox1.Load(TmpFile)
            oStream = New MemoryStream
            PictureBox1.Refresh()
            PictureBox1.Image.Save(oStream, System.Drawing.Imaging.ImageFormat.Png)
            ' ToArray returns only the PNG bytes written to the stream.
            buf = oStream.ToArray()
            Application.DoEvents()
            ' Releasing the loaded image before Kill lets the temporary file be deleted. A failed
            ' delete is ignored.
            Dim loadedImg As Image = PictureBox1.Image
            PictureBox1.Image = Nothing
            loadedImg.Dispose()

            ' Stored against the row's IRN and bill number.
            Da.ADDQRIMAGE(m_Constring, buf, RnullS(DgBarcode.Rows(k).Cells("St_irn").Value), RnullS(DgBarcode.Rows(k).Cells("St_billno").Value))
            Application.DoEvents()
            Try
                Kill(TmpFile)
            Catch ex As Exception

            End Try
            
            ' Each bill's own copy count from the Noc cell, which View_Bill compares with TxtNoc.
            Nocopy = rnull(DgBarcode.Rows(k).Cells("noc").Value)
            ' Port "R" uses the retail report. Every other port uses View_Bill. In both cases the
            ' unit is position 52 of the firm combo text.
            If m_WsPort <> "R" Then
                View_Bill(Trim(RnullS(DgBarcode.Rows(k).Cells("St_billno").Value)), Trim(RnullS(DgBarcode.Rows(k).Cells("St_DT").Value)), RnullS(DgBarcode.Rows(k).Cells("type").Value), "O", "", Mid(CmbFirm.Text, 52, 1), RnullS(DgBarcode.Rows(k).Cells("St_id").Value), RnullS(DgBarcode.Rows(k).Cells("St_iRN").Value), RnullS(DgBarcode.Rows(k).Cells("St_QRCOD").Value))
            Else
                View_BillRetail(Trim(RnullS(DgBarcode.Rows(k).Cells("St_billno").Value)), Trim(RnullS(DgBarcode.Rows(k).Cells("St_DT").Value)), RnullS(DgBarcode.Rows(k).Cells("type").Value), "O", "", Mid(CmbFirm.Text, 52, 1), RnullS(DgBarcode.Rows(k).Cells("St_id").Value), RnullS(DgBarcode.Rows(k).Cells("St_iRN").Value), RnullS(DgBarcode.Rows(k).Cells("St_QRCOD").Value))
            End If
        Next
        ' Reloads Dt and rebuilds the grid with the current option and dates.
        Button1_Click(Me, Nothing)

    End Sub
    Private Sub BtnBarclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarclose.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Ticks or unticks every grid row to match ChkSel.
    ''' </summary>
    Private Sub ChkSel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSel.CheckedChanged
        For Each r As DataGridViewRow In DgBarcode.Rows
            If ChkSel.Checked = True Then
                r.Cells("Select").Value = True
            Else
                r.Cells("Select").Value = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any click that leaves a current row flips that row's Select tick, whichever cell was
    ''' clicked.
    ''' </summary>
    Private Sub DgBarcode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgBarcode.MouseClick
        If DgBarcode.CurrentRow Is Nothing Then Exit Sub
        If DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True Then
            DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = False
        Else
            DgBarcode.Rows(DgBarcode.CurrentRow.Index).Cells("Select").Value = True
        End If
    End Sub

    ''' <summary>
    ''' Refresh: clears the message, reloads Dt and rebuilds the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        lblMsg.Text = ""
        lblMsg.Refresh()
        ' "U" asks for unprinted records and "P" for printed ones. The dates are passed as
        ' yyyy-MM-dd text to match the procedure's VARCHAR(10) parameters.
        BarcodedataFn.GetBarcodegrndet(IIf(Optup.Checked = True, "U", "P"), Format(DtpFr.Value, "yyyy-MM-dd"), Format(DtpTo.Value, "yyyy-MM-dd"), Dt)
        Print_Barcode()

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNoc.TextChanged

    End Sub

    ''' <summary>
    ''' Copy-name index 0 is used for the unprinted view and index 1 otherwise. The exception
    ''' handler covers a combo that does not yet have the needed items.
    ''' </summary>
    Private Sub Optup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Optup.CheckedChanged
        Try
            If Optup.Checked = True Then
                Cmbcopy.SelectedIndex = 0
            Else
                Cmbcopy.SelectedIndex = 1
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Optup_CheckedChanged: index 1 when showing printed records, 0 otherwise.
    ''' </summary>
    Private Sub optPrinted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrinted.CheckedChanged
        Try
            If optPrinted.Checked = True Then
                Cmbcopy.SelectedIndex = 1
            Else
                Cmbcopy.SelectedIndex = 0
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Searches the grid from the top row.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Search(0)
    End Sub 
 
    Private Sub CmbFirm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFirm.LostFocus
    End Sub

    Private Sub CmbFirm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFirm.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Takes the unit from the same position 52 of the firm text that the print paths use.
    ''' </summary>
    Private Sub CmbFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbFirm.Validating
        m_Unit = Mid(CmbFirm.Text, 52, 1)
    End Sub

End Class
