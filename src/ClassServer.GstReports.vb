Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Xml.Serialization

Partial Public Class ClassServer
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Runs the stored procedure RPT_TFRREPORT for a date range and a user code and returns its
    ''' result sets as a DataSet. SqlDataAdapter.Fill opens the connection itself and closes it
    ''' again if it found it closed, so no explicit Open or Close is needed. Each result set becomes
    ''' its own table, named Table, Table1 and so on, and callers read them by position.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetTfrSummary(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal USR As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            ' oConn_Main is a field of the class, so every call replaces it with a new connection
            ' built from the caller's connection string.
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("RPT_TFRREPORT", oConn_Main)
            ' No CommandTimeout is set here, so the ADO.NET default of 30 seconds applies. The
            ' report methods below set 0 instead.
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure

            ' The dates travel as text of at most 10 characters. A longer value is cut to the
            ' parameter size before it reaches the server, so the caller's date text has to fit in
            ' 10 characters.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            ' The user code may hold up to 15 characters, and anything longer is truncated in the
            ' same way.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@COD", SqlDbType.VarChar, 15)).Value = USR

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception

        End Try
        ' If the catch ran, the caller still gets a DataSet: the empty one created at the top when
        ' the failure came before Fill. An empty report and a failed call therefore look the same
        ' from outside.
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches GST sales detail for a date range and one branch through rpt_gstsaledet. The methods
    ''' that follow share this shape: build the adapter, add the parameters, fill, dispose, and
    ''' return the DataSet. They differ mainly in the procedure name and the parameter list.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRptGstSales(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstsaledet", oConn_Main)
            ' A timeout of 0 lets the procedure run with no time limit, so long date ranges are
            ' not cut off after the default 30 seconds.
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            ' The branch code is sized to one character. A value such as "AB" reaches the
            ' procedure as "A".
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            ' After the message, execution falls through to return oDS. That is the empty DataSet
            ' from the top if Fill never completed.
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Follows the same pattern for GST sales returns through rpt_gstsretdet, with the same three
    ''' parameters, so one date range and branch serve both the sales and the returns reports.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRptGstSret(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstsretdet", oConn_Main)
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Builds the GST purchase register. OPT chooses between two procedures that take the same
    ''' three parameters.
    ''' </summary>
    <WebMethod()> _
      Public Function fvGetRptGstPurchase(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal OPT As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            ' Only an exact uppercase "B" selects rpt_gstpurdetBDT under VB's default binary
            ' string comparison. Any other value, including "b" or Nothing, which VB compares as
            ' an empty string, goes to rpt_gstpurdet.
            If OPT <> "B" Then
                oDA = New SqlDataAdapter("rpt_gstpurdet", oConn_Main)
            Else
                oDA = New SqlDataAdapter("rpt_gstpurdetBDT", oConn_Main)
            End If

            ' The timeout and parameters are set after the branch, so whichever procedure was
            ' chosen receives them identically.
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches GST purchase returns through rpt_gstpretdet, with the same parameters as the default
    ''' path of the purchase method above.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRptGstPret(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstpretdet", oConn_Main)
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches a grid-shaped GST sales detail through rpt_gstsaledetgrid. Only the date range and
    ''' branch are sent to the procedure.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetRptGstSalesgrid(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal OPt As Integer) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstsaledetgrid", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches cess detail through rpt_CESSDET, using the same date range and one-character branch
    ''' parameters as the other reports.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptcess(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal OPt As Integer) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_CESSDET", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod


            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches a GST documents report through RPT_GSTDOCUMENTS for a date range and branch.
    ''' </summary>
    <WebMethod()> _
      Public Function fvGetRptGstdocuments(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("RPT_GSTDOCUMENTS", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            ' The branch value is sent under the name @unit rather than @brcod. Stored procedure
            ' parameters bind by name, so this name must match the one the procedure declares.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@unit", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Runs rpt_TRANS2 over the same date range and branch parameters.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptTRANS2(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_TRANS2", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches the GSTR-1 B2B listing through rpt_gstr1B2B for a date range and branch.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetRptGstR1B2B(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstr1B2B", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod


            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches the e-invoice register through rpt_EINVREG for a date range and branch.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetRptEINVREG(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_EINVREG", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod


            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    <WebMethod()> _
    Public Function fvGetRptEwaybill(ByVal sConnStr As String, ByVal billno As String, ByVal Sfil As String, ByVal Ifil As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_Ewaybillnew", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            ' The bill number is sized to 25 characters. A longer number would be truncated and
            ' could then match a different bill or none.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@no", SqlDbType.VarChar, 25)).Value = billno
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@sfil", SqlDbType.VarChar, 100)).Value = Sfil
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@ifil", SqlDbType.VarChar, 100)).Value = Ifil
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@Unit", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Fetches B2B purchases through rpt_PURCHASEB2B for a date range and branch.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptB2BPURCHASE(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_PURCHASEB2B", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod


            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' Runs rpt_ANX1B2B over the same date range and branch parameters.
    ''' </summary>
    <WebMethod()> _
 Public Function fvGetRptANX1B2B(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_ANX1B2B", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod


            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    ''' <summary>
    ''' This method has no WebMethod attribute, so it is not exposed through the web service and can
    ''' be reached only by code that calls the class directly. When Opt is omitted, the method runs
    ''' rpt_gstr1B2BPRET.
    ''' </summary>
    Public Function fvGetRptGstR1B2BPRET(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, Optional ByVal Opt As String = "") As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            ' Only an exact "C" selects the CLAIM variant. Every other value, including a
            ' lowercase "c", runs rpt_gstr1B2BPRET, and both procedures receive the same
            ' parameters set below.
            If Opt = "C" Then
                oDA = New SqlDataAdapter("rpt_gstr1B2BPRETCLAIM", oConn_Main)
            Else
                oDA = New SqlDataAdapter("rpt_gstr1B2BPRET", oConn_Main)
            End If

            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function
    <WebMethod()> _
    Public Function fvGetRptGstR1CDNUR(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal SC As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("rpt_gstr1CDNUR", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            ' SC is sized to two characters, so a value such as "ABC" reaches the procedure as
            ' "AB".
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@SC", SqlDbType.VarChar, 2)).Value = SC
            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function

    ''' <summary>
    ''' Checks a fixed client name and password before it runs GET_TRANSPORT, which takes a single
    ''' name value.
    ''' </summary>
    <WebMethod()> _
    Public Function Get_TRANSPORT(ByVal sConnStr As String, ByVal NM As String, ByVal Wsname As String, ByVal Wpwd As String) As DataSet
        Dim oDS As New DataSet
        Dim oDA As SqlDataAdapter
        ' The VB Or operator evaluates both comparisons, and a mismatch in either returns Nothing
        ' before any connection is created. Callers therefore get Nothing for rejected
        ' credentials, but a DataSet, possibly empty, once the credentials are accepted.
        If Wsname <> "wsclient" Or Wpwd <> "<WEB_SERVICE_PASSWORD>" Then
            Return Nothing
        End If
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDA = New SqlDataAdapter("GET_TRANSPORT", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.CommandTimeout = 0

            ' NM is sized to 25 characters, and a longer name is truncated before the lookup.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@NM", SqlDbType.VarChar, 25)).Value = NM

            If Not IsNothing(oDA) Then
                oDS = New DataSet
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception

        End Try
        ' Database errors are caught with no action, so an accepted caller whose query failed
        ' receives the empty DataSet created at the top.
        Return oDS
    End Function
End Class
