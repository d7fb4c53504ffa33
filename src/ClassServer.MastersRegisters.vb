''' <summary>
''' Methods the callers use that no other ClassServer file holds. Each opens the connection string
''' it is given and calls one stored procedure with typed parameters.
''' </summary>
Partial Public Class ClassServer

#Region "Helpers"
    ''' <summary>
    ''' Builds an input parameter with name, type, size and value in one expression, so call sites
    ''' can pass a list of them straight to fvProcDs or fbProcExec. The size has no effect on
    ''' fixed-width types such as Int and Float. For VarChar it is the declared length.
    ''' </summary>
    Private Function fpPrm(ByVal sName As String, ByVal oTyp As SqlDbType, ByVal iSize As Integer, ByVal oVal As Object) As SqlClient.SqlParameter
        fpPrm = New SqlClient.SqlParameter(sName, oTyp, iSize)
        fpPrm.Value = oVal
    End Function

    ''' <summary>
    ''' Builds an output parameter with no value. The caller keeps its own reference to it and reads
    ''' Value only after fbProcExec has returned True.
    ''' </summary>
    Private Function fpOut(ByVal sName As String, ByVal oTyp As SqlDbType, ByVal iSize As Integer) As SqlClient.SqlParameter
        fpOut = New SqlClient.SqlParameter(sName, oTyp, iSize)
        fpOut.Direction = ParameterDirection.Output
    End Function

    ' Fills a DataSet from the procedure; on an error the message shows and the DataSet is empty.
    Private Function fvProcDs(ByVal sCons As String, ByVal sProc As String, ByVal ParamArray oPrm() As SqlClient.SqlParameter) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlClient.SqlDataAdapter
        Try
            ' Assigns the shared oConn_Main field, as the adapter methods in the claims file also
            ' do. Fill opens and closes this connection itself.
            oConn_Main = New SqlClient.SqlConnection(sCons)
            oDa = New SqlClient.SqlDataAdapter(sProc, oConn_Main)
            ' A CommandTimeout of 0 removes the time limit, where the default would stop the query
            ' after 30 seconds.
            oDa.SelectCommand.CommandTimeout = 0
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            ' AddRange with an empty ParamArray adds nothing, so procedures without parameters,
            ' such as GET_STATEALL, go through the same path.
            oDa.SelectCommand.Parameters.AddRange(oPrm)
            oDa.Fill(oDs)
            ' A SqlParameter can sit in only one parameter collection at a time. Clearing frees
            ' these objects so they could be added to another command.
            oDa.SelectCommand.Parameters.Clear()
            oDa.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return oDs
    End Function

    ' Runs the procedure; output parameters keep their values for the caller to read.
    Private Function fbProcExec(ByVal sCons As String, ByVal sProc As String, ByVal ParamArray oPrm() As SqlClient.SqlParameter) As Boolean
        ' Unlike fvProcDs, this opens its connection through fvOpenConn_Main. The close sits in
        ' Finally, so it runs after success and failure alike.
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = sProc
            oCmd.Parameters.AddRange(oPrm)
            ' ExecuteNonQuery discards any rows the procedure selects. Output parameter values are
            ' set by the time it returns.
            oCmd.ExecuteNonQuery()
            ' Clear is reached only on the success path; afterwards the parameter objects are free
            ' to join another collection.
            oCmd.Parameters.Clear()
            fbProcExec = True
        Catch ex As Exception
            ' False tells the caller that no output values were produced. fdGetVouno, fDGetBillno,
            ' fDGetCurrencyAmt and GetEQINVFIL all test this before reading their outputs.
            fbProcExec = False
            MsgBox(ex.Message)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    Private Function fdGetVouno(ByVal sCons As String, ByVal sProc As String) As Double
        Dim oOut As SqlClient.SqlParameter = fpOut("@Vouno", SqlDbType.Float, 10)
        If fbProcExec(sCons, sProc, oOut) Then fdGetVouno = rnull(oOut.Value)
    End Function
#End Region

#Region "Masters"
    ''' <summary>
    ''' Reads the XML text Ts into a ClassCustomer with XmlSerializer and sends its fields to
    ''' ADD_CUSMAS. Deserialization sits outside any Try, so XML that does not fit ClassCustomer
    ''' raises an InvalidOperationException to the caller instead of returning False.
    ''' </summary>
    Public Function fbAddCusmas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim oCus As ClassCustomer
        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassCustomer))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oCus = CType(rdSerializer.Deserialize(rdstringReader), ClassCustomer)
        rdstringReader.Close()
        ' Each VarChar size bounds the text sent: name, address lines and e-mail 50, phone, fax,
        ' TIN and ID number 25, code and mobile 15. @Cu_Lim and @Cu_point go as Float, @cu_Btyp
        ' and @Cu_ftyp as Int, and CuEDIT as @editdata.
        Return fbProcExec(sCons, "ADD_CUSMAS", fpPrm("@cu_code", SqlDbType.VarChar, 15, oCus.Cucode), _
            fpPrm("@cu_name", SqlDbType.VarChar, 50, oCus.CuNM), fpPrm("@cu_ad1", SqlDbType.VarChar, 50, oCus.CuAd1), _
            fpPrm("@cu_ad2", SqlDbType.VarChar, 50, oCus.Cuad2), fpPrm("@cu_ad3", SqlDbType.VarChar, 50, oCus.CuAD3), _
            fpPrm("@cu_ph", SqlDbType.VarChar, 25, oCus.CuPHONE), fpPrm("@cu_mobile", SqlDbType.VarChar, 15, oCus.CuMob), _
            fpPrm("@cu_fax", SqlDbType.VarChar, 25, oCus.CuFax), fpPrm("@cu_email", SqlDbType.VarChar, 50, oCus.CuEMAIL), _
            fpPrm("@cu_tin", SqlDbType.VarChar, 25, oCus.CuTin), fpPrm("@cu_idno", SqlDbType.VarChar, 25, oCus.CuIdno), _
            fpPrm("@cu_Btyp", SqlDbType.Int, 4, oCus.CuType), fpPrm("@Cu_Lim", SqlDbType.Float, 15, oCus.CuInvLimit), _
            fpPrm("@Cu_point", SqlDbType.Float, 15, oCus.CuPoint), fpPrm("@Cu_ftyp", SqlDbType.Int, 4, oCus.Ftyp), _
            fpPrm("@editdata", SqlDbType.Int, 1, oCus.CuEDIT))
    End Function

    Public Function fvGetCusmas(ByVal sCons As String, ByVal sCode As String, ByVal sType As String) As DataSet
        Return fvProcDs(sCons, "GET_CUSMAS", fpPrm("@cu_code", SqlDbType.VarChar, 15, sCode), fpPrm("@typ", SqlDbType.VarChar, 1, sType))
    End Function

    ''' <summary>
    ''' Looks up customers by mobile number, bounded to 15 characters as in ADD_CUSMAS.
    ''' </summary>
    Public Function fvGetCusmasMob(ByVal sCons As String, ByVal sMob As String) As DataSet
        Return fvProcDs(sCons, "GET_CUSMASMOB", fpPrm("@cu_mobile", SqlDbType.VarChar, 15, sMob))
    End Function

    Public Function fvGetAcmas(ByVal sConnStr As String, ByVal sCode As String) As DataSet
        Return fvProcDs(sConnStr, "GET_ACMAS", fpPrm("@ac_cod", SqlDbType.VarChar, 15, sCode))
    End Function

    ' The state record comes as a ClassGeneric (ClassStateMasFn.Insertdata).
    Public Function fbAddState(ByVal Ts As String, ByVal sCons As String) As Boolean
        ' cge_cod, cge_nm and cge_sch go to @sc_cod, @sc_name and @sc_sf. CEDIT travels as
        ' @editdata, the same parameter name that ADD_CUSMAS and ADD_USER receive.
        Dim oGen As ClassGeneric
        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassGeneric))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oGen = CType(rdSerializer.Deserialize(rdstringReader), ClassGeneric)
        rdstringReader.Close()
        Return fbProcExec(sCons, "ADD_STATE", fpPrm("@sc_cod", SqlDbType.VarChar, 15, oGen.cge_cod), _
            fpPrm("@sc_name", SqlDbType.VarChar, 50, oGen.cge_nm), fpPrm("@sc_sf", SqlDbType.VarChar, 15, oGen.cge_sch), _
            fpPrm("@editdata", SqlDbType.Int, 1, oGen.CEDIT))
    End Function

    Public Function fvGetState(ByVal sCons As String, ByVal sCode As String) As DataSet
        Return fvProcDs(sCons, "GET_STATE", fpPrm("@sc_cod", SqlDbType.VarChar, 15, sCode))
    End Function

    Public Function fvGetStateall(ByVal sCons As String) As DataSet
        Return fvProcDs(sCons, "GET_STATEALL")
    End Function
#End Region

#Region "Users"
    ''' <summary>
    ''' Takes the same deserialize-then-execute steps as fbAddCusmas, for ClassUser and ADD_USER.
    ''' Each of the three rights flags is one character, menu rights allow up to 50 characters and
    ''' the branch code 3.
    ''' </summary>
    Public Function fbAddUser(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim oUsr As ClassUser
        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassUser))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oUsr = CType(rdSerializer.Deserialize(rdstringReader), ClassUser)
        rdstringReader.Close()
        Return fbProcExec(sCons, "ADD_USER", fpPrm("@usr_sUsername", SqlDbType.VarChar, 15, oUsr.UsrName), _
            fpPrm("@usr_sPassword", SqlDbType.VarChar, 15, oUsr.UsrPwd), fpPrm("@usr_sBrCode", SqlDbType.VarChar, 3, oUsr.UsrBranch), _
            fpPrm("@usr_cCancelRights", SqlDbType.VarChar, 1, oUsr.Usrcancelrights), fpPrm("@usr_cCopyRights", SqlDbType.VarChar, 1, oUsr.UsrCopyrights), _
            fpPrm("@usr_cEditRights", SqlDbType.VarChar, 1, oUsr.UsrEditrights), fpPrm("@usr_sMenuRights", SqlDbType.VarChar, 50, oUsr.UsrMenurights), _
            fpPrm("@usr_typ", SqlDbType.Int, 4, oUsr.UsrTyp), fpPrm("@usr_cardno", SqlDbType.VarChar, 25, oUsr.Cardno), _
            fpPrm("@usr_cardname", SqlDbType.VarChar, 50, oUsr.Cardname), fpPrm("@usr_cardpwd", SqlDbType.VarChar, 15, oUsr.CardPwd), _
            fpPrm("@editdata", SqlDbType.Int, 1, oUsr.Usreditdata))
    End Function

    Public Function fvGetUser(ByVal sConnStr As String, ByVal sName As String) As DataSet
        Return fvProcDs(sConnStr, "GET_USER", fpPrm("@usr_sUsername", SqlDbType.VarChar, 15, sName))
    End Function

    ''' <summary>
    ''' Matches on user name, card number and card password together through GET_CARDUSER, and
    ''' returns its rows as the DataSet.
    ''' </summary>
    Public Function fvGetCARDUser(ByVal sConnStr As String, ByVal sName As String, ByVal sCardno As String, ByVal sPwd As String) As DataSet
        Return fvProcDs(sConnStr, "GET_CARDUSER", fpPrm("@usr_sUsername", SqlDbType.VarChar, 15, sName), _
            fpPrm("@usr_cardno", SqlDbType.VarChar, 25, sCardno), fpPrm("@usr_cardpwd", SqlDbType.VarChar, 15, sPwd))
    End Function

    ' Returns 0 when the user was deleted, 1 when not (ClassUserFn.DeleteData reads 1 as "Cannot Delete").
    Public Function fbDeleteUser(ByVal sConnStr As String, ByVal sName As String) As Integer
        ' IIf picks 0 when fbProcExec returns True and 1 when it returns False. For example, a
        ' DEL_USER error shows its message box and the caller gets 1. The Object from IIf is
        ' converted to the Integer return value.
        Return IIf(fbProcExec(sConnStr, "DEL_USER", fpPrm("@usr_sUsername", SqlDbType.VarChar, 15, sName)), 0, 1)
    End Function

    ' Licence panel of frmLogin: stores the key the caller has already checked, with the number of
    ' days, in the trading database (m_Constring is set when frmLogin loads).
    Public Function fbAddLmaster(ByVal Key As Double, ByVal Nod As Double, ByVal Lstr As String) As Boolean
        ' Takes no connection string and uses m_Constring instead. Lstr passes through RnullS
        ' before it is sent as VarChar(100).
        Return fbProcExec(m_Constring, "ADD_LMASTER", fpPrm("@key", SqlDbType.Float, 15, Key), _
            fpPrm("@nod", SqlDbType.Float, 15, Nod), fpPrm("@lstring", SqlDbType.VarChar, 100, RnullS(Lstr)))
    End Function
