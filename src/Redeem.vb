' The form looks up a customer, shows their details and point balance, and records a points
' redemption. On load, Patch tries to create the redemption table and its stored procedures, and
' the form is then cleared. Validating the code box loads the customer into the shared cusdata
' object, and scatter copies it to the text boxes. On save, SetData checks the input and copies it
' back into cusdata, UpdateRedeem runs, and a nonzero returned number is used by View_Bill to
' fetch and print the redemption slip.
Imports System.Data.SqlClient
Public Class Redeem
    Dim Editing As Boolean
    Dim sSrchFlg As String
    ''' <summary>
    ''' Holds the customer currently on screen: GetCusmas fills it during code validation, scatter
    ''' reads it, and SetData and btndelete overwrite its fields.
    ''' </summary>
    Dim cusdata As New ClassCustomer
    Dim cusdatafn As New ClassCustomerFn
    ''' <summary>
    ''' Number returned by UpdateRedeem, where zero is treated as nothing saved and anything else as
    ''' the slip number to print.
    ''' </summary>
    Dim No As Double


    Private Sub CustomerMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim i As Boolean

        If e.KeyCode = Keys.Escape Then
            If MsgBox("Do You Want to Exit", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is left alone on a button or grid so that it still clicks or edits there, and
            ' elsewhere it acts as Tab.
            i = TypeOf Me.ActiveControl Is Button Or TypeOf Me.ActiveControl Is DataGridView
            If i = True Then Exit Sub
            ' Moving focus this way raises Validating on the control being left, so the same
            ' checks run as for a real Tab.
            SendKeys.Send("{tab}")
        End If


    End Sub

    Private Sub CustomerMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Patch runs before any save can happen, so the table and procedures it creates are in
        ' place first.
        Call Patch()
        Me.ClearAll()

        txtcode.Text = ""
        txtcode.Focus()
    End Sub

    Private Sub txtcode_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcode.GotFocus
        ' Each return to the code box wipes the details, so the shown data only ever belongs to a
        ' code that passed validation.
        Me.ClearAll()
    End Sub

    ''' <summary>
    ''' Fetches the slip rows for a number and type, binds them to REDEEM.rpt from the Reports
    ''' folder under the startup path, and sends the result straight to the printer instead of
    ''' showing it.
    ''' </summary>
    Private Sub View_Bill(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer)
        Dim frmview As New Rpt_Viewer
        Dim sales_bill As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim myDS As New DataTable
        Dim myDst As New DataTable

        myDS = cusdatafn.RPT_Redeem(Billno, Brcod, Typ)

        sales_bill.Load(Application.StartupPath & "/Reports/REDEEM.rpt")
        sales_bill.SetDataSource(myDS)
        sales_bill.SetParameterValue("Firmadd", Trim(m_sFirmAdd))
        ' One copy, not collated, pages 1 through 999.
        sales_bill.PrintToPrinter(1, False, 1, 999)
        sales_bill.Close()
        sales_bill.Dispose()
        frmview.Dispose()

    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click

        If Me.SetData = True Then

            ' The redeem amount is passed in two positions, along with the constant 1 and the
            ' customer code.
            No = cusdatafn.UpdateRedeem(Val(TxtRedeem.Text), 1, Val(TxtRedeem.Text), txtcode.Text)

            If No = 0 Then
                MsgBox("Not updated")
                Exit Sub
            Else
                ' Str puts a leading space before a positive number and LTrim removes it, so 57
                ' becomes " 57" and then "57". RPT_REDEEM matches on PR_RN and PR_TC, so this text
                ' and the type 1 select the slip row.
                View_Bill(LTrim(Str(No)), m_BranchCode, 1)
            End If
            Me.ClearAll()
            txtcode.Focus()
        End If
        ' Whether the save passed or SetData failed, the form ends cleared with focus on the code
        ' box, so any rejected input has to be entered again.
        txtcode.Text = ""
        Me.ClearAll()
        txtcode.Focus()
    End Sub
    ''' <summary>
    ''' Clears the details and the balance but leaves txtcode and TxtRedeem alone; callers clear
    ''' txtcode themselves.
    ''' </summary>
    Sub ClearAll()

        TxtPoint.Text = ""

        txtname.Text = ""
        txtADD3.Text = ""

        txtmobile.Text = ""
        TxtAd1.Text = ""
        Txtad2.Text = ""
        TxtIDNo.Text = ""
    End Sub

    ''' <summary>
    ''' Both checks always run, so two messages can appear in turn, and cusdata is filled even when
    ''' the result is False. Val gives 0 for blank or non-numeric text, so an empty amount passes as
    ''' 0. With 120 points, 150 fails and 120 passes.
    ''' </summary>
    Function SetData() As Boolean

        SetData = True

        If Len(Trim(txtname.Text)) = 0 Then
            SetData = False
            MessageBox.Show("Name Cannot be blank")

        End If

        If Val(TxtRedeem.Text) < 0 Or Val(TxtRedeem.Text) > Val(TxtPoint.Text) Then
            SetData = False
            MessageBox.Show("Invalid Redeem Amount")
        End If

        If Editing Then
            cusdata.CuEDIT = 1
        Else
            cusdata.CuEDIT = 0
        End If

        cusdata.Cucode = Trim(txtcode.Text)
        cusdata.CuNM = Trim(txtname.Text)
        cusdata.CuAD3 = Trim(txtADD3.Text)

        cusdata.CuMob = Trim(txtmobile.Text)
        cusdata.CuAd1 = Trim(TxtAd1.Text)
        cusdata.Cuad2 = Trim(Txtad2.Text)

        cusdata.CuIdno = Trim(TxtIDNo.Text)

        cusdata.CuPoint = Val(TxtPoint.Text)

    End Function
    ''' <summary>
    ''' Reverse of the copying in SetData; only the name goes through RnullS and only the points
    ''' through TransformN.
    ''' </summary>
    Public Sub scatter()
        txtcode.Text = cusdata.Cucode

        txtname.Text = RnullS(cusdata.CuNM)
        txtADD3.Text = cusdata.CuAD3

        txtmobile.Text = cusdata.CuMob
        TxtAd1.Text = cusdata.CuAd1
        Txtad2.Text = cusdata.Cuad2

        TxtIDNo.Text = cusdata.CuIdno

        TxtPoint.Text = TransformN(cusdata.CuPoint, 8, 0, False, "")

    End Sub

    ''' <summary>
    ''' A blank or unknown code cancels validation with no message, so focus stays in the box until
    ''' a known customer is entered.
    ''' </summary>
    Private Sub txtcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcode.Validating

        If Len(Trim(txtcode.Text)) = 0 Then
            e.Cancel = True
            Return
        End If

        ' The typed text is replaced by what GetBarcode returns before the lookup, so the lookup
        ' and display use that value.
        txtcode.Text = cusdatafn.GetBarcode(txtcode.Text)

        cusdatafn.GetCusmas(Trim(txtcode.Text), cusdata, "", "")

        If cusdata.Cuexists = False Then
            e.Cancel = True

            Exit Sub

        End If
        Call scatter()
    End Sub

    Private Sub CustomerMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turning off validation lets the form close even while txtcode holds a code that would
        ' cancel its Validating.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub CustomerMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' A semicolon typed anywhere on the form is turned into Chr(0) and so never reaches the
        ' box.
        If e.KeyChar = ";" Then
            e.KeyChar = Chr(0)

        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click

        If MsgBox("Code " & txtcode.Text _
                  & " Customer Name " & txtname.Text _
                  & " will be deleted" _
                  , MsgBoxStyle.OkCancel + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Ok Then

            cusdata.Cucode = Trim(txtcode.Text)

            ' A True result is taken to mean the customer has transactions and was not deleted; on
            ' False the form is cleared.
            If cusdatafn.DeleteData(Trim(txtcode.Text)) Then
                MsgBox("Transaction Exists ! Cannot Delete")
            Else
                txtcode.Text = ""
                Me.ClearAll()
            End If


        End If

        txtcode.Focus()
    End Sub

    Private Sub txtcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcode.KeyDown
        If e.KeyCode = Keys.F3 Then
            ' F3 opens the customer search for the code box, as the search button does.
            m_CusSrch(txtcode, "")
        End If
    End Sub

    Private Sub btndelete_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.GotFocus
        ' The delete button turns red on focus and the others turn midnight blue, and all go back
        ' to steel blue when focus leaves.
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
        m_CusSrch(txtcode, "")
        txtcode.Focus()
    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged

    End Sub

    Private Sub TxtIDNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtIDNo.Validating


        Dim barcod As String

        If Len(Trim(TxtIDNo.Text)) = 0 Then
            Exit Sub

        End If

        barcod = ""

        barcod = cusdatafn.GetBarcode(TxtIDNo.Text)

        ' A blank ID is accepted. Otherwise the ID is rejected only when GetBarcode changes it to
        ' something other than the current customer code, so an unchanged result or one equal to
        ' txtcode passes.
        If barcod <> Trim(TxtIDNo.Text) Then
            If barcod <> Trim(txtcode.Text) Then
                MsgBox("invalid Idno")
                e.Cancel = True
            Else

            End If

        Else

        End If
    End Sub


    Private Sub Patch()
        Dim sql_str As String
        Dim MyData As New ClassServer
        ' Every failing CREATE is skipped without a message and the next one still runs, so
        ' repeated loads go on past objects that already exist.
        On Error Resume Next

        sql_str = "CREATE TABLE POINTREDEEM(PR_ID NUMERIC(18,0) IDENTITY,PR_DT DATETIME,PR_ACCOD VARCHAR(15),PR_AMT FLOAT,PR_RN VARCHAR(15),PR_REM VARCHAR(25),PR_USR VARCHAR(15),PR_TC VARCHAR(1),PR_FLG SMALLINT,PR_BILLNO VARCHAR(15),PR_BDT DATETIME,PR_SHID NUM" & _
        "ERIC(18))"
        Call MyData.Exec(m_Constring, sql_str)

        Dim sql_procedure As String

        sql_procedure = "CREATE PROCEDURE UPDATE_REDEEM @OPT INT,@POINT INT,@AMT FLOAT,@CODE VARCHAR(15) ,@USR VARCHAR(15),@NO FLOAT OUTPUT WITH ENCRYPTION AS" & Chr(13)
        sql_procedure = sql_procedure + "BEGIN TRAN" & Chr(13)
        ' The SYSC counter is read under UPDLOCK inside the transaction and then incremented, and
        ' a null counter counts as 0, so the first number is 1. The number is stored as PR_RN text
        ' through BIGINT and returned in @NO.
        sql_procedure = sql_procedure + "SELECT @NO=ISNULL(SY_JV,0)+1 FROM SYSC WITH (UPDLOCK)" & Chr(13)
        sql_procedure = sql_procedure + "UPDATE SYSC SET SY_JV=ISNULL(SY_JV,0)+1" & Chr(13)
        sql_procedure = sql_procedure + "INSERT INTO POINTREDEEM(PR_DT,PR_ACCOD,PR_AMT,PR_RN,PR_REM,PR_USR,PR_TC)" & Chr(13)
        ' Style 111 gives the date as yyyy/mm/dd, so the stored PR_DT has no time part.
        sql_procedure = sql_procedure + "VALUES(CONVERT(CHAR,GETDATE(),111),@CODE,@AMT,CONVERT(VARCHAR(15),CONVERT(BIGINT,@NO)),'',@USR,@OPT)" & Chr(13)
        ' Only option 1 takes @POINT off CU_POINT; any other option just records the row.
        sql_procedure = sql_procedure + "IF @OPT=1" & Chr(13)
        sql_procedure = sql_procedure + "BEGIN" & Chr(13)
        sql_procedure = sql_procedure + " UPDATE CUSMAS SET CU_POINT=CU_POINT-@POINT  WHERE CU_CODE=@CODE" & Chr(13)
        sql_procedure = sql_procedure + "End" & Chr(13)

        sql_procedure = sql_procedure + "COMMIT TRAN" & Chr(13)
        Call MyData.Exec(m_Constring, sql_procedure)

        sql_procedure = "CREATE PROCEDURE RPT_REDEEM @NO VARCHAR(15),@OPT INT AS" & Chr(13)
        ' LEFT JOIN keeps the slip row even when no CUSMAS row matches PR_ACCOD.
        sql_procedure = sql_procedure + "SELECT * FROM POINTREDEEM WITH (NOLOCK) LEFT JOIN CUSMAS WITH (NOLOCK) ON (PR_ACCOD=CU_CODE) WHERE PR_RN=@NO AND PR_TC=@OPT"

        Call MyData.Exec(m_Constring, sql_procedure)

        sql_procedure = "CREATE PROCEDURE GET_REDEEMEDFORADJUST @NO VARCHAR(15),@Opt int WITH ENCRYPTION AS" & Chr(13)

        ' Returns an amount for a number and type only while PR_FLG is 0 or null.
        sql_procedure = sql_procedure + "SELECT ISNULL(PR_AMT,0) SH_AMT FROM POINTREDEEM WITH (NOLOCK) WHERE " & Chr(13)
        sql_procedure = sql_procedure + "PR_RN=@NO AND ISNULL(PR_FLG,0)=0 and pr_tc=@opt" & Chr(13)
        Call MyData.Exec(m_Constring, sql_procedure)

    End Sub

    Private Sub AlteaPanel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AlteaPanel2.Paint

    End Sub

    Private Sub TxtRedeem_TextChanged(sender As Object, e As System.EventArgs) Handles TxtRedeem.TextChanged

    End Sub

    Private Sub TxtRedeem_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtRedeem.Validating
        ' Keeps focus here while the amount to redeem is negative or more than the points shown. For example,
        ' with 120 points, 150 is refused and 120 is accepted.
        If Val(TxtRedeem.Text) < 0 Or Val(TxtRedeem.Text) > Val(TxtPoint.Text) Then
            e.Cancel = True
        End If
    End Sub
End Class
