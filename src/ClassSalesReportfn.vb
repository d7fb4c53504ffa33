''' <summary>
''' Runs sales, GST, VAT and counter report queries through a ClassServer object and returns each
''' result table to the caller through a ByRef DataTable. Each instance creates one ClassServer in
''' its constructor, and every method calls through it, passing the connection string m_Constring
''' first (last for the two update methods and ADDCOUNTER). Some methods also pass the branch code
''' m_BranchCode; both values are read at the time of each call, not stored here. Most methods turn
''' their Date arguments into yyyy-MM-dd strings before the call, while a few pass Date values or
''' caller-supplied strings through unchanged. Query methods hand back the first table of the
''' returned DataSet, and the Create methods only trigger work in ClassServer; an exception inside
''' any Try block becomes a message box and leaves the caller's variable as it was.
''' </summary>
Public Class ClassSalesReportfn

    ''' <summary>
    ''' The one ClassServer that every method of this object uses. It is assigned only in New, so
    ''' all calls on one instance go through the same server object.
    ''' </summary>
    Dim Srv As ClassServer
    Public Sub New()

        ' The object is created up front, so no method has to check Srv for Nothing. There is no
        ' Try here, so an exception from the ClassServer constructor propagates out of New to
        ' whoever creates this object.
        Srv = New ClassServer
    End Sub

    ''' <summary>
    ''' Passes Dtf and Dtt as Date values, time of day included. Most later methods format their
    ''' dates to yyyy-MM-dd strings first. BillType and the current m_BranchCode are forwarded
    ''' unchanged.
    ''' </summary>
    Public Sub GetSalesJournal(ByVal Dtf As Date, ByVal Dtt As Date, ByVal BillType As String, ByRef Dttbl As DataTable)

        ' This empty DataSet is replaced by the server's result on the next assignment. Only its
        ' Tables(0) is ever read.
        Dim dtst As New DataSet
        Try

            ' m_Constring and m_BranchCode are read when this call is made. Changing them between
            ' calls points later reports at another connection or branch without creating a new
            ' instance.
            dtst = Srv.fvGetSalesJournal(m_Constring, Dtf, Dtt, BillType, m_BranchCode)
            ' Tables(0) throws if the returned DataSet has no tables or is Nothing. The Catch
            ' below turns that into a message box, and Dttbl keeps whatever the caller already had
            ' in it. On success, Dttbl refers to the same DataTable object that the returned
            ' DataSet holds.
            Dttbl = dtst.Tables(0)

        Catch ex As Exception
            ' Only the exception's Message is shown, followed by a newline; the stack trace and
            ' any inner exception are not shown. The caller gets no return value or flag, so an
            ' unchanged Dttbl is the only sign of failure.
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    Public Sub GetBillGp(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable)

        Dim dtst As New DataSet
        Try

            ' Format with "yyyy-MM-dd" gives a four-digit year, then a zero-padded two-digit month
            ' and day, joined by literal hyphens. Month three becomes "03", and any time of day is
            ' dropped. Capital MM means month here; lowercase mm would insert minutes instead.
            dtst = Srv.fvGetBillGp(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), m_BranchCode)
            Dttbl = dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Opt is an Integer and is forwarded as-is after the branch code. Which grouping each value
    ''' selects is decided inside fvGetProGp, not here.
    ''' </summary>
    Public Sub GetProGp(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable, ByVal Opt As Integer)

        Dim dtst As New DataSet
        Try

            dtst = Srv.fvGetProGp(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), m_BranchCode, Opt)
            Dttbl = dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Dtf is already a String and is not formatted, so the caller must supply it in the form
    ''' fvGetCashier expects. Only one date is taken, together with BillType and the current
    ''' m_BranchCode.
    ''' </summary>
    Public Sub GetCashier(ByVal Dtf As String, ByVal BillType As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetCashier(m_Constring, Dtf, BillType, m_BranchCode)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    ''' <summary>
    ''' Like GetSalesJournal, this sends raw Date values, time part included, plus the current
    ''' m_BranchCode.
    ''' </summary>
    Public Sub GetSalesManWise(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetSalesManWise(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Takes the branch code as a parameter instead of reading m_BranchCode, so a report for
    ''' another branch can be pulled without changing the shared setting. The server call takes
    ''' brcod before the two date strings, which are passed unformatted.
    ''' </summary>
    Public Sub GetDeptsalesdet(ByVal brcod As String, ByVal dtf As String, ByVal dtt As String, ByVal dept As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetDeptSalesdet(m_Constring, brcod, dtf, dtt, dept)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    ''' <summary>
    ''' Filters by the USR string instead of a branch; no branch code is sent for this summary.
    ''' </summary>
    Public Sub GetSalesSummary(ByVal Dtf As Date, ByVal Dtt As Date, ByVal USR As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetSalesSummary(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), USR)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub
    ''' <summary>
    ''' Same shape as GetSalesSummary: a formatted date range plus USR, and no branch code.
    ''' </summary>
    Public Sub Getcommission(ByVal Dtf As Date, ByVal Dtt As Date, ByVal USR As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetCommission(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), USR)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub

    ''' <summary>
    ''' Also a formatted date range plus USR with no branch code, routed to fvGetTfrSummary.
    ''' </summary>
    Public Sub GetTfrSummary(ByVal Dtf As Date, ByVal Dtt As Date, ByVal USR As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetTfrSummary(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), USR)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub

    ''' <summary>
    ''' Sends a single formatted date and an Integer Opt, with no branch code; Opt goes last in the
    ''' server call even though Dttbl comes before it here.
    ''' </summary>
    Public Sub GetORDERFORM(ByVal Dtf As Date, ByRef Dttbl As DataTable, ByVal Opt As Integer)

        Dim dtst As New DataSet
        Try

            dtst = Srv.fvRptvegord(m_Constring, Format(Dtf, "yyyy-MM-dd"), Opt)
            Dttbl = dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Opt is a String in this method, unlike the Integer Opt of GetProGp, and is sent after Brcod.
    ''' The branch comes from the Brcod parameter, not from m_BranchCode.
    ''' </summary>
    Public Sub GetRptGstpurchase(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal OPT As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPurchase(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, OPT)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    ''' <summary>
    ''' The GST report methods from here on follow one pattern: a formatted date range, a branch
    ''' code from the caller, and the first result table in Dttbl. They differ only in the Srv
    ''' method called and in any trailing selector argument.
    ''' </summary>
    Public Sub GetRptGstpret(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPret(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstsales(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstSales(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstsret(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstSret(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptdocuments(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstdocuments(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' A trailing Integer Opt is sent after Brcod, in addition to the date range.
    ''' </summary>
    Public Sub GetRptGstsalesgrid(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Opt As Integer)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstSalesgrid(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Opt)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Like the sales grid, this sends an Integer Opt after Brcod to fvGetRptcess.
    ''' </summary>
    Public Sub GetRptcess(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Opt As Integer)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptcess(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Opt)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptTRANS2(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptTRANS2(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    ''' <summary>
    ''' Opt is Optional with a default of an empty string. Callers that leave it out still send ""
    ''' in the last position of fvGetRptGstR1B2BPRET.
    ''' </summary>
    Public Sub GetRptGstR1B2Bpret(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, Optional ByVal Opt As String = "")
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1B2BPRET(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Opt)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1B2B(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1B2B(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    Public Sub GetRptEINVREG(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptEINVREG(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptB2BPURCHASE(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptB2BPURCHASE(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptANX1B2B(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptANX1B2B(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1CDNR(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1CDNR(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    ''' <summary>
    ''' The extra SC string goes after Brcod, as the last argument of the server call.
    ''' </summary>
    Public Sub GetRptGstR1CDNUR(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal SC As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1CDNUR(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, SC)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSN(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSN(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstPRODSALE(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPRODSALE(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstPRODPURCHSE(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPRODPURCHASE(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNNET(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNNET(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNOLD(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNOLD(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNCROLD(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNCROLD(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNPUROLD(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNPUROLD(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNPUR(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNPUR(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1HSNCR(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1HSNCR(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    ''' <summary>
    ''' Only the connection string and the formatted date range are sent; this method takes no
    ''' branch code.
    ''' </summary>
    Public Sub GetRptHSNVALIDATE(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptHSNVALIDATE(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"))
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub


    ''' <summary>
    ''' Cs goes after Brcod. GetRptANX1B2CS and GetRptGstR1B2CL below take the same Cs string in the
    ''' same position.
    ''' </summary>
    Public Sub GetRptGstR1B2CS(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Cs As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1B2CS(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Cs)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    Public Sub GetRptANX1B2CS(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Cs As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptANX1B2CS(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Cs)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstR1B2CL(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Cs As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstR1B2CL(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Cs)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    Public Sub GetRptGstSRETgrid(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstSRETGRID(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Opt here is a String and is sent last, after Brcod.
    ''' </summary>
    Public Sub GetRptGstPurchasegrid(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Opt As String)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPurchasegrid(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod, Opt)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetRptGstPretgrid(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetRptGstPretgrid(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Brcod)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' The Create methods return nothing and fill no table; any value the Srv call produces is
    ''' discarded. Success can only be inferred from the absence of a message box. Mfil is passed
    ''' through unchanged after the branch code.
    ''' </summary>
    Public Sub CreateGstSale(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String)


        Try

            ' Dates are formatted to yyyy-MM-dd strings exactly as in the query methods. This
            ' matters if this data is later read back through a matching Get method with the same
            ' range.
            Srv.fbCreateGstSales(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub
    Public Sub CreateGstSaleNET(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String)


        Try

            Srv.fbCreateGstSalesNET(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub
    Public Sub CreateANX1(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String)


        Try

            Srv.fbCreateANX1(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub
    Public Sub CreateCESS(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String)


        Try

            Srv.fbCreateCess(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try


    End Sub


    Public Sub CreateGstSRET(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String)

        Try
            Srv.fbCreateGstSRET(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Opt is sent after Mfil, so this server call takes six arguments, against five for the other
    ''' Create methods.
    ''' </summary>
    Public Sub CreateGstPurchase(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String, ByVal Opt As String)
        Try
            Srv.fbCreateGstPurchase(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil, Opt)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub CreateGstPret(ByVal Dtf As Date, ByVal Dtt As Date, ByVal brcod As String, ByVal Mfil As String, Optional ByVal Opt As String = "")
        Try
            Srv.fbCreateGstPret(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), brcod, Mfil)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Dates arrive as strings and are sent unformatted, so the caller is responsible for their
    ''' layout. Brcod comes from the caller.
    ''' </summary>
    Public Sub GetGstSREThead(ByVal Dtf As String, ByVal Dtt As String, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstSRETreghead(m_Constring, Dtf, Dtt, Brcod)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetGstSalehead(ByVal Dtf As String, ByVal Dtt As String, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstSalereghead(m_Constring, Dtf, Dtt, Brcod)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Sends only the connection string, with no date, branch or option filter. The rows returned
    ''' are whatever fvGetGstr2Missingours produces for that connection.
    ''' </summary>
    Public Sub GetGstr2MissingOurs(ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstr2Missingours(m_Constring)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetGstr2MatchingOurs(ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetMatchingOurs(m_Constring)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    ''' <summary>
    ''' dtf, dtt and opt are all strings, passed through in that order without formatting.
    ''' </summary>
    Public Sub GetGstr2MatchingOthers(ByVal dtf As String, ByVal dtt As String, ByVal opt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetMatchingOthers(m_Constring, dtf, dtt, opt)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetGstr2Unmatched(ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstr2Matched(m_Constring)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    Public Sub GetGstr2MissingTheirs(ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstr2MissingTheirs(m_Constring)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetGstPurchasehead(ByVal Dtf As String, ByVal Dtt As String, ByVal Brcod As String, ByRef Dttbl As DataTable, ByVal Opt As String)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstPurchasereghead(m_Constring, Dtf, Dtt, Brcod, Opt)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' No table is filled and nothing is returned here. The method calls fvGetGstR2head with the
    ''' connection string and brcod, keeps none of its result, and reports only exceptions, through
    ''' a message box.
    ''' </summary>
    Public Sub GetGstr2head(ByVal brcod As String)
        Try
            Srv.fvGetGstR2head(m_Constring, brcod)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    Public Sub GetGstPrethead(ByVal Dtf As String, ByVal Dtt As String, ByVal Brcod As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetGstPretreghead(m_Constring, Dtf, Dtt, Brcod)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Dates are unformatted strings, but the branch comes from m_BranchCode rather than a
    ''' parameter; the VAT methods below follow the same pattern.
    ''' </summary>
    Public Sub GetvatSalrethead(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatSalrethead(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetvatSalesreg(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatSalereg(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Looks up by a single Double Id, passed as-is, with no date or branch arguments.
    ''' </summary>
    Public Sub Getvatbilldet(ByVal Id As Double, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatSalebillDet(m_Constring, Id)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetvatSalesregDet(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatSaleregDet(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetvatSalretregDet(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatSalretregDet(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub

    ''' <summary>
    ''' Takes no filters; only m_Constring is sent, and the result is assigned to Dt.
    ''' </summary>
    Public Sub GetTAXTYPES(ByRef Dt As DataTable)

        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetTaxtypes(m_Constring)
            Dt = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try


    End Sub
    ''' <summary>
    ''' There is no Try here, so an exception from fbUpdSALDET propagates to the caller instead of
    ''' becoming a message box. Argument order differs from the query methods: the ID and values
    ''' come first and m_Constring last.
    ''' </summary>
    Public Sub Updsaldet(ByVal ID As Double, ByVal SD_PC As String, ByVal SD_PN As String, ByVal SD_QTY As Double, ByVal SD_SRT As Double, ByVal SD_TAXAMT As Double, ByVal SD_STPER As Double, ByVal SD_AMT As Double, ByVal SD_MRP As Double)

        ' The arguments are positional, so their order has to match fbUpdSALDET exactly. Swapping
        ' two Double values such as SD_SRT and SD_MRP would still compile but would store the
        ' wrong figures.
        Dim vb As Boolean = Srv.fbUpdSALDET(ID, SD_PC, SD_PN, SD_QTY, SD_SRT, SD_TAXAMT, SD_STPER, SD_AMT, SD_MRP, m_Constring)
        ' A False result shows a plain "Not updated" box and returns normally; a True result is
        ' silent. The caller gets no return value either way.
        If vb = False Then
            MsgBox("Not updated")
        End If


    End Sub

    Public Sub UpdsalHead(ByVal ID As Double, ByVal Amt As Double, ByVal tax As Double)


        ' Same pattern as Updsaldet: ID, Amt and tax are positional, m_Constring comes last, and
        ' an exception propagates because there is no Try.
        Dim vb As Boolean = Srv.fbUpdSALHEAD(ID, Amt, tax, m_Constring)
        If vb = False Then
            MsgBox("Not updated")
        End If


    End Sub
    ''' <summary>
    ''' Sends a single formatted date together with Code and USR, with no branch code.
    ''' </summary>
    Public Sub GetcounterBill(ByVal Dtf As Date, ByVal Code As String, ByVal USR As String, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try
            dtst = Srv.fvGetCounterBIlldetail(m_Constring, Format(Dtf, "yyyy-MM-dd"), Code, USR)
            Dttbl = dtst.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Function ADDCOUNTER(ByVal Usr As String, ByVal Dt As String, ByVal Amt As Double, ByVal Dif As Double) As Boolean
        ' The server result is turned into a String and then back into a Boolean. A Boolean True
        ' becomes "True" and then True. A numeric 0 becomes "0" and then False, and 1 becomes "1"
        ' and then True. Any string that is neither True/False nor numeric makes CBool throw
        ' InvalidCastException, which reaches the caller because there is no Try.
        Dim Vb As String = CStr(Srv.fbADD_COUNTERS(Usr, Dt, Amt, Dif, m_Constring))
        Return CBool(Vb)
    End Function
    ''' <summary>
    ''' Uses a formatted date range with the current m_BranchCode. Compare GetDeptsalesdet, which
    ''' takes the branch and unformatted date strings from the caller plus a department.
    ''' </summary>
    Public Sub Deptsales(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable)
        Dim dtst As New DataSet
        Try

            ' Like the other query methods, a failure here leaves Dttbl unchanged and shows only
            ' the exception message.
            dtst = Srv.fvGetRptDeptSales(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), m_BranchCode)
            Dttbl = dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub

End Class