#End Region

#Region "Numbers"
    ''' <summary>
    ''' Each of the seven voucher-number functions below passes its own procedure name to
    ''' fdGetVouno, so each returns 0 when its call fails.
    ''' </summary>
    Public Function fDGetTRctVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_TRctvou")
    End Function

    Public Function fDGetTOpVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_TOpvou")
    End Function

    Public Function fDGetTpretVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_Tpretvou")
    End Function

    Public Function fDGetTRepackVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_TRepackvou")
    End Function

    Public Function fDGetTVEGRctVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_TVEGRctvou")
    End Function

    Public Function fDGetVEGORDVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_VEGORDvou")
    End Function

    Public Function fDGetTfrVou(ByVal sCons As String) As Double
        Return fdGetVouno(sCons, "get_Tfrvou")
    End Function

    Public Function fDGetBillno(ByVal sCons As String, ByVal Sep As Integer, ByVal Typ As Integer, ByVal Brcod As String) As String
        Dim oOut As SqlClient.SqlParameter = fpOut("@billno", SqlDbType.VarChar, 25)
        fDGetBillno = ""
        If fbProcExec(sCons, "GET_BILLNO", fpPrm("@sep", SqlDbType.Int, 4, Sep), fpPrm("@typ", SqlDbType.Int, 4, Typ), _
            fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod), oOut) Then fDGetBillno = RnullS(oOut.Value)
    End Function

    ''' <summary>
    ''' Converts Baseamt for the currency Code through GET_CURRENCYAMT. The result has no explicit
    ''' starting value, so when fbProcExec returns False the function returns 0.
    ''' </summary>
    Public Function fDGetCurrencyAmt(ByVal sCons As String, ByVal Code As String, ByVal Baseamt As Double) As Double
        Dim oOut As SqlClient.SqlParameter = fpOut("@curamt", SqlDbType.Float, 15)
        If fbProcExec(sCons, "GET_CURRENCYAMT", fpPrm("@code", SqlDbType.VarChar, 15, Code), _
            fpPrm("@baseamt", SqlDbType.Float, 15, Baseamt), oOut) Then fDGetCurrencyAmt = rnull(oOut.Value)
    End Function
