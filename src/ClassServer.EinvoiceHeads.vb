Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Xml
Imports System.Data.OleDb
Imports System
Imports System.Math
Imports System.Xml.Serialization
Imports System.IO
Imports Newtonsoft.Json


Partial Public Class ClassServer
    Inherits System.Web.Services.WebService

    ''' <summary>
    ''' Fetches the invoice header rows that the GET_SALHEADFORECRNNEW... no, the
    ''' GET_SALHEADFOREINVNEW stored procedure selects for one date and file filter, and returns
    ''' them as a DataSet with one table per result set.
    ''' </summary>
    <WebMethod()> _
    Public Function GET_INVHEADFOREINVOICE(ByVal Cs As String, ByVal Dt As String, ByVal Filename As String, ByVal Wusr As String, ByVal Wpwd As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim sw As StringWriter = New StringWriter()
        Dim sConstr As String
        Dim sqlComm As SqlDataAdapter
        ' Both credentials are always checked because VB's Or does not short-circuit. On a
        ' mismatch, the function exits before any assignment, so the caller receives Nothing, the
        ' default for a DataSet.
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        ' Sets the result to Nothing before the Try, so any exception raised inside it leaves
        ' Nothing as the returned value rather than a partly filled DataSet.
        GET_INVHEADFOREINVOICE = Nothing

        sConstr = Cs
        Try
            ' Assigns the class-level oConn_Main, which other methods of ClassServer also use, so
            ' this connection is shared state rather than a local. It is never opened here because
            ' Fill opens and closes a closed connection itself.
            oConn_Main = New SqlClient.SqlConnection(sConstr)
            sqlComm = New SqlDataAdapter("GET_SALHEADFOREINVNEW", oConn_Main)
            sqlComm.SelectCommand.CommandType = CommandType.StoredProcedure
            ' A CommandTimeout of 0 removes the time limit, so a slow procedure blocks the web
            ' request until the database finishes.
            sqlComm.SelectCommand.CommandTimeout = 0
            ' The date travels as a varchar(10) string, so the procedure interprets its format.
            ' Elsewhere in this class dates are sent as yyyy-MM-dd, which is exactly ten
            ' characters.
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@dt", SqlDbType.VarChar, 10)).Value = Dt
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@mthfil", SqlDbType.VarChar, 50)).Value = Filename
            If IsNothing(sqlComm) = False Then
                ds = New DataSet
                sqlComm.Fill(ds)
                sqlComm.Dispose()
            End If
            ' The DataSet is assigned only after Fill completes without error.
            GET_INVHEADFOREINVOICE = ds
        Catch ex As Exception
        End Try
        Return GET_INVHEADFOREINVOICE
    End Function

    ''' <summary>
    ''' Credit-note counterpart of GET_INVHEADFOREINVOICE. It has the same credential check,
    ''' parameters and error behaviour, and differs only in calling GET_SALHEADFORECRNNEW.
    ''' </summary>
    <WebMethod()> _
    Public Function GET_INVHEADFORECRNOTE(ByVal Cs As String, ByVal Dt As String, ByVal Filename As String, ByVal Wusr As String, ByVal Wpwd As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim sw As StringWriter = New StringWriter()
        Dim sConstr As String
        Dim sqlComm As SqlDataAdapter
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        GET_INVHEADFORECRNOTE = Nothing

        sConstr = Cs
        Try
            oConn_Main = New SqlClient.SqlConnection(sConstr)
            sqlComm = New SqlDataAdapter("GET_SALHEADFORECRNNEW", oConn_Main)
            sqlComm.SelectCommand.CommandType = CommandType.StoredProcedure
            sqlComm.SelectCommand.CommandTimeout = 0
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@dt", SqlDbType.VarChar, 10)).Value = Dt
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@mthfil", SqlDbType.VarChar, 50)).Value = Filename
            If IsNothing(sqlComm) = False Then
                ds = New DataSet
                sqlComm.Fill(ds)
                sqlComm.Dispose()
            End If
            GET_INVHEADFORECRNOTE = ds
        Catch ex As Exception
        End Try
        Return GET_INVHEADFORECRNOTE
    End Function

    ''' <summary>
    ''' Returns the invoice headers that are candidates for cancellation via GET_SALHEADFORECANCEL.
    ''' The flow and the Nothing-on-failure behaviour match the other header readers above.
    ''' </summary>
    <WebMethod()> _
    Public Function GET_INVHEADFORECANCEL(ByVal Cs As String, ByVal Dt As String, ByVal Filename As String, ByVal Wusr As String, ByVal Wpwd As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim sw As StringWriter = New StringWriter()
        Dim sConstr As String
        Dim sqlComm As SqlDataAdapter
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        GET_INVHEADFORECANCEL = Nothing

        sConstr = Cs
        Try
            oConn_Main = New SqlClient.SqlConnection(sConstr)
            sqlComm = New SqlDataAdapter("GET_SALHEADFORECANCEL", oConn_Main)
            sqlComm.SelectCommand.CommandType = CommandType.StoredProcedure
            sqlComm.SelectCommand.CommandTimeout = 0
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@dt", SqlDbType.VarChar, 10)).Value = Dt
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@mthfil", SqlDbType.VarChar, 50)).Value = Filename
            If IsNothing(sqlComm) = False Then
                ds = New DataSet
                sqlComm.Fill(ds)
                sqlComm.Dispose()
            End If
            GET_INVHEADFORECANCEL = ds
        Catch ex As Exception
        End Try
        Return GET_INVHEADFORECANCEL
    End Function

    ''' <summary>
    ''' Credit-note cancellation counterpart of GET_INVHEADFORECANCEL, backed by
    ''' GET_SALHEADFORECRNCANCEL.
    ''' </summary>
    <WebMethod()> _
    Public Function GET_CRNHEADFORECANCEL(ByVal Cs As String, ByVal Dt As String, ByVal Filename As String, ByVal Wusr As String, ByVal Wpwd As String) As DataSet
        Dim ds As DataSet = New DataSet
        Dim sw As StringWriter = New StringWriter()
        Dim sConstr As String
        Dim sqlComm As SqlDataAdapter
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        GET_CRNHEADFORECANCEL = Nothing

        sConstr = Cs
        Try
            oConn_Main = New SqlClient.SqlConnection(sConstr)
            sqlComm = New SqlDataAdapter("GET_SALHEADFORECRNCANCEL", oConn_Main)
            sqlComm.SelectCommand.CommandType = CommandType.StoredProcedure
            sqlComm.SelectCommand.CommandTimeout = 0
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@dt", SqlDbType.VarChar, 10)).Value = Dt
            sqlComm.SelectCommand.Parameters.Add(New SqlParameter("@mthfil", SqlDbType.VarChar, 50)).Value = Filename
            If IsNothing(sqlComm) = False Then
                ds = New DataSet
                sqlComm.Fill(ds)
                sqlComm.Dispose()
            End If
            GET_CRNHEADFORECANCEL = ds
        Catch ex As Exception
        End Try
        Return GET_CRNHEADFORECANCEL
    End Function

    ''' <summary>
    ''' Sets the invoice's flag through UPD_EINVFLG. It returns "1" on success, the exception's
    ''' description when the call fails, and an empty string when the credentials do not match.
    ''' </summary>
    <WebMethod()> _
    Public Function CANCELEINVOICE(ByVal sCons As String, ByVal Id As Double, ByVal Flg As Integer, ByVal Wusr As String, ByVal Wpwd As String) As String
        ' Assigning an empty string first makes the early Exit Function on a credential mismatch
        ' return "" instead of Nothing.
        CANCELEINVOICE = ""
        Dim errStr As String
        Dim cmdClose As New SqlClient.SqlCommand
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        Try
            cmdClose.Connection = fvOpenConn_Main(sCons) : cmdClose.CommandType = CommandType.StoredProcedure : cmdClose.CommandText = "UPD_EINVFLG" : cmdClose.CommandTimeout = 0
            cmdClose.Parameters.Add("@flg", SqlDbType.Int).Value = Flg
            ' The Double Id is sent as SQL float, so the record key is matched as a floating-point
            ' value.
            cmdClose.Parameters.Add("@id", SqlDbType.Float).Value = Id
            ' errStr becomes "1" only after ExecuteNonQuery returns, so any exception skips this
            ' assignment and the Catch block supplies the error text instead.
            cmdClose.ExecuteNonQuery() : cmdClose.Parameters.Clear() : errStr = "1"
        Catch ex As Exception
            errStr = Err.Description
            MsgBox(Err.Description)
        Finally
            ' The Finally block releases the connection obtained from fvOpenConn_Main on both the
            ' success path and the error path.
            fvCloseConn_Main()
        End Try
        Return errStr
    End Function

    <WebMethod()> _
    Public Function CANCELECRN(ByVal sCons As String, ByVal Id As Double, ByVal Flg As Integer, ByVal Wusr As String, ByVal Wpwd As String) As String
        CANCELECRN = ""
        Dim errStr As String
        Dim cmdClose As New SqlClient.SqlCommand
        If Wusr <> "SERVICE_USER" Or Wpwd <> "SERVICE_PASSWORD" Then Exit Function
        Try
            cmdClose.Connection = fvOpenConn_Main(sCons) : cmdClose.CommandType = CommandType.StoredProcedure : cmdClose.CommandText = "UPD_ECRNFLG" : cmdClose.CommandTimeout = 0
            cmdClose.Parameters.Add("@flg", SqlDbType.Int).Value = Flg
            cmdClose.Parameters.Add("@id", SqlDbType.Float).Value = Id
            cmdClose.ExecuteNonQuery() : cmdClose.Parameters.Clear() : errStr = "1"
        Catch ex As Exception
            errStr = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return errStr
    End Function

    ''' <summary>
    ''' Stores a QR image together with its IRN against a credit-note bill number through
    ''' ADD_CRNQRIMG. It returns "1" on success or the exception description on failure.
    ''' </summary>
    <WebMethod()> _
    Public Function ADDCRNQRIMAGE(ByVal sCons As String, ByVal IMG() As Byte, ByVal Irn As String, ByVal BILLNO As String) As String
        Dim errStr As String
        Dim cmdClose As New SqlClient.SqlCommand
        Try
            cmdClose.Connection = fvOpenConn_Main(sCons) : cmdClose.CommandType = CommandType.StoredProcedure : cmdClose.CommandText = "ADD_CRNQRIMG" : cmdClose.CommandTimeout = 0
            ' The byte array is bound as the legacy SQL image type, so it is passed as raw binary
            ' of any length.
            cmdClose.Parameters.Add("@IMAGE", SqlDbType.Image).Value = IMG
            cmdClose.Parameters.Add("@IRN", SqlDbType.VarChar, 2000).Value = Irn
            ' BILLNO is declared varchar(25) and Irn varchar(2000). These sizes must agree with
            ' the procedure's parameter definitions.
            cmdClose.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO
            cmdClose.ExecuteNonQuery() : cmdClose.Parameters.Clear() : errStr = "1"
        Catch ex As Exception
            errStr = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return errStr
    End Function

    ''' <summary>
    ''' Deserializes a ClassRepack from the XML in Ts and passes its voucher number and branch code,
    ''' plus the caller's user, decimal places and date, to upd_repack.
    ''' </summary>
    <WebMethod()> _
    Public Function fsUpdateRepack(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String, ByVal Decpos As Integer, ByVal Dt As String) As String
        Dim errStr As String
        Dim oRepack As ClassRepack
        ' Deserialization runs before the Try, so malformed XML in Ts raises straight to the
        ' web-service caller and is not turned into an error string.
        Dim cmd As New SqlClient.SqlCommand : Dim pErr As SqlParameter : Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ClassRepack)) : Dim rdr As New System.IO.StringReader(Ts) : oRepack = DirectCast(xs.Deserialize(rdr), ClassRepack) : rdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "upd_repack"
            cmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oRepack.Trhvn
            cmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = oRepack.Trhbc
            cmd.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr : cmd.Parameters.Add("@decpos", SqlDbType.Int, 5).Value = Decpos : cmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            pErr = New SqlParameter("@Err", SqlDbType.VarChar, 1000) : pErr.Direction = ParameterDirection.Output : cmd.Parameters.Add(pErr)
            ' The procedure's @Err output is the result. Convert.ToString turns a database NULL
            ' into an empty string, so "" means the procedure reported nothing.
            cmd.ExecuteNonQuery() : cmd.Parameters.Clear() : errStr = Convert.ToString(pErr.Value)
        Catch ex As Exception
            errStr = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return errStr
    End Function

    ''' <summary>
    ''' Creates an exchange record from a serialized ClassExchange through Add_exchange. It returns
    ''' the barcode the procedure generates, or an empty string if the call fails.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddExchange(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String) As String
        Dim oExchange As ClassExchange
        Dim errstr As String
        Dim cmd As New SqlClient.SqlCommand : Dim pBarcode As SqlParameter : Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ClassExchange)) : Dim rdr As New System.IO.StringReader(Ts) : oExchange = DirectCast(xs.Deserialize(rdr), ClassExchange) : rdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "Add_exchange"
            cmd.Parameters.Add("@pmcod", SqlDbType.VarChar, 15).Value = oExchange.TrhPmcod
            ' Format with "yyyy-MM-dd" produces exactly ten characters, which fits the varchar(10)
            ' parameter. For example, the third day of the fifth month becomes a string of the
            ' form yyyy-05-03.
            cmd.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = Format(oExchange.TrhDt, "yyyy-MM-dd")
            cmd.Parameters.Add("@RATE", SqlDbType.Float, 13).Value = oExchange.TrhSrt
            cmd.Parameters.Add("@USR", SqlDbType.VarChar, 15).Value = Usr
            cmd.Parameters.Add("@RAMT", SqlDbType.Float, 13).Value = oExchange.TrhRamt
            cmd.Parameters.Add("@nrt", SqlDbType.Float, 13).Value = oExchange.TrhNrt
            cmd.Parameters.Add("@mrp", SqlDbType.Float, 13).Value = oExchange.TrhMrp
            ' Tdet is sent as an XML-typed parameter, so the detail lines reach the procedure as
            ' one XML document rather than as separate rows.
            cmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oExchange.Tdet
            ' @barcode is an output of at most 10 characters and is read back after execution.
            pBarcode = New SqlParameter("@barcode", SqlDbType.VarChar, 10) : pBarcode.Direction = ParameterDirection.Output : cmd.Parameters.Add(pBarcode)
            cmd.ExecuteNonQuery() : cmd.Parameters.Clear() : errstr = Convert.ToString(pBarcode.Value)
        Catch ex As Exception
            errstr = "" : MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return errstr
    End Function

    <WebMethod()> _
    Public Function fbAddRepack(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oRepack As ClassRepack
        Dim cmd As New SqlClient.SqlCommand : Dim pnvn As SqlParameter : Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ClassRepack)) : Dim rdr As New System.IO.StringReader(Ts)
        oRepack = DirectCast(xs.Deserialize(rdr), ClassRepack) : rdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "Add_TREPACK"
            cmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oRepack.Trhvn
            cmd.Parameters.Add("@pmcod", SqlDbType.VarChar, 15).Value = oRepack.TrhPmcod
            cmd.Parameters.Add("@tqty", SqlDbType.Float, 13).Value = oRepack.TrhQty
            cmd.Parameters.Add("@stid", SqlDbType.Float, 13).Value = oRepack.TrhStid
            cmd.Parameters.Add("@nrt", SqlDbType.Float, 13).Value = oRepack.TrhNrt
            cmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oRepack.Trhbc
            ' TrhExists chooses between editing and adding: True sends 1 and anything else sends 0
            ' as @editflag.
            cmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oRepack.TrhExists = True, 1, 0)
            pnvn = New SqlParameter("@nvn", SqlDbType.Float) : pnvn.Direction = ParameterDirection.Output : cmd.Parameters.Add(pnvn)
            cmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oRepack.Tdet
            cmd.ExecuteNonQuery() : cmd.Parameters.Clear() : cmd.Parameters.Clear() : fbAddRepack = Convert.ToDouble(pnvn.Value)
        Catch ex As Exception
            fbAddRepack = 0 : MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Saves a combo pack definition with its validity dates, rates and XML detail through
    ''' Add_comboPACK. It returns 1 on success and 0 on failure.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddCombopack(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oComboPack As ClassCompopack
        Dim cmd As New SqlClient.SqlCommand : Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(ClassCompopack)) : Dim rdr As New System.IO.StringReader(Ts)
        oComboPack = DirectCast(xs.Deserialize(rdr), ClassCompopack) : rdr.Close()
        Try
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "Add_comboPACK"
            cmd.Parameters.Add("@pmcod", SqlDbType.VarChar, 15).Value = oComboPack.TrhPmcod
            ' Both bounds of the validity period are formatted as yyyy-MM-dd strings so each fits
            ' its varchar(10) parameter.
            cmd.Parameters.Add("@dtf", SqlDbType.VarChar, 10).Value = Format(oComboPack.TrhDtf, "yyyy-MM-dd") : cmd.Parameters.Add("@dtt", SqlDbType.VarChar, 10).Value = Format(oComboPack.TrhDtt, "yyyy-MM-dd")
            cmd.Parameters.Add("@nrt", SqlDbType.Float, 13).Value = oComboPack.TrhNrt
            cmd.Parameters.Add("@srt", SqlDbType.Float, 13).Value = oComboPack.TrhSrt
            cmd.Parameters.Add("@mrp", SqlDbType.Float, 13).Value = oComboPack.TrhMrp
            cmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oComboPack.Tdet
            cmd.ExecuteNonQuery() : cmd.Parameters.Clear() : cmd.Parameters.Clear() : fbAddCombopack = 1
        Catch ex As Exception
            fbAddCombopack = 0 : MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Loads group master rows for one code via get_groupmas into a new DataSet, using the shared
    ''' oConn_Main field.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetGrmas(ByVal sConnStr As String, ByVal sCode As String) As DataSet
        Dim da As SqlClient.SqlDataAdapter : Dim ds As New DataSet
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            da = New SqlDataAdapter("get_groupmas", oConn_Main) : da.SelectCommand.CommandType = CommandType.StoredProcedure : da.SelectCommand.Parameters.Add(New SqlParameter("@gr_cod", SqlDbType.VarChar, 3)) : da.SelectCommand.Parameters("@gr_cod").Value = sCode
            ' In this single-line If, all three statements after Then run only when the condition
            ' holds. The adapter was just created, so they always run.
            If IsNothing(da) = False Then ds = New DataSet : da.Fill(ds) : da.Dispose()
        Catch ex As Exception
            ' The exception is rethrown unchanged, so callers see the database error itself rather
            ' than an empty DataSet.
            Throw
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns the text between the first &lt;Ss&gt; tag and the first &lt;/Ss&gt; tag in Xs. Tag
    ''' names are matched without regard to case, and a tag carrying attributes does not match.
    ''' </summary>
    <WebMethod()> _
    Public Function XmlstringRead(ByVal Ss As String, ByVal Xs As String) As String
        Dim L1 As Double : Dim l2 As Double
        Dim l3 As Integer : Dim tls As String : Dim tle As String
        l3 = Len(Ss) : tls = "<" & Ss & ">" : tle = "</" & Ss & ">"
        ' InStr is 1-based and returns 0 when the opening tag is absent, so a missing element
        ' yields "".
        L1 = InStr(UCase(Xs), UCase(tls)) : If L1 = 0 Then Return ""
        l2 = InStr(UCase(Xs), UCase(tle))
        ' Example: Ss = "Acnm" and Xs = "<Acnm>Foo</Acnm>" give l3 = 4, L1 = 1 and l2 = 10. The
        ' start is 1 + 4 + 2 = 7 and the length is 10 − 7 = 3, so the result is "Foo". The +2
        ' skips the angle brackets.
        Return Mid(Xs, L1 + l3 + 2, l2 - (L1 + l3 + 2))
    End Function

    ''' <summary>
    ''' Builds the 22 arguments of add_acmas by extracting named elements from the XML string Xsl
    ''' with XmlstringRead. It returns True if the call completes and False on any exception.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddAcmas(ByVal sCons As String, ByVal Xsl As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Try
            ' The arguments are positional, so @p1 to @p22 must stay in the same order as the
            ' parameters add_acmas declares.
            Dim mSql As String = "exec add_acmas @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22"
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.Text : cmd.CommandText = mSql
            cmd.Parameters.Add("@p1", SqlDbType.NVarChar).Value = XmlstringRead("Accod", Xsl)
            cmd.Parameters.Add("@p2", SqlDbType.NVarChar).Value = XmlstringRead("Acnm", Xsl)
            cmd.Parameters.Add("@p3", SqlDbType.NVarChar).Value = XmlstringRead("Acpl", Xsl)
            cmd.Parameters.Add("@p4", SqlDbType.NVarChar).Value = XmlstringRead("Actyp", Xsl)
            cmd.Parameters.Add("@p5", SqlDbType.NVarChar).Value = XmlstringRead("AcGc", Xsl)
            ' Val returns 0 for an empty or non-numeric string, so a missing numeric element is
            ' sent as 0 rather than NULL.
            cmd.Parameters.Add("@p6", SqlDbType.Float).Value = Val(XmlstringRead("Acseq", Xsl))
            cmd.Parameters.Add("@p7", SqlDbType.VarChar).Value = XmlstringRead("Acuntyp", Xsl)
            cmd.Parameters.Add("@p8", SqlDbType.NVarChar).Value = XmlstringRead("Acvatcod", Xsl)
            cmd.Parameters.Add("@p9", SqlDbType.Float).Value = Val(XmlstringRead("Acvat", Xsl))
            cmd.Parameters.Add("@p10", SqlDbType.Float).Value = Val(XmlstringRead("Acvatpri", Xsl))
            cmd.Parameters.Add("@p11", SqlDbType.NVarChar).Value = XmlstringRead("Adad1", Xsl)
            cmd.Parameters.Add("@p12", SqlDbType.NVarChar).Value = XmlstringRead("Adad2", Xsl)
            cmd.Parameters.Add("@p13", SqlDbType.NVarChar).Value = XmlstringRead("Adad3", Xsl)
            cmd.Parameters.Add("@p14", SqlDbType.NVarChar).Value = XmlstringRead("AdBank", Xsl)
            cmd.Parameters.Add("@p15", SqlDbType.NVarChar).Value = XmlstringRead("AdBranch", Xsl)
            cmd.Parameters.Add("@p16", SqlDbType.NVarChar).Value = XmlstringRead("Adstno", Xsl)
            cmd.Parameters.Add("@p17", SqlDbType.NVarChar).Value = XmlstringRead("Adcstno", Xsl)
            cmd.Parameters.Add("@p18", SqlDbType.NVarChar).Value = XmlstringRead("Adrc", Xsl)
            cmd.Parameters.Add("@p19", SqlDbType.Float).Value = Val(XmlstringRead("Adcrllimit", Xsl))
            cmd.Parameters.Add("@p20", SqlDbType.Float).Value = Val(XmlstringRead("Adcrp", Xsl))
            cmd.Parameters.Add("@p21", SqlDbType.NVarChar).Value = XmlstringRead("AdPhone", Xsl)
            cmd.Parameters.Add("@p22", SqlDbType.Float).Value = Val(XmlstringRead("Aceditdata", Xsl))

            cmd.ExecuteNonQuery() : cmd.Parameters.Clear()
            fbAddAcmas = True
        Catch ex As Exception
            fbAddAcmas = False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fiIsParent(ByVal sCons As String, ByVal Code1 As String, ByVal Code2 As String) As Int16
        Dim cmd As New SqlClient.SqlCommand : Dim pYes As SqlParameter
        Try
            cmd.Connection = fvOpenConn_Main(sCons) : cmd.CommandType = CommandType.StoredProcedure : cmd.CommandText = "ISPARENT"
            cmd.Parameters.Add("@Code1", SqlDbType.VarChar, 3).Value = Code1
            cmd.Parameters.Add("@Code2", SqlDbType.VarChar, 3).Value = Code2
            pYes = New SqlParameter("@Yes", SqlDbType.Int) : pYes.Direction = ParameterDirection.Output : cmd.Parameters.Add(pYes)
            ' Convert.ToInt16 raises an error if @Yes is NULL or out of the Int16 range, and the
            ' Catch block then returns 0.
            cmd.ExecuteNonQuery() : cmd.Parameters.Clear() : fiIsParent = Convert.ToInt16(pYes.Value)
        Catch ex As Exception
            fiIsParent = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Loads the rows returned by the parameterless GET_SETTINGS procedure. Like fvGetGrmas, it
    ''' rethrows any database error to the caller.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGET_SETTINGS(ByVal sConnStr As String) As DataSet
        Dim da As SqlClient.SqlDataAdapter : Dim ds As New DataSet
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            da = New SqlDataAdapter("GET_SETTINGS", oConn_Main) : da.SelectCommand.CommandType = CommandType.StoredProcedure
            If IsNothing(da) = False Then ds = New DataSet : da.Fill(ds) : da.Dispose()
        Catch ex As Exception
            Throw
        End Try
        Return ds
    End Function


End Class
