Imports System
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Web.Services
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Imaging
Imports System.Drawing


Partial Public Class ClassServer
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Runs three stored procedures over the same date range and company code, in this order:
    ''' GET_CLAIMDATAHEADER fills the returned DataSet, GET_CLAIMDATADIAG fills RsDiag and
    ''' GET_CLAIMDATAPROD fills RsDet. Each block rethrows its error. If a later query fails, the
    ''' ByRef sets from earlier blocks have already been replaced when the exception reaches the
    ''' caller.
    ''' </summary>
    <WebMethod()> Function fvGetClaimtoSubmit(ByVal sCons As String, ByVal Dtf As String, ByVal Dtt As String, ByVal Inscom As String, ByRef RsDet As DataSet, ByRef RsDiag As DataSet) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()

        Try

            ' oConn_Main is a class-level field that the other methods also assign, and each block
            ' overwrites it with a new, unopened connection. SqlDataAdapter.Fill opens a closed
            ' connection itself and closes it again after reading, so no block calls Open or
            ' Close.
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_CLAIMDATAHEADER", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The range ends go as VarChar(10) text, not as SQL dates, so the text format the
            ' caller sends is exactly what the procedure receives. The company code allows up to
            ' 20 characters.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dtf
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = Dtt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@INSCOM", SqlDbType.VarChar, 20)).Value = Inscom
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                ' Fill adds one DataTable for each result set the procedure returns, named Table,
                ' Table1 and so on.
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace. A failure here stops the
            ' method before the diagnosis and product queries run.
            Throw
        End Try

        Try
            oConn_Main = New SqlConnection(sCons)
            ' The second pass sends the same three inputs to the diagnosis procedure.
            oDA = New SqlDataAdapter("GET_CLAIMDATADIAG", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dtf
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = Dtt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@INSCOM", SqlDbType.VarChar, 20)).Value = Inscom
            If Not IsNothing(oDA) Then
                ' A new DataSet is assigned before Fill, so RsDiag comes back as a different
                ' instance from any the caller passed in.
                RsDiag = New DataSet()
                oDA.Fill(RsDiag)
                oDA.Dispose()
            End If
        Catch ex As Exception
            Throw

        End Try

        Try
            oConn_Main = New SqlConnection(sCons)
            ' The third pass fills RsDet from the product procedure with the same date range and
            ' company.
            oDA = New SqlDataAdapter("GET_CLAIMDATAPROD", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dtf
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = Dtt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@INSCOM", SqlDbType.VarChar, 20)).Value = Inscom
            If Not IsNothing(oDA) Then
                RsDet = New DataSet()
                oDA.Fill(RsDet)
                oDA.Dispose()
            End If
        Catch ex As Exception
            Throw

        End Try

        ' Only the header rows are returned directly; diagnosis and product rows reach the caller
        ' through the ByRef parameters.
        Return oDS

    End Function

    ''' <summary>
    ''' Loads GET_CLAIMDATAPRODID rows as the return value and GET_CLAIMDATADIAGID rows into RsDiag,
    ''' both keyed by Salid and BIllno. The two steps handle errors differently. A failure in the
    ''' first shows a message box and leaves the returned DataSet empty, and the second query still
    ''' runs. The second rethrows its own errors.
    ''' </summary>
    <WebMethod()> Function fvGetClaimtoSubmitDetails(ByVal sCons As String, ByVal Salid As Double, ByVal BIllno As String, ByRef RsDiag As DataSet) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()

        Try

            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_CLAIMDATAPRODID", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Salid travels as Float to match the Double argument; the size 15 has no effect on a
            ' fixed-width type such as Float.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@SALID", SqlDbType.Float, 15)).Value = Salid
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = BIllno
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            ' Err.Description holds the message of the caught exception. Once the box is
            ' dismissed, execution continues with the diagnosis query.
            MsgBox(Err.Description)
        End Try

        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_CLAIMDATADIAGID", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Both procedures receive the same two keys, so the returned rows and RsDiag describe
            ' the same bill.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@SALID", SqlDbType.Float, 15)).Value = Salid
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = BIllno
            If Not IsNothing(oDA) Then
                RsDiag = New DataSet()
                oDA.Fill(RsDiag)
                oDA.Dispose()
            End If
        Catch ex As Exception
            Throw

        End Try

        Return oDS

    End Function
    ''' <summary>
    ''' Runs only the header query of fvGetClaimtoSubmit, with the same three parameters, for
    ''' callers that need no diagnosis or product rows. Unlike that method, an error here shows a
    ''' message box and returns an empty DataSet instead of throwing.
    ''' </summary>
    <WebMethod()> Function fvGetClaimtoSubmitHeader(ByVal sCons As String, ByVal Dtf As String, ByVal Dtt As String, ByVal Inscom As String) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()

        Try

            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_CLAIMDATAHEADER", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dtf
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = Dtt
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@INSCOM", SqlDbType.VarChar, 20)).Value = Inscom
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS

    End Function