#End Region

#Region "Purchase, task, GSTR-2B, e-invoice files"
    ''' <summary>
    ''' Returns the CHECKDUPPURCHASE rows for a supplier code, a bill date as ten-character text and
    ''' a bill number of up to 25 characters.
    ''' </summary>
    Public Function fvCHECKDUPPURCHASE(ByVal sCons As String, ByVal Sup As String, ByVal Bdt As String, ByVal Billno As String) As DataSet
        Return fvProcDs(sCons, "CHECKDUPPURCHASE", fpPrm("@sucod", SqlDbType.VarChar, 15, Sup), _
            fpPrm("@bdt", SqlDbType.VarChar, 10, Bdt), fpPrm("@billno", SqlDbType.VarChar, 25, Billno))
    End Function

    Public Function fbADDtask(ByVal Det As String, ByVal sCons As String) As Boolean
        ' The whole task detail travels as one XML text in an Xml parameter. A size of 0 is fine
        ' because the Xml type takes no length.
        Return fbProcExec(sCons, "ADD_TASK", fpPrm("@ORDDET", SqlDbType.Xml, 0, Det))
    End Function

    ' Returns "1" when the rows are stored, otherwise the error text.
    Public Function fsUpdategstr2b(ByVal sCons As String, ByVal Xml As String) As String
        ' Takes the same steps as fbProcExec, except that the timeout is removed and the error
        ' text is returned instead of shown, so callers have to compare the result with "1".
        Dim oCmd As New SqlClient.SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "UPD_GSTR2B"
            oCmd.CommandTimeout = 0
            oCmd.Parameters.Add(fpPrm("@xmll", SqlDbType.Xml, 0, Xml))
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fsUpdategstr2b = "1"
        Catch ex As Exception
            fsUpdategstr2b = ex.Message
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ' Returns the invoice-line table of the bill; Salfil gets its sales-head table.
    Public Function GetEQINVFIL(ByVal sCons As String, ByVal Billno As String, ByVal Bdt As String, ByVal Unit As String, ByVal Acbase As String, ByRef Salfil As String) As String
        ' Both outputs allow 200 characters and are read only when fbProcExec succeeds. On failure
        ' the function returns "" and Salfil keeps the value the caller passed in.
        Dim oInv As SqlClient.SqlParameter = fpOut("@invfil", SqlDbType.VarChar, 200)
        Dim oSal As SqlClient.SqlParameter = fpOut("@salfil", SqlDbType.VarChar, 200)
        GetEQINVFIL = ""
        If fbProcExec(sCons, "GET_EQINVFIL", fpPrm("@billno", SqlDbType.VarChar, 25, Billno), fpPrm("@bdt", SqlDbType.VarChar, 10, Bdt), _
            fpPrm("@unit", SqlDbType.VarChar, 1, Unit), fpPrm("@acbase", SqlDbType.VarChar, 100, Acbase), oInv, oSal) Then
            GetEQINVFIL = RnullS(oInv.Value)
            Salfil = RnullS(oSal.Value)
        End If
    End Function
