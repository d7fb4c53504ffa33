Option Strict Off
Option Explicit On
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.Web.Services
Imports System.Web.Services.WebService
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports ADODB
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports Newtonsoft.Json.Linq
Imports System.Math
Partial Public Class ClassServer
    Inherits System.Web.Services.WebService

    <WebMethod()> _
    Public Function Add_TRANSPORT(ByVal NM As String, ByVal gstn As String, ByVal Wsname As String, ByVal Wpwd As String, ByVal sCons As String) As String

        Dim oCmd As New SqlClient.SqlCommand
        Add_TRANSPORT = "0"
        ' The name and the password must both match the fixed values. A mismatch on either one
        ' skips the database work entirely and returns the preset "0".
        If Wsname = "Brarinex" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Try
                ' The command uses whatever connection fvOpenConn_Main returns for sCons. The
                ' Finally block below hands that connection back through fvCloseConn_Main.
                oCmd.Connection = fvOpenConn_Main(sCons)
                oCmd.CommandType = CommandType.StoredProcedure
                ' A timeout of zero lets the procedure run with no client-side time limit, so a
                ' slow ADD_TRANSPORT call blocks this request until the server finishes.
                oCmd.CommandTimeout = 0
                oCmd.CommandText = "ADD_TRANSPORT"

                ' Variable-length parameters carry their declared size. A name longer than 25
                ' characters, or a gstn longer than 15, is cut to that length before the procedure
                ' sees it.
                oCmd.Parameters.Add("@NM", SqlDbType.VarChar, 25).Value = NM
                oCmd.Parameters.Add("@gstn", SqlDbType.VarChar, 15).Value = gstn

                oCmd.ExecuteNonQuery()
                ' Clearing happens only after a successful execute. On an exception control jumps
                ' past this line, and the command is dropped along with the local variable.
                oCmd.Parameters.Clear()
                ' "1" means only that ExecuteNonQuery returned without throwing. The number of
                ' affected rows is not checked.
                Add_TRANSPORT = "1"
            Catch ex As Exception
                ' Inside a Catch block, Err.Description carries the exception's message. The
                ' caller therefore receives the provider's text, such as an error raised by the
                ' procedure, in place of "1".
                Add_TRANSPORT = Err.Description
            Finally
                ' Runs on success and on failure alike, so the connection opened above is released
                ' even when the procedure throws. It never runs on the rejected-credentials path,
                ' because no connection was opened there.
                fvCloseConn_Main()
            End Try

        End If
    End Function


    ''' <summary>
    ''' Stores an e-way bill row through ADD_EWAYBILL and replies with a string, as Add_TRANSPORT
    ''' does. Unlike that method, it has no service-name or password check, so every call reaches
    ''' the database.
    ''' </summary>
    <WebMethod()> _
    Public Function Add_EWAYBILL(ByVal UNIT As Integer, ByVal EWNO As String, ByVal EWDT As String, ByVal EWVALID As String,
                                  ByVal REMark As String, ByVal BILLNO As String, ByVal BDT As String, ByVal TRA As String,
                                  ByVal gstn As String, ByVal LRN As String, ByVal LRDT As String, ByVal VEHNO As String, ByVal sCons As String) As String

        Dim oCmd As New SqlClient.SqlCommand
        ' The success path overwrites this preset with "1", and the Catch block overwrites it with
        ' the error text. The reply is therefore "1" or a message.
        Add_EWAYBILL = "0"

        Try

            ' The connection is opened as the first step inside Try, so a failure to connect is
            ' also reported through the error-text reply.
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandTimeout = 0
            oCmd.CommandText = "ADD_EWAYBILL"

            ' UNIT is the only typed value and goes to the server as an integer. Every date,
            ' number and code below travels as text and is interpreted by the procedure.
            oCmd.Parameters.Add("@unit", SqlDbType.Int).Value = UNIT
            oCmd.Parameters.Add("@no", SqlDbType.VarChar, 25).Value = EWNO
            ' The e-way bill date and validity fields allow 100 and 200 characters. By contrast,
            ' @bdt and @lrdt are capped at 10, so longer text in those two is cut to ten
            ' characters.
            oCmd.Parameters.Add("@dt", SqlDbType.VarChar, 100).Value = EWDT
            oCmd.Parameters.Add("@valid", SqlDbType.VarChar, 200).Value = EWVALID
            oCmd.Parameters.Add("@rem", SqlDbType.VarChar, 200).Value = REMark
            oCmd.Parameters.Add("@billno", SqlDbType.VarChar, 25).Value = BILLNO
            oCmd.Parameters.Add("@bdt", SqlDbType.VarChar, 10).Value = BDT

            oCmd.Parameters.Add("@tra", SqlDbType.VarChar, 25).Value = TRA
            ' The same 15-character gstn limit as Add_TRANSPORT applies here. A longer value is
            ' truncated, not rejected.
            oCmd.Parameters.Add("@gstn", SqlDbType.VarChar, 15).Value = gstn
            oCmd.Parameters.Add("@lrn", SqlDbType.VarChar, 25).Value = LRN
            oCmd.Parameters.Add("@lrdt", SqlDbType.VarChar, 10).Value = LRDT
            oCmd.Parameters.Add("@vehno", SqlDbType.VarChar, 25).Value = VEHNO
            ' For a stored procedure, SqlClient matches parameters by name. The order they were
            ' added in does not have to follow the procedure's declaration order.
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Add_EWAYBILL = "1"
        Catch ex As Exception
            Add_EWAYBILL = Err.Description
        Finally
            ' Called on both outcomes. On failure it runs after the Catch block has already stored
            ' the error text in the return value.
            fvCloseConn_Main()
        End Try


    End Function



    ''' <summary>
    ''' Runs rpt_gstr1CDNR for a from/to date pair and a one-character branch code and returns its
    ''' rows in a DataSet. The report methods below repeat these exact steps with a different
    ''' procedure name, so any change to the shared steps must be made in each of them.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1CDNR(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        ' Created up front so the function returns an empty DataSet rather than Nothing if
        ' building the adapter or its parameters throws.
        fvGetRptGstR1CDNR = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            ' Replaces the class-level oConn_Main with a new, unopened connection built from the
            ' caller's string. These report methods do not go through fvOpenConn_Main.
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            ' Fill opens a closed connection for its own duration and closes it again afterwards.
            ' That is why no explicit Open or Close appears in the report methods.
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1CDNR", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Zero removes the client-side timeout, which lets long report queries run to
            ' completion.
            oda.SelectCommand.CommandTimeout = 0
            ' Dates are passed as text of at most ten characters. Their format and parsing are
            ' left entirely to the procedure.
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            ' The branch code is a single character, so a longer value such as "AB" reaches the
            ' procedure as "A".
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                ' A fresh DataSet replaces the one made at entry, so the result holds only tables
                ' from this Fill.
                fvGetRptGstR1CDNR = New DataSet
                ' Each result set the procedure returns becomes its own table, named Table, Table1
                ' and so on in the order produced. Callers index the tables by that position.
                oda.Fill(fvGetRptGstR1CDNR)
                oda.Dispose()
            End If
        Catch ex As Exception
            ' The error text goes to MsgBox and is not passed back. The caller receives the
            ' DataSet as it stood: empty if the failure came before Fill, and possibly holding
            ' already loaded tables if Fill itself failed partway.
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSN with the date range and branch code. An error surfaces
    ''' only through the message box, so an empty DataSet can mean either no rows or a failure.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSN(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSN = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSN", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSN = New DataSet
                oda.Fill(fvGetRptGstR1HSN)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function


    ''' <summary>
    ''' The same sequence over Rpt_Gstprodsale. Its parameter names match the other report
    ''' procedures, so the three values bind by name in the same way.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstPRODSALE(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstPRODSALE = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("Rpt_Gstprodsale", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstPRODSALE = New DataSet
                oda.Fill(fvGetRptGstPRODSALE)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function


    ''' <summary>
    ''' The same sequence over Rpt_GstprodPURCHASE, with the same date range and single-character
    ''' branch code as its sales counterpart above.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstPRODPURCHASE(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstPRODPURCHASE = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("Rpt_GstprodPURCHASE", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstPRODPURCHASE = New DataSet
                oda.Fill(fvGetRptGstPRODPURCHASE)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNNET. Any shaping of the returned tables is decided inside
    ''' the procedure, not here.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNNET(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNNET = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNNET", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNNET = New DataSet
                oda.Fill(fvGetRptGstR1HSNNET)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNOLD, taking the same three values as fvGetRptGstR1HSN.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNOLD(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNOLD = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNOLD", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNOLD = New DataSet
                oda.Fill(fvGetRptGstR1HSNOLD)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNCROLD, with the date range and branch code bound as in
    ''' the methods above.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNCROLD(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNCROLD = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNCROLD", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNCROLD = New DataSet
                oda.Fill(fvGetRptGstR1HSNCROLD)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNPUROLD. Like each report method here, it reassigns the
    ''' shared oConn_Main field before filling.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNPUROLD(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNPUROLD = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNPUROLD", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNPUROLD = New DataSet
                oda.Fill(fvGetRptGstR1HSNPUROLD)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function


    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNPUR, taking the same from/to dates and one-character
    ''' branch code.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNPUR(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNPUR = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNPUR", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNPUR = New DataSet
                oda.Fill(fvGetRptGstR1HSNPUR)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' The same sequence over rpt_gstr1HSNCR, with the same three parameters bound by name.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1HSNCR(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        fvGetRptGstR1HSNCR = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1HSNCR", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            If Not IsNothing(oda) Then
                fvGetRptGstR1HSNCR = New DataSet
                oda.Fill(fvGetRptGstR1HSNCR)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    <WebMethod()> _
    Public Function fvGetRptHSNVALIDATE(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String) As DataSet
        fvGetRptHSNVALIDATE = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_hsnvalidate", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            If Not IsNothing(oda) Then
                fvGetRptHSNVALIDATE = New DataSet
                oda.Fill(fvGetRptHSNVALIDATE)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    <WebMethod()> _
    Public Function fvGetRptGstR1B2CS(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal Sc As String) As DataSet
        fvGetRptGstR1B2CS = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1B2CS", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            ' Sc is limited to two characters, so a longer value is cut to its first two before
            ' the procedure receives it.
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@SC", SqlDbType.VarChar, 2)).Value = Sc
            If Not IsNothing(oda) Then
                fvGetRptGstR1B2CS = New DataSet
                oda.Fill(fvGetRptGstR1B2CS)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Takes exactly the same four arguments as fvGetRptGstR1B2CS and differs only in calling
    ''' rpt_ANX1B2CS. A caller can pass identical values to both.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptANX1B2CS(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal Sc As String) As DataSet
        fvGetRptANX1B2CS = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_ANX1B2CS", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@SC", SqlDbType.VarChar, 2)).Value = Sc
            If Not IsNothing(oda) Then
                fvGetRptANX1B2CS = New DataSet
                oda.Fill(fvGetRptANX1B2CS)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Runs rpt_gstr1B2CL with the same four parameters and the same size limits as the B2CS
    ''' methods. Any result sets it returns are loaded as sequentially named tables.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRptGstR1B2CL(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal Sc As String) As DataSet
        fvGetRptGstR1B2CL = New DataSet
        Dim oda As SqlClient.SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oda = New SqlClient.SqlDataAdapter("rpt_gstr1B2CL", oConn_Main)
            oda.SelectCommand.CommandType = CommandType.StoredProcedure
            oda.SelectCommand.CommandTimeout = 0
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@brcod", SqlDbType.VarChar, 1)).Value = Brcod
            oda.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@SC", SqlDbType.VarChar, 2)).Value = Sc
            If Not IsNothing(oda) Then
                fvGetRptGstR1B2CL = New DataSet
                oda.Fill(fvGetRptGstR1B2CL)
                oda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Function

End Class