#Region "Get Details from Authorization Request"

    ''' <summary>
    ''' Sends an XML document to GET_AUTHOCLINICXML and returns its result rows. The procedure also
    ''' reports nine values through output parameters, which are copied into the ByRef arguments
    ''' after Fill. Only sCons and Exml are used as inputs. The incoming values of Auid, Idpayer,
    ''' dtf, dtt and the other ByRef arguments are never sent, only overwritten.
    ''' </summary>
    <WebMethod()> Function fvGetAuthoClinicfromXml(ByVal sCons As String, ByRef Auid As String, ByRef Idpayer As String,
                                                   ByRef dtf As String, ByRef dtt As String, ByVal Exml As String,
                                                   ByRef SendId As String, ByRef Reccount As Integer, ByRef Trndt As String, ByRef Result As String, ByRef Comment As String) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        ' These parameters are kept in locals as well as in the collection, so their Value can be
        ' read back once the procedure has run. cltrcount holds the @SENDERID parameter, not a
        ' count.
        Dim cltrcount As New SqlParameter()
        Dim resreccount As New SqlParameter()
        Dim resresult As New SqlParameter()
        Dim resauid As New SqlParameter()
        Dim residpayer As New SqlParameter()
        Dim resstart As New SqlParameter()
        Dim resend As New SqlParameter
        Dim rescomment As New SqlParameter()

        Dim Trn As New SqlParameter()
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_AUTHOCLINICXML", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The text is sent as SqlDbType.Xml, so text that is not well-formed XML is rejected
            ' by the server and Fill throws.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Exml
            cltrcount = New SqlParameter("@SENDERID", SqlDbType.VarChar, 20)
            cltrcount.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(cltrcount)

            Trn = New SqlParameter("@Trndt", SqlDbType.VarChar, 20)
            Trn.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(Trn)

            ' The size on an Int parameter is ignored. On the VarChar outputs the size sets how
            ' much text can come back, for example up to 1000 characters for @comment and 100 for
            ' @auid.
            resreccount = New SqlParameter("@reccount", SqlDbType.Int, 5)
            resreccount.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resreccount)

            resresult = New SqlParameter("@result", SqlDbType.VarChar, 20)
            resresult.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resresult)

            resauid = New SqlParameter("@auid", SqlDbType.VarChar, 100)
            resauid.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resauid)

            residpayer = New SqlParameter("@idpayer", SqlDbType.VarChar, 20)
            residpayer.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(residpayer)

            resstart = New SqlParameter("@start", SqlDbType.VarChar, 20)
            resstart.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resstart)

            resend = New SqlParameter("@end", SqlDbType.VarChar, 20)
            resend.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resend)

            rescomment = New SqlParameter("@comment", SqlDbType.VarChar, 1000)
            rescomment.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(rescomment)

            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                ' Output parameter values only become available once the data reader is closed.
                ' Fill closes it when it finishes, which is why every read comes after this call.
                oDA.Fill(oDS)
                SendId = Convert.ToString(cltrcount.Value())
                ' @reccount goes through Convert.ToInt64 and then CInt. If the procedure leaves it
                ' NULL, Convert.ToInt64 of DBNull throws and the catch shows the message. The
                ' filled DataSet is still returned, SendId is already set, and the ByRef arguments
                ' below keep the caller's values. Convert.ToString turns DBNull into an empty
                ' string, so the string reads do not throw.
                Reccount = CInt(Convert.ToInt64(resreccount.Value()))
                Trndt = Convert.ToString(Trn.Value())
                Result = Convert.ToString(resresult.Value())
                Auid = Convert.ToString(resauid.Value())
                Idpayer = Convert.ToString(residpayer.Value())
                dtf = Convert.ToString(resstart.Value())
                dtt = Convert.ToString(resend.Value())
                Comment = Convert.ToString(rescomment.Value())
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS

    End Function

    <WebMethod()> Function fvGetAuthoPresfromXml(ByVal sCons As String, ByRef Memid As String, ByRef Emiid As String, ByRef Cliid As String, ByRef Auid As String, ByRef Idpayer As String,
                                                 ByRef dtf As String, ByRef dtt As String, ByVal Exml As String, ByRef SendId As String,
                                                 ByRef Reccount As Integer, ByRef Trndt As String, ByRef Result As String, ByRef Comment As String) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        Dim cltrcount As New SqlParameter()
        Dim resreccount As New SqlParameter()
        Dim resresult As New SqlParameter()
        Dim resauid As New SqlParameter()
        Dim residpayer As New SqlParameter()
        Dim resstart As New SqlParameter()
        Dim resend As New SqlParameter
        Dim rescomment As New SqlParameter()
        Dim resmemid As New SqlParameter()
        Dim resclientid As New SqlParameter()
        Dim resefacilityid As New SqlParameter()
        Dim Trn As New SqlParameter()

        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_AUTHOPRESXML", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Exml
            cltrcount = New SqlParameter("@SENDERID", SqlDbType.VarChar, 20)
            cltrcount.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(cltrcount)
            Trn = New SqlParameter("@Trndt", SqlDbType.VarChar, 20)
            Trn.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(Trn)
            resreccount = New SqlParameter("@reccount", SqlDbType.Int, 5)
            resreccount.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resreccount)

            resresult = New SqlParameter("@result", SqlDbType.VarChar, 20)
            resresult.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resresult)

            resauid = New SqlParameter("@auid", SqlDbType.VarChar, 100)
            resauid.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resauid)

            residpayer = New SqlParameter("@idpayer", SqlDbType.VarChar, 20)
            residpayer.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(residpayer)

            resstart = New SqlParameter("@start", SqlDbType.VarChar, 20)
            resstart.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resstart)

            resend = New SqlParameter("@end", SqlDbType.VarChar, 20)
            resend.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resend)

            rescomment = New SqlParameter("@comment", SqlDbType.VarChar, 1000)
            rescomment.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(rescomment)
            ' @MEMID allows 20 characters; @CLIID and @EMIID allow 25.
            resmemid = New SqlParameter("@MEMID", SqlDbType.VarChar, 20)
            resmemid.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resmemid)
            resclientid = New SqlParameter("@CLIID", SqlDbType.VarChar, 25)
            resclientid.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resclientid)
            resefacilityid = New SqlParameter("@EMIID", SqlDbType.VarChar, 25)
            resefacilityid.Direction = ParameterDirection.Output
            oDA.SelectCommand.Parameters.Add(resefacilityid)

            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                SendId = Convert.ToString(cltrcount.Value())
                Reccount = CInt(Convert.ToInt64(resreccount.Value()))
                Trndt = Convert.ToString(Trn.Value())
                Result = Convert.ToString(resresult.Value())
                Auid = Convert.ToString(resauid.Value())
                Idpayer = Convert.ToString(residpayer.Value())
                dtf = Convert.ToString(resstart.Value())
                dtt = Convert.ToString(resend.Value())
                Comment = Convert.ToString(rescomment.Value())
                Memid = Convert.ToString(resmemid.Value())
                ' Emiid is read from resefacilityid, which holds @EMIID, and Cliid from
                ' resclientid, which holds @CLIID. The local names do not follow the parameter
                ' names, so keep these pairings when editing.
                Emiid = Convert.ToString(resefacilityid.Value())
                Cliid = Convert.ToString(resclientid.Value())
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS

    End Function
    <WebMethod()> Function fvGetAuthorizedPmcode(ByVal sCons As String, ByVal Id As String, ByVal Slno As Integer) As String

        Dim oCmd_Main As New SqlCommand
        Dim pmcode As String

        Try
            ' fvOpenConn_Main supplies the connection here. The Finally block calls
            ' fvCloseConn_Main whether the command succeeds or fails.
            oCmd_Main.Connection = fvOpenConn_Main(sCons)
            oCmd_Main.CommandType = CommandType.StoredProcedure
            oCmd_Main.CommandText = "GET_AUTHORIZEDPRESID"
            oCmd_Main.Parameters.Add(New SqlParameter("@ID", SqlDbType.VarChar, 200)).Value = Id
            oCmd_Main.Parameters.Add(New SqlParameter("@SLNO", SqlDbType.Int, 5)).Value = Slno

            Dim resPMCODE As New SqlParameter("@PMCODE", SqlDbType.VarChar, 20)
            resPMCODE.Direction = ParameterDirection.Output
            oCmd_Main.Parameters.Add(resPMCODE)

            oCmd_Main.ExecuteNonQuery()
            ' Clearing detaches the parameters from the command, but resPMCODE keeps its Value, so
            ' the next line can still read it.
            oCmd_Main.Parameters.Clear()

            ' Convert.ToString turns a DBNull output into "", so an empty result means either no
            ' code or, through the catch below, a failure.
            pmcode = Convert.ToString(resPMCODE.Value())

        Catch ex As Exception
            pmcode = ""
        Finally
            fvCloseConn_Main()
        End Try

        Return pmcode

    End Function