#End Region

#Region "GST registers and GSTR-2 matching"
    Public Function fvGetGstSalereghead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTSALEREGHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetGstSRETreghead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTSRETREGHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetGstPurchasereghead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String, ByVal Opt As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTPURCHASEREGHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod), fpPrm("@opt", SqlDbType.VarChar, 1, Opt))
    End Function

    Public Function fvGetGstPretreghead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTPRETREGHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    ''' <summary>
    ''' Takes only a branch code, with no date range.
    ''' </summary>
    Public Function fvGetGstR2head(ByVal sConnStr As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTR2HEAD", fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    ''' <summary>
    ''' GET_GSTR2MATCHED, GET_GSTR2MISSINGOURS, GET_GSTR2MISSINGTHEIRS and GET_MATCHINGOURS are
    ''' called with no parameters, so callers cannot narrow them by date or branch.
    ''' </summary>
    Public Function fvGetGstr2Matched(ByVal sConnStr As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTR2MATCHED")
    End Function

    Public Function fvGetGstr2Missingours(ByVal sConnStr As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTR2MISSINGOURS")
    End Function

    Public Function fvGetGstr2MissingTheirs(ByVal sConnStr As String) As DataSet
        Return fvProcDs(sConnStr, "GET_GSTR2MISSINGTHEIRS")
    End Function

    Public Function fvGetMatchingOurs(ByVal sConnStr As String) As DataSet
        Return fvProcDs(sConnStr, "GET_MATCHINGOURS")
    End Function

    ''' <summary>
    ''' Unlike GET_MATCHINGOURS, this takes a date range and a one-character option, but no branch.
    ''' </summary>
    Public Function fvGetMatchingOthers(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Opt As String) As DataSet
        Return fvProcDs(sConnStr, "GET_MATCHINGOTHERS", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@opt", SqlDbType.VarChar, 1, Opt))
    End Function
#End Region

#Region "Purchase and VAT registers"
    Public Function fvGetPurgchagereg(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_PURGCHAGEREG", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    ''' <summary>
    ''' Shid is a Double sent as Float, and the size 15 has no effect on that type.
    ''' </summary>
    Public Function fvGetPurgchageregdet(ByVal sConnStr As String, ByVal Shid As Double) As DataSet
        Return fvProcDs(sConnStr, "GET_PURGCHAGEREGDET", fpPrm("@shid", SqlDbType.Float, 15, Shid))
    End Function

    Public Function fvGetPurchaseRetreg(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_PURCHASERETREG", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetPurchaseretregdet(ByVal sConnStr As String, ByVal Shid As Double) As DataSet
        Return fvProcDs(sConnStr, "GET_PURCHASERETREGDET", fpPrm("@shid", SqlDbType.Float, 15, Shid))
    End Function

    ''' <summary>
    ''' The VAT purchase register has three procedures, GET_VATPURREG, GET_VATPURREGHEAD and
    ''' GET_VATPURREGCRY, all called with identical parameters.
    ''' </summary>
    Public Function fvGetVatPurreg(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATPURREG", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatPurreghead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATPURREGHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatPurregcry(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATPURREGCRY", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatSalebillDet(ByVal sConnStr As String, ByVal Shid As Double) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALEBILLDET", fpPrm("@shid", SqlDbType.Float, 15, Shid))
    End Function

    ''' <summary>
    ''' The plain, CRY, Det and DetCRY sale-register procedures all receive the same date range and
    ''' branch; only the procedure name changes.
    ''' </summary>
    Public Function fvGetVatSalereg(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALEREG", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatSaleregCry(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALEREGCRY", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatSaleregDet(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALEREGDET", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatSaleregDetCRY(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALEREGDETCRY", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    ''' <summary>
    ''' The sales-return head and both detail variants below take the same three inputs as the sale
    ''' register.
    ''' </summary>
    Public Function fvGetVatSalrethead(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALRETHEAD", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    Public Function fvGetVatSalretregDet(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALRETREGDET", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function

    ''' <summary>
    ''' Like every fvProcDs caller in this file, this returns the DataSet even after a failure, once
    ''' the message box has been dismissed.
    ''' </summary>
    Public Function fvGetVatSalretregDetCRY(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal Brcod As String) As DataSet
        Return fvProcDs(sConnStr, "GET_VATSALRETREGDETCRY", fpPrm("@DTF", SqlDbType.VarChar, 10, FromDt), fpPrm("@DTT", SqlDbType.VarChar, 10, ToDt), fpPrm("@brcod", SqlDbType.VarChar, 3, Brcod))
    End Function
#End Region
End Class
