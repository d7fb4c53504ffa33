Imports System.Web.Services
Imports System.Xml
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class ClassServer

    ''' <summary>
    ''' Returns the get_procat result sets for sCode. Errors are rethrown with their stack trace.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetProCatmas(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim RsTmas As DataSet = New DataSet
        Dim oDaTmas As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDaTmas = New SqlDataAdapter("get_procat", oConn_Main)
            oDaTmas.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaTmas.SelectCommand.Parameters.Add(New SqlParameter("@ct_cod", SqlDbType.VarChar, 15))
            oDaTmas.SelectCommand.Parameters.Item("@ct_cod").Value = sCode
            If Not IsNothing(oDaTmas) Then
                RsTmas = New DataSet
                ' Fill opens the closed oConn_Main and closes it again afterwards, which is why
                ' this method never calls fvCloseConn_Main.
                oDaTmas.Fill(RsTmas)
                oDaTmas.Dispose()
            End If

        Catch Ex As Exception
            Throw
        End Try
        Return RsTmas
    End Function
    ''' <summary>
    ''' Adds or edits a record through add_PROCAT from ClassProcat XML in Ts. The result is text:
    ''' "1" on success, otherwise the exception message, so callers must compare it with "1".
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddProCatmas(ByVal Ts As String, ByVal sCons As String) As String
        Dim oCmd As New SqlCommand
        Dim str As StringReader
        Dim XmlSer As New System.Xml.Serialization.XmlSerializer(GetType(ClassProcat))
        str = New System.IO.StringReader(Ts)
        Dim OrdhdTab As ClassProcat
        ' Deserialize returns Object, which is assigned to the ClassProcat variable. XML with
        ' another root fails here, before the Try, and the exception reaches the caller.
        OrdhdTab = XmlSer.Deserialize(str)
        str.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "add_PROCAT"
            oCmd.Parameters.Add("@ct_cod", SqlDbType.VarChar, 15).Value = OrdhdTab.cCAT_cod
            oCmd.Parameters.Add("@ct_nm", SqlDbType.VarChar, 50).Value = OrdhdTab.cCAT_nm
            ' The four CCAT_ values are sent as floats exactly as given; this method applies no
            ' range check of its own.
            oCmd.Parameters.Add("@CT_RPER", SqlDbType.Float, 10).Value = OrdhdTab.CCAT_RPER
            oCmd.Parameters.Add("@CT_WPER", SqlDbType.Float, 10).Value = OrdhdTab.CCAT_WPER
            oCmd.Parameters.Add("@CT_CPER", SqlDbType.Float, 10).Value = OrdhdTab.CCAT_CPER
            oCmd.Parameters.Add("@CT_NPER", SqlDbType.Float, 10).Value = OrdhdTab.CCAT_NPER
            oCmd.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = OrdhdTab.CEDIT

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddProCatmas = "1"
        Catch Ex As Exception
            ' Err.Description is the message of the caught exception, so an SQL error text travels
            ' back as the return value.
            fbAddProCatmas = Err.Description
        Finally
            fvCloseConn_Main()
        End Try

    End Function
    ''' <summary>
    ''' Runs RPT_STKSTA with the branch, group, date text and Opt, and returns its result sets;
    ''' errors are rethrown. Brcod is passed ByRef but is only read here, so the caller's variable
    ''' is left unchanged.
    ''' </summary>
    <WebMethod()> _
       Public Function fvRPTSTKSTA(ByVal sConnStr As String, ByVal FromDt As String, ByRef Brcod As String, ByVal Grcod As String, ByVal Opt As Integer) As DataSet
        Dim RsCheque As DataSet = New DataSet
        Dim oDaCheque As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaCheque = New SqlDataAdapter("RPT_STKSTA", oConn_Main)
            oDaCheque.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaCheque.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            oDaCheque.SelectCommand.Parameters.Add(New SqlParameter("@GRCOD", SqlDbType.VarChar, 15)).Value = Grcod
            ' The date is sent as VarChar of size 10, not as DateTime. The text reaches the
            ' procedure unparsed and is cut to 10 characters, so its format must be one RPT_STKSTA
            ' accepts.
            oDaCheque.SelectCommand.Parameters.Add(New SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = FromDt
            oDaCheque.SelectCommand.Parameters.Add(New SqlParameter("@OPT", SqlDbType.Int, 1)).Value = Opt
            If Not IsNothing(oDaCheque) Then
                RsCheque = New DataSet
                oDaCheque.Fill(RsCheque)
                oDaCheque.Dispose()
            End If
        Catch Ex As Exception
            Throw
        End Try
        Return RsCheque
    End Function
    ''' <summary>
    ''' Returns the result sets of get_firmall, which is called without parameters. Exceptions are
    ''' swallowed and the caller gets the DataSet as it stands, possibly without tables.
    ''' </summary>
    <WebMethod()> _
   Public Function Get_Firmall(ByVal sConnStr As String) As DataSet
        Dim RsFirm As New DataSet
        Dim oDaFirm As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaFirm = New SqlDataAdapter("get_firmall", oConn_Main)
            oDaFirm.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(oDaFirm) Then
                RsFirm = New DataSet
                oDaFirm.Fill(RsFirm)
                oDaFirm.Dispose()
            End If
        Catch Ex As Exception
        End Try
        Return RsFirm
    End Function

    <WebMethod()> _
      Public Function fbAddSpAdjdet(ByVal Ts As String, ByVal sCons As String, ByVal AdjXml As String) As Double
        Dim oCmd As New SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_adj"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Sbhvn", Ts))
            ' CDate parses the Sbdt text using the current culture settings. Text it cannot read
            ' throws, and the method returns 0.
            oCmd.Parameters.Add("@dt", SqlDbType.DateTime, 10).Value = CDate(XmlstringRead("Sbdt", Ts))
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = XmlstringRead("Sbhbc", Ts)
            ' The exact text "true" maps to 1; any other value, such as "false", maps to 0.
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(XmlstringRead("SbhExists", Ts) = "true", 1, 0)
            Dim paramNewVoucher As New SqlParameter("@nvn", SqlDbType.Float)
            paramNewVoucher.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(paramNewVoucher)
            ' Sent as SqlDbType.Xml, so the server must accept AdjXml as well-formed XML.
            ' Malformed text makes ExecuteNonQuery throw, and the result is 0.
            oCmd.Parameters.Add("@spadjXml", SqlDbType.Xml).Value = AdjXml
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddSpAdjdet = Convert.ToDouble(paramNewVoucher.Value)
        Catch Ex As Exception
            fbAddSpAdjdet = 0

        Finally
            fvCloseConn_Main()
        End Try

    End Function
    <WebMethod()> _
      Public Function fdGetSpAdjVou(ByVal sCons As String) As Double
        Dim dvoucher As SqlParameter
        Dim oCmd As New SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "get_SpAdjvou"
            dvoucher = New SqlParameter("@Vouno", SqlDbType.Float)
            dvoucher.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(dvoucher)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fdGetSpAdjVou = Convert.ToDouble(dvoucher.Value)
        Catch Ex As Exception
            fdGetSpAdjVou = 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fdGetStockID(ByVal sCons As String, ByVal Spcod As String, ByVal Brcod As String, ByVal Id As Double) As Double
        Dim dvoucher As SqlParameter
        Dim oCmd As New SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "GET_STOCKFORADJSTID"
            oCmd.Parameters.Add("@code", SqlDbType.VarChar, 25).Value = Spcod
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = Brcod
            oCmd.Parameters.Add("@stid", SqlDbType.Float).Value = Id
            dvoucher = New SqlParameter("@stqty", SqlDbType.Float)
            dvoucher.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(dvoucher)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fdGetStockID = Convert.ToDouble(dvoucher.Value)
        Catch Ex As Exception
            fdGetStockID = 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fDUpdSpAdj(ByVal Vn As Double, ByVal Brcod As String, ByVal sCons As String, ByVal sUser As String, ByVal idecpos As Integer) As String
        Dim oCmd As New SqlCommand
        Dim dVoucher As SqlParameter
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "upd_StAdj"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Vn
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = Brcod
            oCmd.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = sUser
            oCmd.Parameters.Add("@decpos", SqlDbType.Int, 1).Value = idecpos
            dVoucher = New SqlParameter("@spadjno", SqlDbType.VarChar, 25)
            dVoucher.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(dVoucher)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            ' Convert.ToString turns a DBNull output into String.Empty, so a null @spadjno comes
            ' back as "" rather than "0".
            fDUpdSpAdj = Convert.ToString(dVoucher.Value)
        Catch Ex As Exception
            fDUpdSpAdj = "0"
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Returns the GET_SPADJCOPY result sets for Brcod. Exceptions are swallowed.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGETSpAdjCOPY(ByVal sConnStr As String, ByVal Brcod As String) As DataSet
        Dim RsAdjcopy As New DataSet
        Dim oDaAdjcopy As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaAdjcopy = New SqlDataAdapter("GET_SPADJCOPY", oConn_Main)
            oDaAdjcopy.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaAdjcopy.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oDaAdjcopy) Then
                RsAdjcopy = New DataSet
                oDaAdjcopy.Fill(RsAdjcopy)
                oDaAdjcopy.Dispose()
            End If
        Catch Ex As Exception
        End Try
        Return RsAdjcopy
    End Function
    ''' <summary>
    ''' Loads two result groups for DVn in separate fills: get_Adjhead fills the returned DataSet
    ''' and get_Adjdet fills RsDet by reference. The head query runs first, so if it throws the
    ''' method exits before RsDet is touched.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetSpAdjTemp(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsHead As New DataSet
        Dim oDaHead As SqlDataAdapter
        Try 'Head
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDaHead = New SqlDataAdapter("get_Adjhead", oConn_Main)
            oDaHead.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaHead.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            oDaHead.SelectCommand.Parameters.Item("@vn").Value = DVn

            If Not IsNothing(oDaHead) Then
                RsHead = New DataSet
                oDaHead.Fill(RsHead)
                oDaHead.Dispose()
            End If
        Catch Ex As Exception
            Throw
        End Try
        Try 'Detail
            ' A new connection is assigned to oConn_Main for the detail query, replacing the one
            ' used for the head.
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDaHead = New SqlDataAdapter("get_Adjdet", oConn_Main)
            oDaHead.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaHead.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            oDaHead.SelectCommand.Parameters.Item("@vn").Value = DVn

            If Not IsNothing(oDaHead) Then
                ' RsDet is replaced, not appended to, so any DataSet the caller passed in is
                ' dropped.
                RsDet = New DataSet
                oDaHead.Fill(RsDet)
                oDaHead.Dispose()
            End If
        Catch Ex As Exception
            Throw
        End Try
        Return RsHead
    End Function
    ''' <summary>
    ''' Returns the GET_STOCKFORADJ result sets for code and BRCOD. On an exception the message is
    ''' shown through MsgBox and the DataSet is still returned, filled or not.
    ''' </summary>
    <WebMethod()> _
     Public Function fvGetStockforADJ(ByVal sCons As String, ByVal code As String, ByVal BRCOD As String) As DataSet
        Dim RsStock As New DataSet
        Dim oDaStock As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDaStock = New SqlDataAdapter("GET_STOCKFORADJ", oConn_Main)
            oDaStock.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaStock.SelectCommand.Parameters.Add(New SqlParameter("@code", SqlDbType.VarChar, 15))
            oDaStock.SelectCommand.Parameters.Item("@code").Value = code
            oDaStock.SelectCommand.Parameters.Add(New SqlParameter("@BRcod", SqlDbType.VarChar, 3))
            ' "@BRCOD" differs in case from "@BRcod" added above. SqlParameterCollection matches
            ' names case-insensitively when no exact match exists, so both refer to the one
            ' parameter.
            oDaStock.SelectCommand.Parameters.Item("@BRCOD").Value = BRCOD
            If Not IsNothing(oDaStock) Then
                RsStock = New DataSet
                oDaStock.Fill(RsStock)
                oDaStock.Dispose()
            End If

        Catch Ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsStock
    End Function

    ''' <summary>
    ''' Returns the RPT_SPADJ result sets for Billno and Brcod. Exceptions are swallowed.
    ''' </summary>
    <WebMethod()> _
    Public Function fvRptSpAdj(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String) As DataSet
        Dim RsBill As DataSet = New DataSet
        Dim oDaBill As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaBill = New SqlDataAdapter("RPT_SPADJ", oConn_Main)
            oDaBill.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Billno is cut to 10 characters here, while the RPT_BILL, RPT_PRETDRNOTE and RPT_tfr
            ' calls allow 15.
            oDaBill.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 10)).Value = Billno
            oDaBill.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oDaBill) Then
                RsBill = New DataSet
                oDaBill.Fill(RsBill)
                oDaBill.Dispose()
            End If
        Catch Ex As Exception
        End Try
        Return RsBill
    End Function
    ''' <summary>
    ''' Adds a row through ADD_ADHOCBATCH. Dt comes as its own argument, and the other values are
    ''' read from the Brcod, Pmcod, Batch, ExpDt, Mrp, Cost, Refno and Un tags of Ts. Returns True
    ''' on success; on error it shows the message and returns False.
    ''' </summary>
    <WebMethod()> _
  Public Function fbAddbatch(ByVal Ts As String, ByVal sCons As String, ByVal Dt As String) As Boolean
        Dim oCmd As New SqlCommand

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "ADD_ADHOCBATCH"
            oCmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            oCmd.Parameters.Add("@PMCODE", SqlDbType.VarChar, 20).Value = XmlstringRead("Pmcod", Ts)
            oCmd.Parameters.Add("@batch", SqlDbType.VarChar, 15).Value = XmlstringRead("Batch", Ts)
            ' @exp is VarChar of size 4, so ExpDt text longer than 4 characters is cut to its
            ' first 4.
            oCmd.Parameters.Add("@exp", SqlDbType.VarChar, 4).Value = XmlstringRead("ExpDt", Ts)
            oCmd.Parameters.Add("@mrp", SqlDbType.Float, 13).Value = Val(XmlstringRead("Mrp", Ts))
            oCmd.Parameters.Add("@cost", SqlDbType.Float, 10).Value = Val(XmlstringRead("Cost", Ts))
            oCmd.Parameters.Add("@ref", SqlDbType.VarChar, 15).Value = XmlstringRead("Refno", Ts)
            ' Val turns a non-numeric Un into 0 before it is sent.
            oCmd.Parameters.Add("@un", SqlDbType.Int, 1).Value = Val(XmlstringRead("Un", Ts))
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddbatch = True
        Catch Ex As Exception
            fbAddbatch = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fiDeletePromas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim odComm As New SqlCommand
        Dim opResult As SqlParameter

        Try
            odComm.Connection = fvOpenConn_Main(sCons)
            odComm.CommandType = CommandType.StoredProcedure
            odComm.CommandText = "del_procat"
            odComm.Parameters.Add("@ct_cod", SqlDbType.VarChar, 15).Value = sCode
            opResult = New SqlParameter("@trnexists", SqlDbType.Int)
            opResult.Direction = ParameterDirection.Output
            odComm.Parameters.Add(opResult)
            odComm.ExecuteNonQuery()
            odComm.Parameters.Clear()
            fiDeletePromas = Convert.ToInt16(opResult.Value)
        Catch Ex As Exception
            fiDeletePromas = 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Sends Rper, Wper, Cper and Nper for sCode to UPD_GRPRATE. Returns 1 when the call completes
    ''' and 3 on an exception; the initial 0 is overwritten on both paths.
    ''' </summary>
    <WebMethod()> _
    Public Function fiUPdatGrprates(ByVal sCons As String, ByVal sCode As String, ByVal Rper As Double, ByVal Wper As Double, ByVal Cper As Double, ByVal Nper As Double) As Int16
        Dim oCmUpd As New SqlCommand

        fiUPdatGrprates = 0
        Try
            oCmUpd.Connection = fvOpenConn_Main(sCons)
            oCmUpd.CommandType = CommandType.StoredProcedure
            oCmUpd.CommandText = "UPD_GRPRATE"
            oCmUpd.Parameters.Add("@grcod", SqlDbType.VarChar, 15).Value = sCode
            oCmUpd.Parameters.Add("@rper", SqlDbType.Float).Value = Rper
            oCmUpd.Parameters.Add("@wper", SqlDbType.Float).Value = Wper
            oCmUpd.Parameters.Add("@cper", SqlDbType.Float).Value = Cper
            oCmUpd.Parameters.Add("@nper", SqlDbType.Float).Value = Nper

            oCmUpd.ExecuteReader()
            oCmUpd.Parameters.Clear()
            fiUPdatGrprates = 1
        Catch Ex As Exception
            fiUPdatGrprates = 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Returns the get_dosage result sets for sCode. Exceptions are swallowed.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetDosage(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim RsDosage As DataSet = New DataSet
        Dim oDaDosage As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDaDosage = New SqlDataAdapter("get_dosage", oConn_Main)
            oDaDosage.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaDosage.SelectCommand.Parameters.Add(New SqlParameter("@dos_cod", SqlDbType.VarChar, 15))
            oDaDosage.SelectCommand.Parameters.Item("@dos_cod").Value = sCode
            If Not IsNothing(oDaDosage) Then
                RsDosage = New DataSet
                oDaDosage.Fill(RsDosage)
                oDaDosage.Dispose()
            End If

        Catch Ex As Exception
        End Try
        Return RsDosage
    End Function
    ''' <summary>
    ''' Returns the RPT_BILL result sets for Billno, Brcod and Typ. Stored-procedure parameters are
    ''' matched by name, so the order they are added in does not matter. Exceptions are swallowed.
    ''' </summary>
    <WebMethod()> _
     Public Function fvRptbill(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim RsBill As DataSet = New DataSet
        Dim oDaBill As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaBill = New SqlDataAdapter("RPT_BILL", oConn_Main)
            oDaBill.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaBill.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            oDaBill.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 1)).Value = Typ
            oDaBill.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oDaBill) Then
                RsBill = New DataSet
                oDaBill.Fill(RsBill)
                oDaBill.Dispose()
            End If
        Catch Ex As Exception
        End Try
        Return RsBill
    End Function


    <WebMethod()> _
   Public Function fvRptvegord(ByVal sConnStr As String, ByVal dt As String, ByVal Opt As Integer) As DataSet
        Dim RsVeg As DataSet = New DataSet
        Dim oDaVeg As SqlDataAdapter
        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            If Opt = 0 Then
                oDaVeg = New SqlDataAdapter("RPT_VEGORD", oConn_Main)
            Else
                oDaVeg = New SqlDataAdapter("RPT_VEGORDCROSS", oConn_Main)
            End If

            ' oDaVeg is assigned on both branches of the If, so these settings apply to whichever
            ' procedure was chosen.
            oDaVeg.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaVeg.SelectCommand.Parameters.Add(New SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = dt
            If Not IsNothing(oDaVeg) Then
                RsVeg = New DataSet
                oDaVeg.Fill(RsVeg)
                oDaVeg.Dispose()
            End If
        Catch Ex As Exception
        End Try
        Return RsVeg
    End Function

    ''' <summary>
    ''' Returns the RPT_PRETDRNOTE result sets for Billno and Brcod. Exceptions are swallowed, and
    ''' the DataSet comes back empty or partly filled.
    ''' </summary>
    <WebMethod()> _
    Public Function fvRptPurchaseReturnDebitnote(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim RsVat As DataSet = New DataSet
        Dim oDaVat As SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaVat = New SqlDataAdapter("RPT_PRETDRNOTE", oConn_Main)
            oDaVat.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaVat.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            oDaVat.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oDaVat) Then
                RsVat = New DataSet
                oDaVat.Fill(RsVat)
                oDaVat.Dispose()
            End If
        Catch Ex As Exception

        End Try
        Return RsVat
    End Function
    ''' <summary>
    ''' Returns the RPT_tfr result sets for Billno and Brcod. Exceptions are swallowed.
    ''' </summary>
    <WebMethod()> _
    Public Function fvRptTransfer(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String) As DataSet
        Dim RsVat As DataSet = New DataSet
        Dim oDaVat As SqlDataAdapter

        Try
            oConn_Main = New SqlClient.SqlConnection(sConnStr)
            oDaVat = New SqlDataAdapter("RPT_tfr", oConn_Main)
            oDaVat.SelectCommand.CommandType = CommandType.StoredProcedure
            oDaVat.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            oDaVat.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(oDaVat) Then
                RsVat = New DataSet
                oDaVat.Fill(RsVat)
                oDaVat.Dispose()
            End If
        Catch Ex As Exception

        End Try
        Return RsVat
    End Function

End Class
