Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.sqlclient
Imports System.Convert
Imports System.Math
Imports System.Web
Partial Public Class ClassServer

    ''' <summary>
    ''' Exposes GST report and journal stored procedures as web operations, each taking a connection
    ''' string plus dates and codes as text. Grid methods build a SqlDataAdapter on the class-level
    ''' oConn_Main and let Fill open and close it, handing back a DataSet. Create methods run a
    ''' procedure for its side effects through a command on the connection from fvOpenConn_Main,
    ''' return True on success, and call fvCloseConn_Main in Finally on every path. Exceptions
    ''' raised inside each Try are caught, so callers see an empty or partial DataSet, or False,
    ''' instead of an exception. Where Opt is passed, "B" selects the BDT variant of a purchase
    ''' procedure.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRptGstSRETGRID(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        ' oDataset starts as an empty DataSet, so an error before Fill still returns an empty set
        ' rather than Nothing.
        Dim oDataset As New DataSet, oDataadapter As SqlDataAdapter
        Try
            ' The connection is stored in the shared oConn_Main and left closed; Fill opens it for
            ' the query and closes it again because it found it closed.
            oConn_Main = New SqlConnection(sConnStr)

            oDataadapter = New SqlDataAdapter("rpt_gstsretdetgrid", oConn_Main)
            oDataadapter.SelectCommand.CommandType = CommandType.StoredProcedure
            ' A timeout of zero means the command waits without limit, so a long date range cannot
            ' fail with a timeout.
            oDataadapter.SelectCommand.CommandTimeout = 0
            ' Dates travel as text of at most 10 characters; a longer string is cut to its first
            ' 10, and the procedure must parse whatever format the caller sends.
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            ' The branch parameter holds one character, so a Brcod of "AB" reaches the procedure
            ' as "A".
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If IsNothing(oDataadapter) = False Then
                oDataset = New DataSet
                ' Fill adds one table per result set the procedure returns, in the order returned,
                ' so callers find the grids by table position.
                oDataadapter.Fill(oDataset)
                oDataadapter.Dispose()
            End If


        Catch ex As Exception

            ' Err.Description carries the caught exception's message; after the box the method
            ' still returns oDataset, which may be empty or only partly filled.
            MsgBox(Err.Description)
        End Try

        Return (oDataset)
    End Function
    ''' <summary>
    ''' Returns purchase grid rows for the period and branch, choosing between two procedures by
    ''' Opt.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRptGstPurchasegrid(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal Opt As String) As DataSet
        Dim oDataset As New DataSet, oDataadapter As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            ' Only an Opt of exactly "B" selects the BDT procedure; any other value, an empty
            ' string included, uses the standard purchase grid.
            If Opt <> "B" Then
                oDataadapter = New SqlDataAdapter("rpt_gstPurdetgrid", oConn_Main)

            Else
                oDataadapter = New SqlDataAdapter("rpt_gstPurdetgridbdt", oConn_Main)
            End If
            oDataadapter.SelectCommand.CommandTimeout = 0
            oDataadapter.SelectCommand.CommandType = CommandType.StoredProcedure

            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If IsNothing(oDataadapter) = False Then
                oDataset = New DataSet
                oDataadapter.Fill(oDataset)
                oDataadapter.Dispose()
            End If


        Catch ex As Exception

            MsgBox(Err.Description)
        End Try

        Return (oDataset)
    End Function

    ''' <summary>
    ''' Returns purchase-return grid rows with the same timeout, parameter sizes and error behavior
    ''' as the sales-return grid.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstPretgrid(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDataset As New DataSet, oDataadapter As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)

            oDataadapter = New SqlDataAdapter("rpt_gstPretdetgrid", oConn_Main)
            oDataadapter.SelectCommand.CommandTimeout = 0
            oDataadapter.SelectCommand.CommandType = CommandType.StoredProcedure

            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod

            If IsNothing(oDataadapter) = False Then
                oDataset = New DataSet
                oDataadapter.Fill(oDataset)
                oDataadapter.Dispose()
            End If


        Catch ex As Exception

            MsgBox(Err.Description)
        End Try

        Return (oDataset)

    End Function

    ''' <summary>
    ''' Builds the sales journal for the period by running a procedure that returns no rows; the
    ''' only result is whether ExecuteNonQuery finished.
    ''' </summary>
    <WebMethod()> _
   Public Function fbCreateGstSales(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            ' The command uses the connection fvOpenConn_Main returns for this connection string,
            ' and fvCloseConn_Main in Finally runs after both success and failure.
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEGSTsaljou"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            ' Mfil is sent as text of up to 100 characters; anything longer is truncated before
            ' the procedure sees it.
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            ' This step runs only after a successful execution; when ExecuteNonQuery throws,
            ' control jumps straight to Catch.
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            ' The Catch has no Return, so after the message the function ends and yields False,
            ' the default Boolean value.
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Works exactly like fbCreateGstSales but runs the net sales journal procedure.
    ''' </summary>
    <WebMethod()> _
  Public Function fbCreateGstSalesNET(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEGSTNETsaljou"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Runs rpt_CREATEGSTsaljou with the same four parameters as fbCreateGstSales, so for equal
    ''' inputs both calls send identical requests to the same procedure.
    ''' </summary>
    <WebMethod()> _
   Public Function fbCreateb2bpurchase(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEGSTsaljou"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Runs rpt_CREATEANX1 with the same four parameters and the same True-or-False result rule as
    ''' the other create methods.
    ''' </summary>
    <WebMethod()> _
   Public Function fbCreateANX1(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEANX1"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    <WebMethod()> _
   Public Function fbCreateCess(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            ' The cess journal takes the same date, month-filter and branch parameters as the
            ' sales journal.
            oCmd.CommandText = "RPT_CREATEGSTCESSJOU"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Builds the sales-return journal; the timeout is set twice to the same zero value, which
    ''' leaves it unlimited.
    ''' </summary>
    <WebMethod()> _
    Public Function fbCreateGstSRET(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEGSTSRETjou"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Opt chooses the standard or BDT purchase journal procedure; with Opt "B" this call sends the
    ''' same request as fbCreateGstPurchaseBDT.
    ''' </summary>
    <WebMethod()> _
    Public Function fbCreateGstPurchase(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String, ByVal Opt As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            ' Only exactly "B" selects the BDT procedure; every other Opt value runs the standard
            ' purchase journal.
            If Opt <> "B" Then
                oCmd.CommandText = "rpt_CREATEGSTpurjou"
            Else
                oCmd.CommandText = "rpt_CREATEGSTpurjouBDT"

            End If

            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function
    ''' <summary>
    ''' Always runs the BDT purchase journal, matching fbCreateGstPurchase called with Opt "B".
    ''' </summary>
    <WebMethod()> _
  Public Function fbCreateGstPurchaseBDT(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0

            oCmd.CommandText = "rpt_CREATEGSTpurjouBDT"


            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Without the WebMethod attribute this function is not published as a web service operation
    ''' and can be called only from code in the program.
    ''' </summary>
    Public Function fbCreateGstPret(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Branch As String, ByVal Mfil As String) As Boolean
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sConnStr)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "rpt_CREATEGSTpretjou"
            oCmd.Parameters.Add("@DTF", SqlDbType.VarChar, 10).Value = FromDt
            oCmd.Parameters.Add("@DTT", SqlDbType.VarChar, 10).Value = ToDt
            oCmd.Parameters.Add("@mthfil", SqlDbType.VarChar, 100).Value = Mfil
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 1).Value = Branch
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Returns counter bill details for one day, one counter code and one user.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetCounterBIlldetail(ByVal sConnStr As String, ByVal FromDt As String, ByVal Code As String, ByVal USR As String) As DataSet
        Dim oDataset As New DataSet, oDataadapter As SqlDataAdapter
        ' No CommandTimeout is set on this query, so the ADO.NET default of 30 seconds applies.
        Try
            oConn_Main = New SqlConnection(sConnStr)

            oDataadapter = New SqlDataAdapter("get_counterdetails", oConn_Main)
            oDataadapter.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Only a single date is passed; @cr_cod takes up to 10 characters and @USR up to 15,
            ' and longer values are truncated.
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = FromDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@cr_cod", SqlDbType.VarChar, 10)).Value = Code
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@USR", SqlDbType.VarChar, 15)).Value = USR
            If IsNothing(oDataadapter) = False Then
                oDataset = New DataSet
                oDataadapter.Fill(oDataset)
                oDataadapter.Dispose()
            End If

        Catch ex As Exception

        End Try

        ' The empty Catch swallows every error, so a failed query looks like one that found
        ' nothing: the caller gets an empty or partly filled DataSet and no message.
        Return (oDataset)
    End Function
    ''' <summary>
    ''' Returns department sales for a branch and date range through the same adapter pattern as the
    ''' GST grids.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetRptDeptSales(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Dim oDataset As New DataSet, oDataadapter As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)

            oDataadapter = New SqlDataAdapter("RPT_DEPTSALES", oConn_Main)
            oDataadapter.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Here the branch code may be up to 15 characters, unlike the one-character @brcod
            ' elsewhere; it is added before the dates, which is harmless because stored procedure
            ' parameters are matched by name.
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@BRCOD", SqlDbType.VarChar, 15)).Value = Brcod
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oDataadapter.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            If IsNothing(oDataadapter) = False Then
                oDataset = New DataSet
                oDataadapter.Fill(oDataset)
                oDataadapter.Dispose()
            End If

        Catch ex As Exception


        End Try

        ' As with the counter details, errors leave no trace, and the caller receives whatever the
        ' DataSet held when the exception occurred.
        Return (oDataset)
    End Function

End Class
