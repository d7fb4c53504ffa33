Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports BrideMex.ClassFunctions
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Partial Public Class ClassServer

#Region "AddCode"
    ''' <summary>
    ''' Web methods for stock-related lookups, purchase and adjustment postings, and stock and
    ''' gross-profit reports, each reaching the database through a caller-supplied connection string
    ''' and a named stored procedure. Queries fill and return a DataSet from a SqlDataAdapter;
    ''' updates run a SqlCommand as a non-query and report success as a Boolean or an error string.
    ''' The shared field oConn_Main holds the latest connection: fvOpenConn_Main creates and opens
    ''' it, and fvCloseConn_Main closes whatever it points to at that moment. Several report methods
    ''' run a preparing procedure on an opened connection first, then read the prepared data with a
    ''' second procedure through a fresh adapter connection.
    ''' </summary>
    <WebMethod()> Public Function fvGetStockforPret(ByVal sCons As String, ByVal code As String, ByVal Sup As String) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            ' The connection is left closed here; SqlDataAdapter.Fill opens it for the call and
            ' closes it again, so no Finally is needed in this adapter-only pattern.
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_STOCKFORPRET", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@code").Value = code
            da.SelectCommand.Parameters.Add(New SqlParameter("@supcod", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@Supcod").Value = Sup
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            ' Rethrowing passes the original exception to the caller, so a failed lookup surfaces
            ' as a fault rather than as an empty DataSet.
            Throw
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Runs ADD_WRITEGRIDBILL for one code and stid and returns whatever result sets it produces;
    ''' the shape matches fvGetWritegridsret except for the procedure name.
    ''' </summary>
    <WebMethod()> Public Function fvGetWritegridbill(ByVal sCons As String, ByVal code As String, ByVal Stid As Double) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("ADD_WRITEGRIDBILL", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@code").Value = code
            ' The Double id travels as SQL Float, so whole-number ids such as 1024 arrive
            ' unchanged.
            da.SelectCommand.Parameters.Add(New SqlParameter("@stid", SqlDbType.Float, 15))
            da.SelectCommand.Parameters("@stid").Value = Stid
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        ' If an exception occurs before Fill, the caller gets the empty DataSet created at the
        ' top, not Nothing.
        Return Rs
    End Function

    ''' <summary>
    ''' Reads the offer rows for one id through GET_EXCOFFER; only the connection string and the id
    ''' are sent.
    ''' </summary>
    <WebMethod()> Public Function fvGetExchange(ByVal sCons As String, Stid As Double) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_EXCOFFER", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@id", SqlDbType.Float, 15))
            da.SelectCommand.Parameters("@id").Value = Stid
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Same flow as fvGetWritegridbill but against ADD_WRITEGRIDSRET, using the same code and stid
    ''' parameters.
    ''' </summary>
    <WebMethod()> Public Function fvGetWritegridsret(ByVal sCons As String, ByVal code As String, ByVal Stid As Double) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("ADD_WRITEGRIDSRET", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@code").Value = code
            da.SelectCommand.Parameters.Add(New SqlParameter("@stid", SqlDbType.Float, 15))
            da.SelectCommand.Parameters("@stid").Value = Stid
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Opens the shared connection, runs UPD_ADHOCTEMP as a non-query and returns True; any
    ''' exception yields False, and the Finally block closes the connection in either case.
    ''' </summary>
    <WebMethod()> Public Function fbAddAdhocktemp(ByVal sCons As String, ByVal Vouno As Double, ByVal Slno As Integer, ByVal Stid As Double) As Boolean
        Dim cmd As New SqlCommand
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "UPD_ADHOCTEMP"
            cmd.Parameters.Add("@vouno", SqlDbType.Float, 10).Value = Vouno
            cmd.Parameters.Add("@stid", SqlDbType.Float, 15).Value = Stid
            cmd.Parameters.Add("@sno", SqlDbType.Int, 5).Value = Slno
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            fbAddAdhocktemp = False
            MsgBox(Err.Description)
        Finally
            ' fvCloseConn_Main closes oConn_Main, which is the same connection opened at the top
            ' of this call because nothing in between reassigns it.
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Turns the XML text Ts into a ClassBilling object, then passes its fields and the text date
    ''' Dt to ADD_ADHOC; True means the procedure ran without raising an error.
    ''' </summary>
    <WebMethod()> Public Function fbAddAdhoc(ByVal Ts As String, ByVal sCons As String, Dt As String) As Boolean
        Dim obj As ClassBilling
        Dim cmd As New SqlCommand
        Dim oSerX As New XmlSerializer(GetType(ClassBilling))
        Dim oRdr As New StringReader(Ts)
        ' Deserialization happens before the Try, so malformed XML in Ts throws to the caller
        ' instead of returning False.
        obj = CType(oSerX.Deserialize(oRdr), ClassBilling)
        oRdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_ADHOC"
            cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            ' With an explicit size, SqlClient sends at most that many characters of a string
            ' value, so a branch code longer than 3 characters reaches the procedure cut to its
            ' first 3.
            cmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = obj.Brcod
            cmd.Parameters.Add("@PMCODE", SqlDbType.VarChar, 20).Value = obj.APmcod
            cmd.Parameters.Add("@batch", SqlDbType.VarChar, 15).Value = obj.Abatchno
            cmd.Parameters.Add("@exp", SqlDbType.VarChar, 4).Value = obj.Aexp
            cmd.Parameters.Add("@mrp", SqlDbType.Float, 13).Value = obj.Mrp
            cmd.Parameters.Add("@qty", SqlDbType.Float, 10).Value = obj.Aqty
            cmd.Parameters.Add("@ref", SqlDbType.VarChar, 15).Value = obj.Aref
            ' The Adjust value goes to the procedure as the integer @opt switch.
            cmd.Parameters.Add("@opt", SqlDbType.Int, 1).Value = obj.Adjust
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            fbAddAdhoc = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Runs get_acctemp for one voucher number and account base; the procedure's result sets land
    ''' in RsDet, which the caller passes by reference and which is replaced by a new DataSet on
    ''' each call.
    ''' </summary>
    <WebMethod()> Public Function fvGetacctemp(ByVal sCons As String, ByVal DVn As Double, Acbase As String, ByRef RsDet As DataSet) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("get_acctemp", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            da.SelectCommand.Parameters("@vn").Value = DVn
            da.SelectCommand.Parameters.Add(New SqlParameter("@acbase", SqlDbType.VarChar, 100))
            da.SelectCommand.Parameters("@acbase").Value = Acbase
            If Not IsNothing(da) Then
                RsDet = New DataSet
                da.Fill(RsDet)
                da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return Rs
    End Function

    <WebMethod()> Public Function fsUpdatePurchase(ByVal Ts As String, ByVal sCons As String, Usr As String, Decpos As Integer, Dt As String, Acpupro As String, Acbasepro As String) As String
        Dim obj As ClassGRct
        Dim cmd As New SqlCommand
        Dim oSerX As New XmlSerializer(GetType(ClassGRct))
        Dim oRdr As New StringReader(Ts)
        ' As in fbAddAdhoc, this runs before the Try, so bad XML throws to the caller.
        obj = CType(oSerX.Deserialize(oRdr), ClassGRct)
        oRdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "upd_purchase"
            cmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = obj.Trhvn
            cmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = obj.Trhbc
            cmd.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            cmd.Parameters.Add("@decpos", SqlDbType.Int, 5).Value = Decpos
            cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            ' Acpostdet is passed as an Xml parameter, so the server parses it as XML before the
            ' procedure body runs.
            cmd.Parameters.Add("@acpostdet", SqlDbType.Xml).Value = obj.Acpostdet
            cmd.Parameters.Add("@acpupro", SqlDbType.VarChar, 1000).Value = Acpupro
            cmd.Parameters.Add("@acbasepro", SqlDbType.VarChar, 1000).Value = Acbasepro
            ' The output parameter is the only channel the procedure has to report a message back;
            ' 1000 characters is the most it can return.
            Dim Err As New SqlParameter("@Err", SqlDbType.VarChar, 1000)
            Err.Direction = ParameterDirection.Output
            cmd.Parameters.Add(Err)
            cmd.ExecuteNonQuery()
            ' Clearing the collection detaches the parameters, but the Err object keeps the value
            ' it received, so reading it afterwards still works.
            cmd.Parameters.Clear()
            ' Convert.ToString turns a DBNull output into an empty string, so an empty result
            ' means the procedure left @Err unset.
            Return Convert.ToString(Err.Value)
        Catch ex As Exception
            fsUpdatePurchase = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "Report"

    ''' <summary>
    ''' Two-step report: RPT_crestocksum first prepares the stock summary for the date, option, item
    ''' list and branch, then RPT_stocksum, called with no parameters, reads the prepared rows into
    ''' the returned DataSet.
    ''' </summary>
    <WebMethod()> Public Function fvGetStockSum(ByVal Scon As String, ByVal Dt As String, ByVal Opt As String, ByVal List As String, ByVal Brcod As String) As DataSet
        Dim Rs As New DataSet
        Dim cmd As New SqlCommand
        Dim da As SqlDataAdapter
        Try
            cmd.Connection = fvOpenConn_Main(Scon)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "RPT_crestocksum"
            cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            cmd.Parameters.Add("@opt", SqlDbType.VarChar, 1).Value = Opt
            ' Apostrophes are stripped from the list before it goes to the Xml parameter; for
            ' example, an item named O'Neil is sent as ONeil.
            cmd.Parameters.Add("@List", SqlDbType.Xml).Value = Replace(List, "'", "")
            cmd.Parameters.Add("@Brcod", SqlDbType.VarChar, 3).Value = Brcod
            ' The preparing procedure has to finish before the read below, since RPT_stocksum
            ' receives no filter parameters of its own.
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' oConn_Main is pointed at a new connection for the adapter, so the connection opened
            ' above stays reachable only through cmd.Connection.
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_stocksum", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Closing through cmd.Connection instead of fvCloseConn_Main targets the connection
            ' actually opened for the preparing step, because oConn_Main was reassigned.
            If cmd.Connection IsNot Nothing Then cmd.Connection.Close()
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Single-call movement report: date range, branch, integer option and XML item list go to
    ''' rpt_prodmovement, and its result sets are returned.
    ''' </summary>
    <WebMethod()> Public Function fvGetProdmovement(ByVal Scon As String, ByVal Dtfr As String, ByVal Dtto As String, ByVal Brcod As String, Opt As Integer, List As String) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("rpt_prodmovement", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtf", SqlDbType.VarChar, 10))
            da.SelectCommand.Parameters("@Dtf").Value = Dtfr
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtt", SqlDbType.VarChar, 10))
            da.SelectCommand.Parameters("@Dtt").Value = Dtto
            da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3))
            da.SelectCommand.Parameters("@Brcod").Value = Brcod
            ' Unlike the report methods that take Opt as text, this option is sent as an integer.
            da.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.Int)).Value = Opt
            da.SelectCommand.Parameters.Add(New SqlParameter("@List", SqlDbType.Xml)).Value = List
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Same two-step flow as fvGetStockSum: RPT_crebatchstock prepares the batch stock data, then
    ''' RPT_batchstock reads it; the list goes to the Xml parameter without apostrophe stripping.
    ''' </summary>
    <WebMethod()> Public Function fvGetBatchStock(ByVal Scon As String, ByVal Dt As String, ByVal Opt As String, ByVal List As String, ByVal Brcod As String) As DataSet
        Dim Rs As New DataSet
        Dim cmd As New SqlCommand
        Dim da As SqlDataAdapter
        Try
            cmd.Connection = fvOpenConn_Main(Scon)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "RPT_crebatchstock"
            cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            cmd.Parameters.Add("@opt", SqlDbType.VarChar, 1).Value = Opt
            cmd.Parameters.Add("@List", SqlDbType.Xml).Value = List
            cmd.Parameters.Add("@Brcod", SqlDbType.VarChar, 3).Value = Brcod
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_batchstock", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            ' The exception is not rethrown, so the caller receives the DataSet as it stood when
            ' the error occurred, usually empty.
            MsgBox(ex.ToString)
        Finally
            If cmd.Connection IsNot Nothing Then cmd.Connection.Close()
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Two-step statement report: rpt_crestocstatement prepares data from the reference date, the
    ''' from and to dates, option, list and branch, then RPT_stockstatement returns it.
    ''' </summary>
    <WebMethod()> Public Function fvGetStockstatement(ByVal Scon As String, ByVal Dt As String, dtf As String, dtt As String, ByVal Opt As String, ByVal List As String, ByVal Brcod As String) As DataSet
        Dim Rs As New DataSet
        Dim cmd As New SqlCommand
        Dim da As SqlDataAdapter
        Try
            cmd.Connection = fvOpenConn_Main(Scon)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "rpt_crestocstatement"
            cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            cmd.Parameters.Add("@Dtf", SqlDbType.VarChar, 10).Value = dtf
            cmd.Parameters.Add("@Dtt", SqlDbType.VarChar, 10).Value = dtt
            cmd.Parameters.Add("@opt", SqlDbType.VarChar, 1).Value = Opt
            cmd.Parameters.Add("@List", SqlDbType.Xml).Value = List
            cmd.Parameters.Add("@Brcod", SqlDbType.VarChar, 3).Value = Brcod
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_stockstatement", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the connection opened for the preparing step; the adapter has already closed
            ' its own.
            If cmd.Connection IsNot Nothing Then cmd.Connection.Close()
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Gross-profit by bill for a date range and branch through RPT_GPBILL; the adapter opens and
    ''' closes its connection itself.
    ''' </summary>
    <WebMethod()> Public Function fvGetBillGp(ByVal Scon As String, Dtfr As String, Dtto As String, Brcod As String) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_GPBILL", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtf", SqlDbType.VarChar, 10)).Value = Dtfr
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtt", SqlDbType.VarChar, 10)).Value = Dtto
            da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return Rs
    End Function

    ''' <summary>
    ''' Gross-profit by product through RPT_GPPROD, with an integer option added to the same date
    ''' range and branch.
    ''' </summary>
    <WebMethod()> Public Function fvGetProGp(ByVal Scon As String, Dtfr As String, Dtto As String, Brcod As String, Opt As Integer) As DataSet
        Dim Rs As New DataSet
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_GPPROD", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtf", SqlDbType.VarChar, 10)).Value = Dtfr
            da.SelectCommand.Parameters.Add(New SqlParameter("@Dtt", SqlDbType.VarChar, 10)).Value = Dtto
            da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            da.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.Int, 1)).Value = Opt
            If Not IsNothing(da) Then
                Rs = New DataSet
                da.Fill(Rs)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return Rs
    End Function

#End Region

#Region "Connection"

    ''' <summary>
    ''' Replaces the shared oConn_Main with a new connection, opens it and returns it; an invalid
    ''' connection string or an unreachable server throws here, before any command runs.
    ''' </summary>
    Public Function fvOpenConn_Main(ByVal sCons As String) As SqlConnection
        oConn_Main = New SqlConnection(sCons)
        oConn_Main.Open()
        Return oConn_Main
    End Function

    ''' <summary>
    ''' Closes the connection currently held in oConn_Main and returns that reference; any
    ''' exception, including one from a field that is still Nothing, is swallowed, so callers in
    ''' Finally blocks never fail here.
    ''' </summary>
    Public Function fvCloseConn_Main() As SqlConnection
        Try
            oConn_Main.Close()
        Catch ex As Exception

        End Try
        Return oConn_Main
    End Function

#End Region
End Class