#End Region


    ''' <summary>
    ''' Loads three result sets keyed by the same number DVn. Rows from get_erxrequesth are
    ''' returned, GET_ERXREQUESTDIAG rows go to RsDet and GET_ERXMEDICINES rows go to RsItem. The
    ''' first query shows errors in a message box and carries on. The other two rethrow.
    ''' </summary>
    <WebMethod()> Function fvGetErxRequest(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet, ByRef RsItem As DataSet) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()

        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("get_erxrequesth", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The first procedure names its key @erx_vn and the other two @vno, but all three
            ' receive the same DVn as a Float. The size 10 has no effect on that type.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@erx_vn", SqlDbType.Float, 10))
            oDA.SelectCommand.Parameters("@erx_vn").Value = DVn
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_ERXREQUESTDIAG", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            oDA.SelectCommand.Parameters("@vno").Value = DVn
            If Not IsNothing(oDA) Then
                RsDet = New DataSet()
                oDA.Fill(RsDet)
                oDA.Dispose()
            End If
        Catch ex As Exception
            ' Failures of the second and third queries propagate to the caller, unlike the first.
            Throw
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_ERXMEDICINES", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            oDA.SelectCommand.Parameters("@vno").Value = DVn
            If Not IsNothing(oDA) Then
                RsItem = New DataSet()
                oDA.Fill(RsItem)
                oDA.Dispose()
            End If
        Catch ex As Exception
            Throw

        End Try


        Return oDS

    End Function

    ''' <summary>
    ''' get_ordtemp takes no parameters, so the adapter runs with an empty collection. On error the
    ''' message box shows and an empty DataSet is returned.
    ''' </summary>
    <WebMethod()> Function fvGetOrdTemp(ByVal sCons As String) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("get_ordtemp", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS

    End Function

    <WebMethod()> Function fvGetAdhocupdate(ByVal sCons As String, ByVal DVn As Double) As DataSet

        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("get_adhocupdate", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            oDA.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS

    End Function
    ''' <summary>
    ''' Calls GET_STOCKFORBILLING with an item code of up to 15 characters, an option number and a
    ''' stock id. Its parameter shapes are the same as fvGetStockforREPACK, which differs only in
    ''' the procedure name.
    ''' </summary>
    <WebMethod()> Function fvGetStockforbilling(ByVal sCons As String, ByVal code As String, ByVal Opt As Integer, ByVal id As Double) As DataSet
        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_STOCKFORBILLING", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            oDA.SelectCommand.Parameters("@code").Value = code
            ' @opt is an Int, so the size 1 is ignored, and an Opt of 12 still arrives as 12
            ' rather than being cut to one digit.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.Int, 1))
            oDA.SelectCommand.Parameters("@opt").Value = Opt
            ' @stid is added and given its value in a single statement, while the other two take
            ' separate steps; the result is the same.
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@stid", SqlDbType.Float, 16)).Value = id
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function

    <WebMethod()> Function fvGetStockforREPACK(ByVal sCons As String, ByVal code As String, ByVal Opt As Integer, ByVal id As Double) As DataSet
        Dim oDA As SqlDataAdapter
        Dim oDS As New DataSet()
        Try
            oConn_Main = New SqlConnection(sCons)
            oDA = New SqlDataAdapter("GET_STOCKFORREPACK", oConn_Main)
            oDA.SelectCommand.CommandType = CommandType.StoredProcedure
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            oDA.SelectCommand.Parameters("@code").Value = code
            oDA.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.Int, 1))
            oDA.SelectCommand.Parameters("@opt").Value = Opt

            oDA.SelectCommand.Parameters.Add(New SqlParameter("@stid", SqlDbType.Float, 16)).Value = id
            If Not IsNothing(oDA) Then
                oDS = New DataSet()
                oDA.Fill(oDS)
                oDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDS
    End Function


End Class
