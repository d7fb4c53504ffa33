Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Partial Public Class ClassServer

    ''' <summary>
    ''' Saves, loads and reports vouchers through SQL Server stored procedures, on the connection
    ''' string each caller passes. The three voucher save methods, fbAddPRVou among them, take
    ''' header tags from the Ts string through XmlstringRead and put them on typed parameters. They
    ''' send the detail rows in Det as XML text, run on a command from fvOpenConn_Main, and close
    ''' through fvCloseConn_Main in Finally. Lookups that return a DataSet put a new SqlConnection
    ''' in the shared oConn_Main field and let SqlDataAdapter.Fill open and close it. Failures are
    ''' handled per method: some rethrow, some show MsgBox, and some quietly return False, 0 or
    ''' whatever DataSet they hold.
    ''' </summary>
    <WebMethod()>
    Public Function fbAddPRVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim lvCmd As New SqlCommand()

        Try

            ' The command runs on the connection fvOpenConn_Main returns, and the Finally block
            ' below closes it, so the two calls stay paired on every path.
            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "ADD_PRVou"

            ' Val reads only the leading numeric part of the tag text, so "125A" becomes 125 and
            ' non-numeric text becomes 0 instead of raising an error.
            lvCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            lvCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            ' The date tag is given to a DateTime parameter as a string. It is converted when the
            ' command runs, so text that does not parse as a date fails at ExecuteNonQuery and the
            ' method returns False.
            lvCmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            lvCmd.Parameters.Add("@SUPCODE", SqlDbType.VarChar, 15).Value = XmlstringRead("Accod", Ts)
            ' @BDT is plain VarChar, unlike @DT, so its text reaches the procedure unconverted and
            ' no date check happens here.
            lvCmd.Parameters.Add("@BDT", SqlDbType.VarChar, 10).Value = XmlstringRead("Bdt", Ts)
            lvCmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            ' Every occurrence of the text DocumentElement, in opening and closing tags alike,
            ' becomes NewDataSet. The procedure therefore receives a root element named the way a
            ' DataSet names its XML, not the way a lone DataTable does.
            lvCmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            lvCmd.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = Val(XmlstringRead("LeAmt", Ts))
            lvCmd.Parameters.Add("@OPC", SqlDbType.VarChar, 15).Value = XmlstringRead("Leopc", Ts)
            lvCmd.Parameters.Add("@LE_RN", SqlDbType.VarChar, 20).Value = XmlstringRead("Lern", Ts)
            lvCmd.Parameters.Add("@LE_CDT", SqlDbType.DateTime, 10).Value = XmlstringRead("LeCldt", Ts)
            lvCmd.Parameters.Add("@LE_FLG", SqlDbType.VarChar, 1).Value = XmlstringRead("Leflg", Ts)
            lvCmd.Parameters.Add("@LE_RC", SqlDbType.VarChar, 3).Value = XmlstringRead("Rc", Ts)
            ' The editdata tag also passes through Val, so a missing or non-numeric value sends 0
            ' for @EDITDATA.
            lvCmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            lvCmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            ' Returning inside Try still runs Finally, so the connection is closed before True
            ' reaches the caller.
            Return True

        Catch ex As Exception
            ' Any failure, from a bad date string to an error raised by the procedure, is shown
            ' with MsgBox and turned into False. The exception itself is not passed on.
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Loads the voucher numbered DVn in three steps, each on its own connection. Header rows from
    ''' GET_PRVHEAD become the return value, detail rows from GET_PRVDET go into the ByRef RsDet,
    ''' and ADD_HASHCOL then runs for the same number. Only a failure in the first step reaches the
    ''' caller as an exception.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetPRVou(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet, ByVal Comp As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim lvCmd As New SqlCommand
        Dim Ds As New DataSet
        Try

            ' The adapter gets an unopened connection. Fill opens it and, because it found it
            ' closed, closes it again, so this read needs no explicit close.
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_PRVHEAD", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vno").Value = DVn
            ' A timeout of 0 lets the header query wait without limit. The detail query below
            ' keeps the default of 30 seconds.
            lvDA.SelectCommand.CommandTimeout = 0
            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception
            ' A header failure propagates, so the detail and ADD_HASHCOL steps are skipped
            ' entirely.
            Throw
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_PRVDET", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vno").Value = DVn
            If Not IsNothing(lvDA) Then
                ' RsDet is replaced only here. If an error comes before this line, the caller's
                ' DataSet stays as it was. Any error in this block is dropped by the empty Catch.
                RsDet = New DataSet
                lvDA.Fill(RsDet)
                lvDA.Dispose()
            End If
        Catch ex As Exception

        End Try

        Try
            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "ADD_HASHCOL"
            ' The fixed values "06" for @VTYP and "2" for @cotc are sent on every load. Only DVn
            ' and Comp vary between calls.
            lvCmd.Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "06"
            lvCmd.Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
            lvCmd.Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
            lvCmd.Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "2"
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
        Catch ex As Exception
            ' A failure here is shown with MsgBox but does not stop the method, so the header
            ' DataSet is still returned.
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return Ds
    End Function
    <WebMethod()>
    Public Function fvGetLastPRVou(ByVal sCons As String) As Double
        Dim lvCmd As New SqlCommand()
        Dim vnoOp As SqlParameter
        Try
            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "get_LASTPRVOU"
            vnoOp = New SqlParameter("@vouno", SqlDbType.Float)
            vnoOp.Direction = ParameterDirection.Output
            lvCmd.CommandTimeout = 0
            lvCmd.Parameters.Add(vnoOp)
            lvCmd.ExecuteNonQuery()
            ' Clearing the collection does not discard vnoOp, which the local variable still
            ' holds, so its Value can be read on the next line.
            lvCmd.Parameters.Clear()
            Return Convert.ToDouble(vnoOp.Value)
        Catch ex As Exception
            Return 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Performs the same header-then-detail load as fvGetPRVou, using GET_PUHEAD into the return
    ''' value and GET_PUDET into RsDet, but runs no ADD_HASHCOL step.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetPuVou(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet, ByVal Comp As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim lvCmd As New SqlCommand
        Dim Ds As New DataSet
        Try

            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_PUHEAD", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vno").Value = DVn
            lvDA.SelectCommand.CommandTimeout = 0
            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_PUDET", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vno").Value = DVn
            If Not IsNothing(lvDA) Then
                ' As in fvGetPRVou, detail errors are swallowed, so RsDet can still hold the
                ' caller's value when the header DataSet comes back.
                RsDet = New DataSet
                lvDA.Fill(RsDet)
                lvDA.Dispose()
            End If
        Catch ex As Exception

        End Try

        Return Ds
    End Function

    ''' <summary>
    ''' Saves a voucher through ADD_SVVOU with fewer fields than fbAddPRVou: branch, date,
    ''' narration, detail XML, edit flag and company. Tags are read and the root is renamed the same
    ''' way, and failures give MsgBox and False.
    ''' </summary>
    <WebMethod()>
    Public Function fbAddSV(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim lvCmd As New SqlCommand()

        Try

            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "ADD_SVVOU"

            lvCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            lvCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            lvCmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            lvCmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            ' The same DocumentElement-to-NewDataSet rename as fbAddPRVou is applied, so both save
            ' paths send detail XML under one root name.
            lvCmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            lvCmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            lvCmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Writes one row through ADD2_HASHCOL from typed arguments rather than from a Ts string, so no
    ''' tag parsing or Val applies. Bdate is already a Date and cannot fail conversion here.
    ''' </summary>
    <WebMethod()>
    Public Function fbAddHashcol(ByVal Vtyp As String, ByVal sCons As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, ByVal Tc As String) As Boolean
        Dim lvCmd As New SqlCommand()
        Try

            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "ADD2_HASHCOL"
            lvCmd.Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = Vtyp
            lvCmd.Parameters.Add("@VN", SqlDbType.Float, 10).Value = Vn
            lvCmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp
            ' Sn fills @COSN, the same serial that fbDeleteHashcol passes as @cosn to remove the
            ' row.
            lvCmd.Parameters.Add("@COSN", SqlDbType.Int, 5).Value = Sn
            lvCmd.Parameters.Add("@CO_BNO", SqlDbType.VarChar, 10).Value = Bno
            lvCmd.Parameters.Add("@CO_BDT", SqlDbType.DateTime, 10).Value = Bdate
            lvCmd.Parameters.Add("@CO_AMT", SqlDbType.Float, 15).Value = Amt
            lvCmd.Parameters.Add("@CO_DIS", SqlDbType.Float, 15).Value = Dis
            lvCmd.Parameters.Add("@CO_DC", SqlDbType.Float, 15).Value = Dc
            lvCmd.Parameters.Add("@CO_DR", SqlDbType.Float, 15).Value = Dr
            lvCmd.Parameters.Add("@CO_COD", SqlDbType.VarChar, 15).Value = Cod
            lvCmd.Parameters.Add("@CO_tc", SqlDbType.VarChar, 1).Value = Tc
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            ' In Visual Basic the Catch also fills the Err object, so Err.Description shows the
            ' message of the exception just caught.
            MsgBox(Err.Description)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Removes the row keyed by type, voucher number, company and serial through del_hashcol.
    ''' Unlike the add method, a failure returns False without any message.
    ''' </summary>
    <WebMethod()>
    Public Function fbDeleteHashcol(ByVal sConnStr As String, ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer) As Boolean
        Dim lvCmd As New SqlCommand
        Try
            lvCmd.Connection = fvOpenConn_Main(sConnStr)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "del_hashcol"
            lvCmd.Parameters.Add("@vtyp", SqlDbType.VarChar, 2).Value = Vtyp
            lvCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Vn
            lvCmd.Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
            lvCmd.Parameters.Add("@cosn", SqlDbType.Int, 5).Value = Sn
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Fills a DataSet from GET_ppayshow for account code, branch, type and voucher number, with no
    ''' timeout limit. Errors are rethrown to the caller.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetPPAYshow(ByVal sCons As String, ByVal DVn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim Ds As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_ppayshow", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@cod", SqlDbType.VarChar, 15))
            lvDA.SelectCommand.Parameters("@cod").Value = Code
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@bc", SqlDbType.VarChar, 3))
            lvDA.SelectCommand.Parameters("@bc").Value = Bc
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vtyp", SqlDbType.VarChar, 2))
            lvDA.SelectCommand.Parameters("@vtyp").Value = Vtyp
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vn").Value = DVn
            lvDA.SelectCommand.CommandTimeout = 0
            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return Ds

    End Function

    ''' <summary>
    ''' Takes the same four parameters as fvGetPPAYshow but calls GET_pbillshow. Its empty Catch
    ''' means a failure returns whatever Ds holds, which is an empty DataSet if Fill never ran.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetPBillshow(ByVal sCons As String, ByVal DVn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim Ds As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_pbillshow", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@cod", SqlDbType.VarChar, 15))
            lvDA.SelectCommand.Parameters("@cod").Value = Code
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@bc", SqlDbType.VarChar, 3))
            lvDA.SelectCommand.Parameters("@bc").Value = Bc
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vtyp", SqlDbType.VarChar, 2))
            lvDA.SelectCommand.Parameters("@vtyp").Value = Vtyp
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            lvDA.SelectCommand.Parameters("@vn").Value = DVn
            lvDA.SelectCommand.CommandTimeout = 0
            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return Ds

    End Function

    <WebMethod()>
    Public Function fvGetHASHADJ(ByVal sCons As String, ByVal DVn As Double, ByVal Code As String, ByVal Bno As String, ByVal Vtyp As String, ByVal bdt As String, ByVal comp As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim Ds As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            lvDA = New SqlDataAdapter("GET_HASHADJAMT", oConn_Main)
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Parameters.Add returns the parameter it added, so its Value can be set on the same
            ' line.
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@cod", SqlDbType.VarChar, 15)).Value = Code
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@comp", SqlDbType.VarChar, 100)).Value = comp
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vtyp", SqlDbType.VarChar, 2)).Value = Vtyp
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10)).Value = DVn
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@billno", SqlDbType.VarChar, 20)).Value = Bno
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@bdt", SqlDbType.VarChar, 10)).Value = bdt
            lvDA.SelectCommand.CommandTimeout = 0
            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception

        End Try
        ' Errors above are swallowed, so this can be the initial empty DataSet.
        Return Ds

    End Function
    <WebMethod()>
    Public Function fbAddRctVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim lvCmd As New SqlCommand()
        Try

            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "ADD_RctVou"

            lvCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            lvCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            lvCmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            lvCmd.Parameters.Add("@CABANK", SqlDbType.VarChar, 15).Value = XmlstringRead("Accod", Ts)
            lvCmd.Parameters.Add("@REMARK", SqlDbType.VarChar, 25).Value = XmlstringRead("Remark", Ts)
            lvCmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            lvCmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            lvCmd.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = Val(XmlstringRead("LeAmt", Ts))
            lvCmd.Parameters.Add("@OPC", SqlDbType.VarChar, 15).Value = XmlstringRead("Leopc", Ts)
            lvCmd.Parameters.Add("@LE_RN", SqlDbType.VarChar, 20).Value = XmlstringRead("Lern", Ts)
            lvCmd.Parameters.Add("@LE_CDT", SqlDbType.DateTime, 10).Value = XmlstringRead("LeCldt", Ts)
            lvCmd.Parameters.Add("@LE_FLG", SqlDbType.VarChar, 1).Value = XmlstringRead("Leflg", Ts)
            lvCmd.Parameters.Add("@LE_RC", SqlDbType.VarChar, 3).Value = XmlstringRead("Rc", Ts)
            lvCmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            lvCmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Uses the same output-parameter pattern as fvGetLastPRVou against get_LASTSRVOU, returning 0
    ''' on any failure or NULL output.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetLastSRV(ByVal sCons As String) As Double
        Dim lvCmd As New SqlCommand()
        Dim vnoOp As SqlParameter
        Try
            lvCmd.Connection = fvOpenConn_Main(sCons)
            lvCmd.CommandType = CommandType.StoredProcedure
            lvCmd.CommandText = "get_LASTSRVOU"
            vnoOp = New SqlParameter("@vouno", SqlDbType.Float)
            vnoOp.Direction = ParameterDirection.Output
            lvCmd.CommandTimeout = 0
            lvCmd.Parameters.Add(vnoOp)
            lvCmd.ExecuteNonQuery()
            lvCmd.Parameters.Clear()
            Return Convert.ToDouble(vnoOp.Value)
        Catch ex As Exception
            Return 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Returns report rows for date ToDt, branch Brcod and code COD. ToDt is sent as text of up to
    ''' 10 characters without any date conversion.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetAcpay(ByVal sConnStr As String, ByVal ToDt As String, ByVal Brcod As String, ByVal COD As String, ByVal ofrom As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim Ds As New DataSet
        Try
            oConn_Main = New SqlConnection(sConnStr)
            ' Only an ofrom of exactly "L" selects RPT_ACPAYABLELED. Any other value, Nothing
            ' included, selects RPT_ACPAYABLE, and both receive the same three parameters.
            If ofrom = "L" Then
                lvDA = New SqlDataAdapter("RPT_ACPAYABLELED", oConn_Main)
            Else
                lvDA = New SqlDataAdapter("RPT_ACPAYABLE", oConn_Main)
            End If
            ' No CommandTimeout is set, so this report keeps the 30-second default, unlike the
            ' voucher lookups that use 0.
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@COD", SqlDbType.VarChar, 25)).Value = COD
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod

            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception
            ' Errors show MsgBox and still return Ds, which is empty unless Fill ran.
            MsgBox(Err.Description)

        End Try

        Return Ds
    End Function

    ''' <summary>
    ''' Mirrors fvGetAcpay for the RPT_RECEVABLELED and RPT_RECEVABLE procedures. ofrom selects
    ''' between them the same way, and the parameters and error handling match.
    ''' </summary>
    <WebMethod()>
    Public Function fvGetOUT(ByVal sConnStr As String, ByVal ToDt As String, ByVal Brcod As String, ByVal COD As String, ByVal ofrom As String) As DataSet
        Dim lvDA As SqlDataAdapter
        Dim Ds As New DataSet
        Try
            oConn_Main = New SqlConnection(sConnStr)
            If ofrom = "L" Then
                lvDA = New SqlDataAdapter("RPT_RECEVABLELED", oConn_Main)
            Else
                lvDA = New SqlDataAdapter("RPT_RECEVABLE", oConn_Main)
            End If
            lvDA.SelectCommand.CommandType = CommandType.StoredProcedure
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@COD", SqlDbType.VarChar, 25)).Value = COD
            lvDA.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod

            If Not IsNothing(lvDA) Then
                Ds = New DataSet
                lvDA.Fill(Ds)
                lvDA.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)

        End Try

        Return Ds
    End Function

End Class
