Imports System.Web.Services
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO




Partial Public Class ClassServer


#Region "Profit"

    ''' <summary>
    ''' Runs stored procedure get_Profit for sCode and returns its result sets, each as one
    ''' DataTable in the DataSet. Any failure is rethrown to the web caller.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGet_PROFIT(ByVal sConnStr As String, ByVal sCode As String) As DataSet

        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            ' Assigns the class-level oConn_Main, replacing the connection it held before. Fill
            ' opens this closed connection itself and closes it again when done, so this method
            ' needs neither fvOpenConn_Main nor fvCloseConn_Main.
            oConn_Main = New SqlConnection(sConnStr)

            oAdapt = New SqlDataAdapter("get_Profit", oConn_Main)

            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            ' @Pr_cod is VarChar of size 3, so SqlClient sends at most the first 3 characters of
            ' sCode; for example "ABCD" reaches the server as "ABC".
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@Pr_cod", SqlDbType.VarChar, 3))
            oAdapt.SelectCommand.Parameters("@Pr_cod").Value = sCode

            If Not IsNothing(oAdapt) Then
                DtSet = New DataSet
                oAdapt.Fill(DtSet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
            ' Throw with no operand rethrows the caught exception with its stack trace unchanged,
            ' so the client sees the SQL error instead of an empty DataSet.
            Throw
        End Try
        Return DtSet
    End Function

    <WebMethod()> _
    Public Function fiDel_PROFIT(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim Cmd1 As New SqlClient.SqlCommand
        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "DEL_PROFIT"
            Cmd1.Parameters.Add("@Pr_cod", SqlDbType.VarChar, 3).Value = sCode
            ' This output parameter is the single value the procedure hands back; its meaning is
            ' defined by DEL_PROFIT, not by this method.
            Dim oParam As New SqlClient.SqlParameter("@TRNEXISTS", SqlDbType.Int)

            oParam.Direction = ParameterDirection.Output
            Cmd1.Parameters.Add(oParam)

            Cmd1.ExecuteNonQuery()

            ' Clearing the collection does not lose the result: the local oParam reference still
            ' holds the value set by ExecuteNonQuery.
            Cmd1.Parameters.Clear()
            ' If the procedure leaves @TRNEXISTS null, Convert.ToInt16 receives DBNull and throws
            ' InvalidCastException, which the Catch turns into 3.
            fiDel_PROFIT = Convert.ToInt16(oParam.Value)


        Catch ex As Exception
            fiDel_PROFIT = 3
            Exit Function
        Finally
            ' Finally runs after a normal finish and after the Exit Function in the Catch, so
            ' fvCloseConn_Main is called on both paths.
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "  Pay Voucher "

    ''' <summary>
    ''' Saves a voucher through ADD_PayVou. Header values are read tag by tag from the Ts XML with
    ''' XmlstringRead, the detail rows travel as the whole Det XML text, and Comp is passed on as
    ''' given. Returns True when the procedure ran without an exception, False otherwise.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddPayVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "ADD_PayVou"
            ' Val keeps the leading numeric part of the text and gives 0 when there is none: "125"
            ' gives 125 and "12A" gives 12. A bad voucher number therefore reaches the procedure
            ' as a number rather than failing here.
            Cmd1.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            Cmd1.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            ' The date is passed as text and converted to DateTime by SqlClient when the command
            ' runs. Text that cannot be converted makes ExecuteNonQuery throw, and the method
            ' returns False.
            Cmd1.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            Cmd1.Parameters.Add("@CABANK", SqlDbType.VarChar, 15).Value = XmlstringRead("Accod", Ts)
            Cmd1.Parameters.Add("@REMARK", SqlDbType.VarChar, 25).Value = XmlstringRead("Remark", Ts)
            Cmd1.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            ' Renames the root element of the detail XML to the DataSet default name. For example
            ' "<DocumentElement>…</DocumentElement>" becomes "<NewDataSet>…</NewDataSet>". Replace
            ' changes every occurrence of the word, including any inside data values.
            Cmd1.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            Cmd1.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = Val(XmlstringRead("LeAmt", Ts))
            Cmd1.Parameters.Add("@OPC", SqlDbType.VarChar, 15).Value = XmlstringRead("Leopc", Ts)
            Cmd1.Parameters.Add("@LE_RN", SqlDbType.VarChar, 20).Value = XmlstringRead("Lern", Ts)
            Cmd1.Parameters.Add("@LE_CDT", SqlDbType.DateTime, 10).Value = XmlstringRead("LeCldt", Ts)
            Cmd1.Parameters.Add("@LE_FLG", SqlDbType.VarChar, 1).Value = XmlstringRead("Leflg", Ts)
            Cmd1.Parameters.Add("@LE_RC", SqlDbType.VarChar, 3).Value = XmlstringRead("Rc", Ts)
            ' editdata goes through Val, so a non-numeric tag value is sent as 0.
            Cmd1.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            Cmd1.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp

            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbAddPayVou = True
        Catch ex As Exception
            ' The exception text is shown through MsgBox and the caller receives False with no
            ' detail.
            MsgBox(ex.Message + _
            Environment.NewLine)
            fbAddPayVou = False
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fbAddPayFROMBILL(ByVal nO As String, ByVal AMT As Double, ByVal sCons As String, ByVal CoD As String, ByVal Usr As String) As Double
        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "ADD_PAYMENT"
            Cmd1.Parameters.Add("@NO", SqlDbType.VarChar, 15).Value = nO
            Cmd1.Parameters.Add("@AMT", SqlDbType.Float, 13).Value = AMT
            Cmd1.Parameters.Add("@COD", SqlDbType.VarChar, 15).Value = CoD
            Cmd1.Parameters.Add("@USR", SqlDbType.VarChar, 15).Value = Usr
            Dim oParam As New SqlClient.SqlParameter("@id", SqlDbType.Float, 10)

            oParam.Direction = ParameterDirection.Output
            Cmd1.Parameters.Add(oParam)

            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbAddPayFROMBILL = Convert.ToDouble(oParam.Value)

        Catch ex As Exception
            MsgBox(ex.Message + _
            Environment.NewLine)
            fbAddPayFROMBILL = 0
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region
#Region "SUPPLIER"
    <WebMethod()> _
    Public Function fbAddSupMas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand
        ' Deserialization runs before the Try, so malformed Ts throws to the web caller instead of
        ' returning False. No connection has been opened at that point.
        Dim ser = New Xml.Serialization.XmlSerializer(GetType(ClassSupplier))
        Dim teststring As New StringReader(Ts)
        Dim xmldeserializer = CType(ser.Deserialize(teststring), ClassSupplier)

        teststring.Close()

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "ADD_SUPMAS"
            Cmd1.Parameters.Add("@su_cod", SqlDbType.VarChar, 15).Value = xmldeserializer.CSU_COD
            Cmd1.Parameters.Add("@su_nm", SqlDbType.VarChar, 50).Value = xmldeserializer.CSU_NM
            ' Address and contact fields go as NVarChar, while code, name, fax, e-mail and the
            ' later fields go as VarChar. Each value is cut to its declared size; for example
            ' @su_state keeps 2 characters.
            Cmd1.Parameters.Add("@su_ad1", SqlDbType.NVarChar, 30).Value = xmldeserializer.CSU_AD1
            Cmd1.Parameters.Add("@su_ad2", SqlDbType.NVarChar, 30).Value = xmldeserializer.CSU_AD2
            Cmd1.Parameters.Add("@su_sf", SqlDbType.NVarChar, 5).Value = xmldeserializer.CSU_SF
            Cmd1.Parameters.Add("@su_pl", SqlDbType.NVarChar, 25).Value = xmldeserializer.CSU_PL
            Cmd1.Parameters.Add("@su_ph", SqlDbType.NVarChar, 25).Value = xmldeserializer.CSU_PH
            Cmd1.Parameters.Add("@su_pn", SqlDbType.NVarChar, 25).Value = xmldeserializer.CSU_PN
            Cmd1.Parameters.Add("@su_dy", SqlDbType.NVarChar, 3).Value = xmldeserializer.CSU_DY
            Cmd1.Parameters.Add("@su_ac", SqlDbType.NVarChar, 15).Value = xmldeserializer.CSU_AC
            Cmd1.Parameters.Add("@su_fax", SqlDbType.VarChar, 25).Value = xmldeserializer.CSU_FAX
            Cmd1.Parameters.Add("@su_terms", SqlDbType.Int).Value = xmldeserializer.CsuTerms
            Cmd1.Parameters.Add("@su_period", SqlDbType.Int).Value = xmldeserializer.CsuPeriod
            Cmd1.Parameters.Add("@su_email", SqlDbType.VarChar, 100).Value = xmldeserializer.CSU_EMAIL
            Cmd1.Parameters.Add("@su_tin", SqlDbType.VarChar, 25).Value = xmldeserializer.CsuTin
            Cmd1.Parameters.Add("@su_gst", SqlDbType.VarChar, 25).Value = xmldeserializer.Csugst
            Cmd1.Parameters.Add("@su_ftyp", SqlDbType.VarChar, 1).Value = xmldeserializer.Csuftyp
            Cmd1.Parameters.Add("@su_state", SqlDbType.VarChar, 2).Value = xmldeserializer.Sustate
            Cmd1.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = xmldeserializer.CSU_EDIT
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbAddSupMas = True

        Catch ex As Exception

            ' Any database error, including a failure to open the connection, comes back as False,
            ' and the exception text is discarded.
            fbAddSupMas = False

            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function


    <WebMethod()> _
    Public Function fiDeleteSupMas(ByVal sCons As String, ByVal sCode As String) As Int16

        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            '    Open Connection 
            Cmd1.Connection = fvOpenConn_Main(sCons)

            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "DEL_SUPMAS"
            Cmd1.Parameters.Add("@su_cod", SqlDbType.VarChar, 15).Value = sCode

            Dim oParam As New SqlClient.SqlParameter("@trnexist", SqlDbType.Int)
            oParam.Direction = ParameterDirection.Output
            Cmd1.Parameters.Add(oParam)

            Cmd1.ExecuteNonQuery()
            ' Return Value 
            Cmd1.Parameters.Clear()
            fiDeleteSupMas = Convert.ToInt16(oParam.Value)

        Catch ex As Exception
            fiDeleteSupMas = 3
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "SALESMAN"

    <WebMethod()> _
    Public Function fbAddSalesMan(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand
        Dim ser = New Xml.Serialization.XmlSerializer(GetType(ClassSalesMan))
        Dim teststring As New StringReader(Ts)

        ' This runs outside the Try, so invalid XML throws to the caller rather than producing
        ' False.
        Dim xmldeserializer = CType(ser.Deserialize(teststring), ClassSalesMan)

        teststring.Close()

        Try

            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "ADD_REPMAS"
            Cmd1.Parameters.Add("@rm_cod", SqlDbType.NVarChar, 15).Value = xmldeserializer.CRM_COD
            Cmd1.Parameters.Add("@rm_nm", SqlDbType.NVarChar, 25).Value = xmldeserializer.CRM_NM
            Cmd1.Parameters.Add("@rm_sf", SqlDbType.NVarChar, 5).Value = xmldeserializer.CRM_SF
            Cmd1.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = xmldeserializer.CEDIT
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbAddSalesMan = True

        Catch ex As Exception

            fbAddSalesMan = False

            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "SCRAP"

    <WebMethod()> _
    Public Function fbAddScrap(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand
        Dim ser = New Xml.Serialization.XmlSerializer(GetType(ClassScrap))
        Dim teststring As New StringReader(Ts)

        Dim xmldeserializer = CType(ser.Deserialize(teststring), ClassScrap)

        teststring.Close()

        Try

            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "ADD_SCRAPMAS"
            Cmd1.Parameters.Add("@Sm_cod", SqlDbType.NVarChar, 15).Value = xmldeserializer.ScCOD
            Cmd1.Parameters.Add("@Sm_nm", SqlDbType.NVarChar, 50).Value = xmldeserializer.ScNM
            Cmd1.Parameters.Add("@Sm_RATE", SqlDbType.Float, 15).Value = xmldeserializer.ScRate
            Cmd1.Parameters.Add("@Sm_DES", SqlDbType.NVarChar, 100).Value = xmldeserializer.ScDes
            Cmd1.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = xmldeserializer.CEDIT
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbAddScrap = True

        Catch ex As Exception
            fbAddScrap = False
            ' Err.Description holds the message of the exception caught here, because Visual Basic
            ' fills the Err object when a Catch block runs.
            MsgBox(Err.Description)
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "  Edit Stock  "
    <WebMethod()> _
    Public Function fbEditStomas(ByVal God As String, ByVal Srt As Double, ByVal Mrp As Double, ByVal Tps As Double, ByVal Ptax As Double, ByVal Flg As String, ByVal Id As Double, ByVal Cod As String, ByVal sCons As String _
    , ByVal mbarcode As String, ByVal crt As Double, ByVal wrt As Double) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "EDIT_STOMAS"
            Cmd1.Parameters.Add("@ST_COD", SqlDbType.VarChar, 15).Value = Cod
            ' The sizes given for Float parameters, such as 16 or 12, do not change what is sent.
            ' Float is a fixed-width type, so the Double values go through at full precision.
            Cmd1.Parameters.Add("@ST_ID", SqlDbType.Float, 16).Value = Id
            Cmd1.Parameters.Add("@ST_god", SqlDbType.VarChar, 2).Value = God
            Cmd1.Parameters.Add("@ST_srt", SqlDbType.Float, 12).Value = Srt
            Cmd1.Parameters.Add("@ST_MRP", SqlDbType.Float, 16).Value = Mrp
            Cmd1.Parameters.Add("@ST_tps", SqlDbType.Float, 12).Value = Tps
            Cmd1.Parameters.Add("@ST_ptax", SqlDbType.Float, 12).Value = Ptax
            Cmd1.Parameters.Add("@ST_flg", SqlDbType.VarChar, 1).Value = Flg
            ' The barcode is cut to its first 25 characters by the declared size.
            Cmd1.Parameters.Add("@ST_mbarcode", SqlDbType.VarChar, 25).Value = mbarcode
            Cmd1.Parameters.Add("@ST_crt", SqlDbType.Float, 12).Value = crt
            Cmd1.Parameters.Add("@ST_wrt", SqlDbType.Float, 12).Value = wrt
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbEditStomas = True
        Catch ex As Exception
            fbEditStomas = False
            MsgBox(Err.Description)
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try

    End Function

#End Region

#Region "SALESMAN"

    ''' <summary>
    ''' Returns the get_repmas result sets for sCode, with at most 15 characters sent. Errors are
    ''' rethrown.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSalesManMas(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            oAdapt = New SqlDataAdapter("get_repmas", oConn_Main)
            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@rm_cod", SqlDbType.VarChar, 15))
            oAdapt.SelectCommand.Parameters("@rm_cod").Value = sCode
            If Not IsNothing(oAdapt) Then
                DtSet = New DataSet
                oAdapt.Fill(DtSet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
            Throw
        End Try
        Return DtSet
    End Function
#End Region

#Region "SCRAP"

    ''' <summary>
    ''' Returns the get_SCRAPMAS result sets for sCode. Errors are rethrown.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSCRAP(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            oAdapt = New SqlDataAdapter("get_SCRAPMAS", oConn_Main)
            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@SM_cod", SqlDbType.VarChar, 15))
            ' The name here differs in case from "@SM_cod" added above. SqlParameterCollection
            ' falls back to a case-insensitive match when no exact name matches, so this sets the
            ' same parameter.
            oAdapt.SelectCommand.Parameters("@Sm_cod").Value = sCode
            If Not IsNothing(oAdapt) Then
                DtSet = New DataSet
                oAdapt.Fill(DtSet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
            Throw
        End Try
        Return DtSet
    End Function

    ' Returns 0 when the scrap was deleted, 1 when it is on an exchange and was kept, 3 on an error.
    <WebMethod()> _
    Public Function fiDeleteScrapMas(ByVal sCons As String, ByVal sCode As String) As Int16

        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)

            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "DEL_SCRAPMAS"
            Cmd1.Parameters.Add("@sm_cod", SqlDbType.VarChar, 15).Value = sCode

            Dim oParam As New SqlClient.SqlParameter("@trnexist", SqlDbType.Int)
            oParam.Direction = ParameterDirection.Output
            Cmd1.Parameters.Add(oParam)

            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()
            ' If DEL_SCRAPMAS leaves @trnexist null, the conversion throws and the result becomes
            ' 3.
            fiDeleteScrapMas = Convert.ToInt16(oParam.Value)

        Catch ex As Exception
            fiDeleteScrapMas = 3
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "INSPAYERS"

    ''' <summary>
    ''' Returns the get_inspayers result sets for sCode, with up to 20 characters sent. Exceptions
    ''' are swallowed: the caller then gets DtSet as it stands, possibly with no tables, and cannot
    ''' see the cause.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetInspayers(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            oAdapt = New SqlDataAdapter("get_inspayers", oConn_Main)
            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@ins_code", SqlDbType.VarChar, 20))
            oAdapt.SelectCommand.Parameters("@ins_code").Value = sCode
            If Not IsNothing(oAdapt) Then
                DtSet = New DataSet
                oAdapt.Fill(DtSet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
        End Try
        Return DtSet
    End Function
#End Region

#Region "Delete SalesMan"

    <WebMethod()> _
    Public Function fiDeleteSalesManMas(ByVal sCons As String, ByVal sCode As String) As Int16

        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            '    Open Connection 
            Cmd1.Connection = fvOpenConn_Main(sCons)

            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "DEL_REPMAS"
            Cmd1.Parameters.Add("@rm_cod", SqlDbType.VarChar, 15).Value = sCode

            Dim oParam As New SqlClient.SqlParameter("@trnexist", SqlDbType.Int)
            oParam.Direction = ParameterDirection.Output
            Cmd1.Parameters.Add(oParam)

            Cmd1.ExecuteNonQuery()
            ' Return Value 
            Cmd1.Parameters.Clear()
            fiDeleteSalesManMas = Convert.ToInt16(oParam.Value)

        Catch ex As Exception
            fiDeleteSalesManMas = 3
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "STOMAS "

    ''' <summary>
    ''' Fills RsDet, passed by reference, with the GET_STOMAS result sets for sCode, so callers must
    ''' read RsDet. The returned DtSet is left without tables by this method. Exceptions are
    ''' swallowed, and RsDet stays as the caller passed it if the failure comes before it is
    ''' reassigned.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetStomas(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            oAdapt = New SqlDataAdapter("GET_STOMAS", oConn_Main)
            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@st_cod", SqlDbType.VarChar, 15))
            oAdapt.SelectCommand.Parameters("@st_cod").Value = sCode
            If Not IsNothing(oAdapt) Then
                ' RsDet is replaced with a new DataSet, so anything the caller passed in is
                ' dropped rather than merged.
                RsDet = New DataSet
                oAdapt.Fill(RsDet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
        End Try
        Return DtSet
    End Function


#End Region

#Region "RATEUPDPROD"
    ''' <summary>
    ''' Returns the get_rateupdproducts result sets filtered by cc, Gc and Sgc, each sent as VarChar
    ''' of up to 15 characters. Errors are rethrown.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRateUpdProducts(ByVal sCons As String, ByVal cc As String, ByVal Gc As String, ByVal Sgc As String) As DataSet
        Dim oAdapt As SqlDataAdapter
        Dim DtSet As New DataSet

        Try
            oConn_Main = New SqlConnection(sCons)
            oAdapt = New SqlDataAdapter("get_rateupdproducts", oConn_Main)
            oAdapt.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Parameters.Add returns the parameter it was given, so its Value can be set in the
            ' same statement.
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@cc", SqlDbType.VarChar, 15)).Value = cc
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@gc", SqlDbType.VarChar, 15)).Value = Gc
            oAdapt.SelectCommand.Parameters.Add(New SqlParameter("@sgc", SqlDbType.VarChar, 15)).Value = Sgc
            If Not IsNothing(oAdapt) Then
                DtSet = New DataSet
                oAdapt.Fill(DtSet)
                oAdapt.Dispose()
            End If

        Catch ex As Exception
            Throw
        End Try
        Return DtSet
    End Function
#End Region
#Region "SALES SERVICE"

    ''' <summary>
    ''' Sends the six cst_ values of a ClassStock object, read from the Ts XML, to UPD_STOMAS.
    ''' Returns True on success, or False on any exception after deserialization. Malformed XML
    ''' throws before the Try.
    ''' </summary>
    <WebMethod()> _
 Public Function fbUpdStock(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand
        Dim ser = New Xml.Serialization.XmlSerializer(GetType(ClassStock))
        Dim teststring As New StringReader(Ts)

        Dim xmldeserializer = CType(ser.Deserialize(teststring), ClassStock)

        teststring.Close()

        Try

            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "UPD_STOMAS"
            ' The Float parameters carry no size, which is fine for fixed-width types. @st_bn is
            ' the single text value and is cut to 15 characters.
            Cmd1.Parameters.Add("@ST_ID", SqlDbType.Float).Value = xmldeserializer.cst_id
            Cmd1.Parameters.Add("@st_bn", SqlDbType.NVarChar, 15).Value = xmldeserializer.cst_bn
            Cmd1.Parameters.Add("@st_exp", SqlDbType.Float).Value = xmldeserializer.cst_exp
            Cmd1.Parameters.Add("@st_ptax", SqlDbType.Float).Value = xmldeserializer.cst_ptax
            Cmd1.Parameters.Add("@st_tps", SqlDbType.Float).Value = xmldeserializer.cst_tps
            Cmd1.Parameters.Add("@st_mrp", SqlDbType.Float).Value = xmldeserializer.cst_mrp
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbUpdStock = True

        Catch ex As Exception
            fbUpdStock = False

            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Sends one set of SD_ values, together with ID, to UPD_SALDET. Every amount is passed through
    ''' exactly as given; nothing here is derived from the other arguments. Returns True when the
    ''' procedure ran, False on any exception.
    ''' </summary>
    <WebMethod()> _
    Public Function fbUpdSALDET(ByVal ID As Double, ByVal SD_PC As String, ByVal SD_PN As String, ByVal SD_QTY As Double, ByVal SD_SRT As Double _
   , ByVal SD_TAXAMT As Double, ByVal SD_STPER As Double, ByVal SD_AMT As Double, ByVal SD_MRP As Double, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "UPD_SALDET"
            Cmd1.Parameters.Add("@ID", SqlDbType.Float, 15).Value = ID
            Cmd1.Parameters.Add("@SD_PC", SqlDbType.VarChar, 20).Value = SD_PC
            Cmd1.Parameters.Add("@SD_PN", SqlDbType.VarChar, 25).Value = SD_PN
            Cmd1.Parameters.Add("@SD_QTY", SqlDbType.Float).Value = SD_QTY
            Cmd1.Parameters.Add("@SD_SRT", SqlDbType.Float).Value = SD_SRT
            Cmd1.Parameters.Add("@SD_TAXAMT", SqlDbType.Float).Value = SD_TAXAMT
            Cmd1.Parameters.Add("@SD_STPER", SqlDbType.Float).Value = SD_STPER
            Cmd1.Parameters.Add("@SD_AMT", SqlDbType.Float).Value = SD_AMT
            Cmd1.Parameters.Add("@SD_MRP", SqlDbType.Float).Value = SD_MRP
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbUpdSALDET = True
        Catch ex As Exception
            fbUpdSALDET = False
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Sends SH_AMT and SH_TAX for ID to UPD_SALHEAD on its own connection from fvOpenConn_Main,
    ''' returning True on success.
    ''' </summary>
    <WebMethod()> _
    Public Function fbUpdSALHEAD(ByVal ID As Double, ByVal SH_AMT As Double, ByVal SH_TAX As Double, ByVal sCons As String) As Boolean
        Dim Cmd1 As New SqlClient.SqlCommand

        Try
            Cmd1.Connection = fvOpenConn_Main(sCons)
            Cmd1.CommandType = CommandType.StoredProcedure
            Cmd1.CommandText = "UPD_SALHEAD"
            Cmd1.Parameters.Add("@ID", SqlDbType.Float, 15).Value = ID
            Cmd1.Parameters.Add("@SH_AMT", SqlDbType.Float).Value = SH_AMT
            Cmd1.Parameters.Add("@SH_TAX", SqlDbType.Float).Value = SH_TAX
            Cmd1.ExecuteNonQuery()
            Cmd1.Parameters.Clear()

            fbUpdSALHEAD = True
        Catch ex As Exception
            ' The message goes to MsgBox, and the caller sees nothing but False.
            MsgBox(Err.Description)
            fbUpdSALHEAD = False
            Exit Function
        Finally
            fvCloseConn_Main()
        End Try
    End Function


#End Region

End Class
