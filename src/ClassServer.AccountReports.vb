Imports System.Web.Services
Imports System.Data.SqlClient
Partial Public Class ClassServer


    <WebMethod()> Public Function fvGetBsheet(ByVal sConnStr As String, ByVal C As Integer, ByVal ACDTF As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal GRPCOD As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetBsheet = RsTmp
        Try
            ' oConn_Main is replaced with a fresh, unopened connection; SqlDataAdapter.Fill opens
            ' a closed connection itself and closes it again when done, so this path needs no open
            ' or close call.
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("rpt_Wbsheet", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@ACDTF", SqlDbType.VarChar, 10)).Value = ACDTF
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@CUM", SqlDbType.Int, 2)).Value = C
            ' SqlClient sends at most the declared size for a variable-length parameter, so a
            ' branch code such as ABCD reaches the procedure as ABC.
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@GRPCOD", SqlDbType.VarChar, 8000)).Value = GRPCOD
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                ' Fill adds one DataTable per result set, named Table, Table1 and so on, so
                ' callers must take them in the order the procedure returns them.
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception

            ' A bare Throw passes the original exception on with its stack trace intact.
            Throw

        End Try
        Return RsTmp
    End Function

    <WebMethod()> Public Function fvGetJV(ByVal sCons As String, ByVal DVn As Double, ByVal Comp As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim cmd As New SqlCommand
        Dim RsTmp As New DataSet
        fvGetJV = RsTmp
        Try
            oConn_Main = New SqlConnection(sCons)
            oCmd = New SqlDataAdapter("GET_JVDET", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            ' DVn is sent as SQL float, matching the Double it arrives as, so the voucher number
            ' is never turned into text.
            oCmd.SelectCommand.Parameters.Item("@vno").Value = DVn
            ' A CommandTimeout of 0 lets the query run with no time limit.
            oCmd.SelectCommand.CommandTimeout = 0
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()

            End If
        Catch ex As Exception
            Throw

        End Try
        Try

            ' This step uses the connection from fvOpenConn_Main rather than the adapter's, and
            ' the Finally block closes it through fvCloseConn_Main whether or not the call
            ' succeeds.
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_HASHCOL"
            cmd.Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "05"
            cmd.Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
            cmd.Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
            cmd.Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "1"

            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()

        Catch ex As Exception
            ' The DataSet already holds the loaded rows at this point, so a caller cannot tell
            ' from the result whether ADD_HASHCOL ran.
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return RsTmp
    End Function


    <WebMethod()> Public Function fvGetLastJV(ByVal sCons As String) As Double
        Dim cmd As New SqlCommand
        Dim last As SqlParameter
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "get_LASTJVVOU"
            last = New SqlParameter("@vouno", SqlDbType.Float)
            last.Direction = ParameterDirection.Output
            cmd.CommandTimeout = 0
            cmd.Parameters.Add(last)
            cmd.ExecuteNonQuery()
            ' Clearing the collection after the call still leaves the value readable, because last
            ' keeps its own reference to the parameter.
            cmd.Parameters.Clear()
            fvGetLastJV = Convert.ToDouble(last.Value)
        Catch ex As Exception
            fvGetLastJV = 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function


    <WebMethod()> Public Function fvGetLastRctVou(ByVal sCons As String) As Double
        Dim cmd As New SqlCommand
        Dim last As SqlParameter
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "get_LASTRCTVOU"
            last = New SqlParameter("@vouno", SqlDbType.Float)
            last.Direction = ParameterDirection.Output
            cmd.CommandTimeout = 0
            cmd.Parameters.Add(last)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            fvGetLastRctVou = Convert.ToDouble(last.Value)
        Catch ex As Exception
            fvGetLastRctVou = 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Same shape again, against get_LASTSVVOU, with 0 standing for both an error and a NULL
    ''' result.
    ''' </summary>
    <WebMethod()> Public Function fvGetLastSV(ByVal sCons As String) As Double
        Dim cmd As New SqlCommand
        Dim last As SqlParameter
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "get_LASTSVVOU"
            last = New SqlParameter("@vouno", SqlDbType.Float)
            last.Direction = ParameterDirection.Output
            cmd.CommandTimeout = 0
            cmd.Parameters.Add(last)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            fvGetLastSV = Convert.ToDouble(last.Value)
        Catch ex As Exception
            fvGetLastSV = 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function



    ''' <summary>
    ''' Runs RPT_WLEDGERNEW over the text dates FromDt to ToDt for branch Brcod and account codes Cf
    ''' to Ct of up to 15 characters each; errors are rethrown.
    ''' </summary>
    <WebMethod()> Public Function fvGetLEDGERNEW(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByRef Brcod As String, ByVal Cf As String, ByVal Ct As String, ByVal sort As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetLEDGERNEW = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("RPT_WLEDGERNEW", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@CF", SqlDbType.VarChar, 15)).Value = Cf
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@CT", SqlDbType.VarChar, 15)).Value = Ct
            ' @SORT holds one character, so only the first character of sort reaches the
            ' procedure.
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@SORT", SqlDbType.VarChar, 1)).Value = sort
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsTmp
    End Function

    ''' <summary>
    ''' Runs get_HQCLIOPB for branch sBrcod at date Dt. Unlike the report calls, the date goes as a
    ''' typed DateTime, so no text format is involved; errors are rethrown.
    ''' </summary>
    <WebMethod()> Public Function fvGetOpb(ByVal sConnStr As String, ByVal Dt As Date, ByVal sBrcod As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetOpb = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("get_HQCLIOPB", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@brcod", SqlDbType.VarChar, 3)).Value = sBrcod
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@dt", SqlDbType.DateTime)).Value = Dt
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsTmp
    End Function


    <WebMethod()> Public Function fvGetPNL(ByVal sConnStr As String, ByVal C As Integer, ByVal FromDt As String, ByVal ToDt As String, ByRef Brcod As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetPNL = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("rpt_wpl", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@CUM", SqlDbType.Int, 2)).Value = C
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsTmp
    End Function

    ''' <summary>
    ''' Returns the head rows of voucher DVn from GET_RCTVOUHEAD and hands back its detail rows from
    ''' GET_RCTVOUDET through RsDet, then records an ADD_HASHCOL entry with type code "01". A
    ''' failure in either load is rethrown, so RsDet is replaced only after the head load has
    ''' succeeded; an ADD_HASHCOL failure shows a message box and both DataSets still come back.
    ''' </summary>
    <WebMethod()> Public Function fvGetRctVou(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet, ByVal Comp As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim cmd As New SqlCommand
        Dim RsTmp As New DataSet
        fvGetRctVou = RsTmp
        Try
            oConn_Main = New SqlConnection(sCons)
            oCmd = New SqlDataAdapter("GET_RCTVOUHEAD", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            oCmd.SelectCommand.Parameters.Item("@vno").Value = DVn
            oCmd.SelectCommand.CommandTimeout = 0
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()

            End If
        Catch ex As Exception
            Throw

        End Try
        Try
            'Get Detail also 
            oConn_Main = New SqlConnection(sCons)
            ' A second connection object replaces oConn_Main for the detail load; this adapter
            ' sets no CommandTimeout, so it keeps the 30-second default while the head query has
            ' no limit.
            oCmd = New SqlDataAdapter("GET_RCTVOUDET", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            oCmd.SelectCommand.Parameters.Item("@vno").Value = DVn
            If Not IsNothing(oCmd) Then
                RsDet = New DataSet
                oCmd.Fill(RsDet)
                oCmd.Dispose()
            End If

        Catch ex As Exception
            Throw
        End Try

        Try

            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_HASHCOL"
            cmd.Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "01"
            cmd.Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
            cmd.Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
            cmd.Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "1"

            cmd.ExecuteNonQuery()


            cmd.Parameters.Clear()

        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return RsTmp
    End Function
    ''' <summary>
    ''' Loads the rows of voucher DVn through GET_SVDET with no time limit and rethrows any error.
    ''' Unlike fvGetJV and fvGetRctVou, it makes no ADD_HASHCOL call.
    ''' </summary>
    <WebMethod()> Public Function fvGetSV(ByVal sCons As String, ByVal DVn As Double, ByVal Comp As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        Dim cmd As New SqlCommand
        fvGetSV = RsTmp
        Try
            oConn_Main = New SqlConnection(sCons)
            oCmd = New SqlDataAdapter("GET_SVDET", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            oCmd.SelectCommand.Parameters.Item("@vno").Value = DVn
            oCmd.SelectCommand.CommandTimeout = 0
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()

            End If
        Catch ex As Exception
            Throw

        End Try

        Return RsTmp

    End Function
    ''' <summary>
    ''' Runs RPT_UNADJPAY for code COD and branch Brcod over the text dates FromDt to ToDt. Errors
    ''' go to a message box instead of the caller, and the DataSet is returned as it stands.
    ''' </summary>
    <WebMethod()> Public Function fvGetUNADJPAY(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal COD As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetUNADJPAY = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("RPT_UNADJPAY", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@COD", SqlDbType.VarChar, 15)).Value = COD
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsTmp
    End Function

    ''' <summary>
    ''' Mirrors fvGetUNADJPAY against RPT_UNADJRCT, with the same parameters and the same
    ''' message-box handling of errors.
    ''' </summary>
    <WebMethod()> Public Function fvGetUNADJRCT(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal COD As String) As DataSet

        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetUNADJRCT = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("RPT_UNADJRCT", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@COD", SqlDbType.VarChar, 15)).Value = COD
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsTmp
    End Function



    <WebMethod()> Public Function fvGetDayBook4(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByRef Brcod As String, ByVal CASHCOD As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetDayBook4 = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("RPT_DAYBOOK", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@CASHCOD", SqlDbType.VarChar, 15)).Value = CASHCOD
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsTmp
    End Function

    <WebMethod()> Public Function fvGetTb(ByVal sConnStr As String, ByVal C As Integer, ByVal Acs As String, ByVal FromDt As String, ByVal ToDt As String, ByRef Brcod As String, ByVal G As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetTb = RsTmp
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oCmd = New SqlDataAdapter("rpt_Wtb", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@TBACDTF", SqlDbType.VarChar, 10)).Value = Acs
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@TBDTF", SqlDbType.VarChar, 10)).Value = FromDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@TBDTT", SqlDbType.VarChar, 10)).Value = ToDt
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@TBBRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@TBCUM", SqlDbType.Int, 2)).Value = C
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@GRPCOD", SqlDbType.VarChar, 8000)).Value = G

            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsTmp
    End Function

    ''' <summary>
    ''' Returns the rows of GET_taxtyp, which takes no parameters and runs with no time limit. The
    ''' empty Catch means any error leaves the caller with the DataSet as it stands, usually empty,
    ''' and no message at all.
    ''' </summary>
    <WebMethod()> Public Function fvGetTaxtypes(ByVal sCons As String) As DataSet
        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        fvGetTaxtypes = RsTmp
        Try
            oConn_Main = New SqlConnection(sCons)
            oCmd = New SqlDataAdapter("GET_taxtyp", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.CommandTimeout = 0
            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()

            End If
        Catch ex As Exception


        End Try
        Return RsTmp
    End Function

    <WebMethod()> Public Function fvGetHashColgrid(ByVal sCons As String, ByVal DVn As Double, ByVal Vtyp As String, ByVal Comp As String, ByVal Sno As Integer) As DataSet

        Dim oCmd As SqlDataAdapter
        Dim RsTmp As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)

            oCmd = New SqlDataAdapter("GET_HASHCOL", oConn_Main)
            oCmd.SelectCommand.CommandType = CommandType.StoredProcedure
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@VTYP", SqlDbType.VarChar, 2))
            oCmd.SelectCommand.Parameters.Item("@VTYP").Value = Vtyp
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            oCmd.SelectCommand.Parameters.Item("@vn").Value = DVn
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@COMP", SqlDbType.VarChar, 50))
            oCmd.SelectCommand.Parameters.Item("@COMP").Value = Comp
            oCmd.SelectCommand.Parameters.Add(New SqlParameter("@COSN", SqlDbType.Int, 5))
            oCmd.SelectCommand.Parameters.Item("@COSN").Value = Sno

            oCmd.SelectCommand.CommandTimeout = 0

            If Not IsNothing(oCmd) Then
                RsTmp = New DataSet
                oCmd.Fill(RsTmp)
                oCmd.Dispose()

            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsTmp

    End Function


    ''' <summary>
    ''' Saves a record described by the XML text Ts through ADD_PROFIT, reading Prcod, Prnm, Prsn
    ''' and PrExists from it with XmlstringRead. It returns True when the procedure ran and False on
    ''' any exception, and closes the connection in Finally either way.
    ''' </summary>
    <WebMethod()> Public Function fbAdd_PROFIT(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim cmd As New SqlCommand
        Try


            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_PROFIT"
            cmd.Parameters.Add("@Pr_COD", SqlDbType.NVarChar, 3).Value = XmlstringRead("Prcod", Ts)
            cmd.Parameters.Add("@Pr_NM", SqlDbType.NVarChar, 50).Value = XmlstringRead("Prnm", Ts)
            ' Val reads a leading number and gives 0 when there is none, so "12 units" sends 12
            ' and "abc" sends 0.
            cmd.Parameters.Add("@Pr_SN", SqlDbType.Int).Value = Val(XmlstringRead("Prsn", Ts))

            ' The match ignores case, so "true" and "True" both give @EDITDATA 1; anything else,
            ' including an empty value, gives 0.
            cmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = IIf(UCase(XmlstringRead("PrExists", Ts)) = "TRUE", 1, 0)


            cmd.ExecuteNonQuery()


            cmd.Parameters.Clear()
            fbAdd_PROFIT = True
        Catch ex As Exception
            fbAdd_PROFIT = False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
End Class
