Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml.Serialization

Partial Public Class ClassServer
#Region "UPDATE"

    ''' <summary>
    ''' Deserializes the ClassSettings XML in Ts, maps each property to a named parameter of the
    ''' UPD_SYSC stored procedure and runs it once. Returns True only when ExecuteNonQuery
    ''' completes. Deserialization happens before the Try, so malformed XML raises to the caller
    ''' instead of returning False. Any failure from opening the connection onward is caught and
    ''' turned into False. Parameters bind by name, so their order here need not follow the
    ''' procedure's declaration, but every name must be one the procedure accepts.
    ''' </summary>
    <WebMethod()> _
    Public Function fbUpdSYSC(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim oSettings As ClassSettings
        Dim cmUpd As New SqlCommand
        Dim oReader As StringReader
        ' XmlSerializer ignores unknown elements in Ts. An element that is missing leaves its
        ' property at the ClassSettings default, and that default is then written to the table
        ' like any other value.
        Dim oSerializer As New XmlSerializer(GetType(ClassSettings))
        oReader = New StringReader(Ts)
        oSettings = CType(oSerializer.Deserialize(oReader), ClassSettings)
        ' The object graph is fully built at this point, so closing the reader early loses
        ' nothing; the reader wraps only the in-memory string.
        oReader.Close()
        Try
            ' Everything from the connection onward is inside the Try, so a connection string that
            ' fails to open also ends as a False result rather than an exception.
            cmUpd.Connection = fvOpenConn_Main(sCons)
            cmUpd.CommandType = CommandType.StoredProcedure
            cmUpd.CommandText = "UPD_SYSC"

            ' SmallInt holds -32768 to 32767. A larger LinesPerPage or PageLength fails conversion
            ' when the command runs, and the Catch turns that into False.
            cmUpd.Parameters.Add("@SY_NL", SqlDbType.SmallInt).Value = oSettings.LinesPerPage
            cmUpd.Parameters.Add("@SY_PL", SqlDbType.SmallInt).Value = oSettings.PageLength
            ' For sized text parameters, SqlClient sends at most Size characters. This
            ' one-character NVarChar therefore keeps only the first character of DoubleLine, and
            ' the same cut applies to every sized text parameter below; for example, a
            ' 30-character TmpDir reaches the procedure as its first 25.
            cmUpd.Parameters.Add("@SY_LS", SqlDbType.NVarChar, 1).Value = oSettings.DoubleLine
            cmUpd.Parameters.Add("@SY_VNN", SqlDbType.NVarChar, 1).Value = oSettings.Sy_Vnn
            ' Booleans become text flags, and the encoding differs by column: "1"/"0" here,
            ' "Y"/"N" for others such as @SY_MUL. A new flag must use whatever encoding its column
            ' already stores. IIf evaluates both branches and returns Object, which does no harm
            ' here because both branches are constants.
            cmUpd.Parameters.Add("@SY_SS", SqlDbType.NVarChar, 1).Value = IIf(oSettings.SalesSummary = True, "1", "0")
            cmUpd.Parameters.Add("@SY_SKA", SqlDbType.NVarChar, 1).Value = IIf(oSettings.SkipAfterAc = True, "1", "0")
            cmUpd.Parameters.Add("@SY_SKP", SqlDbType.NVarChar, 1).Value = oSettings.SkipAfterReport
            cmUpd.Parameters.Add("@SY_TMPDIR", SqlDbType.NVarChar, 25).Value = oSettings.TmpDir
            cmUpd.Parameters.Add("@SY_MUL", SqlDbType.NVarChar, 1).Value = IIf(oSettings.MultiVoucher = True, "Y", "N")
            ' The mapping runs the other way from its neighbours: AdHocBilling = False sends 1 and
            ' True sends 0. The values are integers, which the NVarChar parameter sends as "1" or
            ' "0".
            cmUpd.Parameters.Add("@SY_CS", SqlDbType.NVarChar, 1).Value = IIf(oSettings.AdHocBilling = False, 1, 0)
            ' SmallDateTime covers a much narrower range than a .NET Date. An unset Date property
            ' (Date.MinValue) fails conversion at ExecuteNonQuery, and the method returns False.
            cmUpd.Parameters.Add("@SY_ACSD", SqlDbType.SmallDateTime).Value = oSettings.AcStartDt
            cmUpd.Parameters.Add("@SY_ACED", SqlDbType.SmallDateTime).Value = oSettings.AcEndDt
            cmUpd.Parameters.Add("@SY_ACLSD", SqlDbType.SmallDateTime).Value = oSettings.AcEntryStartDt
            cmUpd.Parameters.Add("@SY_CLDT", SqlDbType.SmallDateTime).Value = oSettings.AcEntryEndDt
            cmUpd.Parameters.Add("@SY_PV", SqlDbType.Float).Value = oSettings.SY_PV
            ' Property and parameter names do not line up here: FirmHeadSpc feeds @SY_JV, SY_PU
            ' feeds @SY_PR, and FirmAdSpc feeds @SY_OP. Keep these pairings when editing, because
            ' the procedure sees only the parameter names.
            cmUpd.Parameters.Add("@SY_JV", SqlDbType.Float).Value = oSettings.FirmHeadSpc
            cmUpd.Parameters.Add("@SY_CA", SqlDbType.NVarChar, 6).Value = oSettings.SY_CA
            cmUpd.Parameters.Add("@SY_BA", SqlDbType.NVarChar, 3).Value = oSettings.SY_BA
            cmUpd.Parameters.Add("@SY_CD", SqlDbType.NVarChar, 3).Value = oSettings.SY_CD
            cmUpd.Parameters.Add("@SY_PR", SqlDbType.NVarChar, 3).Value = oSettings.SY_PU
            cmUpd.Parameters.Add("@SY_SA", SqlDbType.NVarChar, 3).Value = oSettings.SY_SA
            cmUpd.Parameters.Add("@SY_SD", SqlDbType.NVarChar, 3).Value = oSettings.SY_SD
            cmUpd.Parameters.Add("@SY_OP", SqlDbType.Float).Value = oSettings.FirmAdSpc
            cmUpd.Parameters.Add("@SY_BRACCT", SqlDbType.NVarChar, 1).Value = IIf(oSettings.VatEnabled = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_BOUT", SqlDbType.NVarChar, 1).Value = IIf(oSettings.Cset = True, "1", "0")
            cmUpd.Parameters.Add("@SY_SRV", SqlDbType.Float).Value = oSettings.Rops
            ' LinesBackward, LinesForward and NoCopies are bound unchanged; this method does no
            ' range check, so zero or negative values pass straight to the procedure.
            cmUpd.Parameters.Add("@SY_LIB", SqlDbType.Int).Value = oSettings.LinesBackward
            cmUpd.Parameters.Add("@SY_LIF", SqlDbType.Int).Value = oSettings.LinesForward
            cmUpd.Parameters.Add("@SY_NOC", SqlDbType.Int).Value = oSettings.NoCopies
            cmUpd.Parameters.Add("@SY_DIR", SqlDbType.NVarChar, 25).Value = oSettings.tmpPath
            cmUpd.Parameters.Add("@SY_PST", SqlDbType.NVarChar, 1).Value = oSettings.PrintStyle
            cmUpd.Parameters.Add("@SY_NOP", SqlDbType.Int).Value = oSettings.Noprod
            cmUpd.Parameters.Add("@SY_FIX", SqlDbType.NVarChar, 1).Value = oSettings.FixLength
            cmUpd.Parameters.Add("@SY_BL", SqlDbType.Int).Value = oSettings.BillLength
            cmUpd.Parameters.Add("@SY_DIS", SqlDbType.NVarChar, 1).Value = IIf(oSettings.DiscountinBill = True, "Y", "N")
            ' If is the short-circuit operator and returns a typed String, giving the same "Y"/"N"
            ' as the IIf calls around it.
            cmUpd.Parameters.Add("@SY_DISJ", SqlDbType.NVarChar, 1).Value = If(oSettings.DiscountinJournal = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_DRAW", SqlDbType.VarChar, 1).Value = oSettings.CashDraw
            cmUpd.Parameters.Add("@SY_EXPINBARCODE", SqlDbType.VarChar, 1).Value = IIf(oSettings.ExpInBarcode = True, "1", "0")
            cmUpd.Parameters.Add("@SY_PCODLEN", SqlDbType.Int).Value = oSettings.ProdCodeLen
            cmUpd.Parameters.Add("@SY_BARPRNTYP", SqlDbType.VarChar, 2).Value = oSettings.BarPrnTyp
            cmUpd.Parameters.Add("@SY_BILMSG", SqlDbType.VarChar, 1).Value = IIf(oSettings.BilMsg = True, "1", "0")
            cmUpd.Parameters.Add("@SY_GNMSECCODE", SqlDbType.VarChar, 1).Value = IIf(oSettings.GnmSecCode = True, "1", "0")
            ' Only a CodInBill of exactly "0" sends "0". Any other value, for example "2", "N" or
            ' Nothing, sends "1".
            cmUpd.Parameters.Add("@SY_CODINBIL", SqlDbType.VarChar, 1).Value = IIf(oSettings.CodInBill = "0", "0", "1")
            ' This is written as a test against False, but the result matches the True-tests
            ' above: True sends "1" and False sends "0".
            cmUpd.Parameters.Add("@SY_REPINBIL", SqlDbType.VarChar, 1).Value = IIf(oSettings.RepInBil = False, "0", "1")
            cmUpd.Parameters.Add("@SY_TRNFRRT", SqlDbType.VarChar, 1).Value = oSettings.TrnfrRate
            cmUpd.Parameters.Add("@SY_SEPBILBR", SqlDbType.VarChar, 1).Value = IIf(oSettings.SepBilNoBr = False, "0", "1")
            cmUpd.Parameters.Add("@SY_INSDET", SqlDbType.VarChar, 1).Value = IIf(oSettings.InsDetInBil = False, "0", "1")
            cmUpd.Parameters.Add("@SY_LCKGRCT", SqlDbType.VarChar, 1).Value = oSettings.LockRct
            ' For fixed-length types such as Int and SmallInt the size argument is ignored, so
            ' this 2, and the 1s on the SmallInt parameters below, do not limit the value.
            cmUpd.Parameters.Add("@SY_AUTODATE", SqlDbType.Int, 2).Value = oSettings.Autodate
            cmUpd.Parameters.Add("@SY_SALSUMPRINTER", SqlDbType.VarChar, 50).Value = oSettings.SalSumPrinter
            cmUpd.Parameters.Add("@SY_HOSUP", SqlDbType.VarChar, 4).Value = oSettings.HoSupCode
            cmUpd.Parameters.Add("@SY_WLOG", SqlDbType.SmallInt, 1).Value = oSettings.Wlog
            cmUpd.Parameters.Add("@SY_EXPSEL", SqlDbType.SmallInt, 1).Value = oSettings.ExpSel
            cmUpd.Parameters.Add("@SY_usbbrcodecapture", SqlDbType.SmallInt).Value = oSettings.UsbBarCapture
            cmUpd.Parameters.Add("@SY_brcodeport", SqlDbType.VarChar, 15).Value = oSettings.BarcodePort
            cmUpd.Parameters.Add("@SY_BRANCHFOLDER", SqlDbType.VarChar, 50).Value = oSettings.BranchFolder
            cmUpd.Parameters.Add("@SY_BRANCHCODE", SqlDbType.VarChar, 6).Value = oSettings.Branchcode
            cmUpd.Parameters.Add("@SY_MAN", SqlDbType.VarChar, 1).Value = IIf(oSettings.IsMandatory = True, "1", "0")
            cmUpd.Parameters.Add("@SY_CRDNO", SqlDbType.VarChar, 1).Value = IIf(oSettings.IsMobile = True, "1", "0")
            cmUpd.Parameters.Add("@SY_CERT", SqlDbType.VarChar, 1).Value = IIf(oSettings.IsCert = True, "1", "0")
            cmUpd.Parameters.Add("@SY_MOB", SqlDbType.VarChar, 1).Value = IIf(oSettings.IsMobile = True, "1", "0")
            cmUpd.Parameters.Add("@SY_APPR", SqlDbType.VarChar, 1).Value = IIf(oSettings.IsApprvlCod = True, "1", "0")
            ' The 15 on a Float parameter is likewise ignored; it neither rounds nor caps Opcash.
            cmUpd.Parameters.Add("@SY_OPCASH", SqlDbType.Float, 15).Value = oSettings.Opcash
            cmUpd.Parameters.Add("@SY_REPPRINTER", SqlDbType.VarChar, 50).Value = oSettings.ReportPrinter
            cmUpd.Parameters.Add("@SY_CURPREFIX", SqlDbType.VarChar, 3).Value = oSettings.CurPref
            cmUpd.Parameters.Add("@SY_WITHOUTHASH", SqlDbType.VarChar, 1).Value = oSettings.WithoutHash
            cmUpd.Parameters.Add("@SY_autoshut", SqlDbType.VarChar, 1).Value = oSettings.AutoLogOff
            cmUpd.Parameters.Add("@SY_BRTFR", SqlDbType.VarChar, 1).Value = oSettings.BrTransfer
            cmUpd.Parameters.Add("@SY_CUSLOY", SqlDbType.VarChar, 1).Value = oSettings.CusLoyaltyProg
            cmUpd.Parameters.Add("@SY_CUSPOINT", SqlDbType.Float, 12).Value = oSettings.CusLoyltyProgPoints
            cmUpd.Parameters.Add("@SY_ECLAIM", SqlDbType.VarChar, 1).Value = oSettings.Eclaim
            cmUpd.Parameters.Add("@SY_ECLMSENDID", SqlDbType.VarChar, 50).Value = oSettings.EclaimSenderId
            cmUpd.Parameters.Add("@SY_ECLMFACILITID", SqlDbType.VarChar, 50).Value = oSettings.EclaimFacilityId
            cmUpd.Parameters.Add("@SY_ECLMRESEIVID", SqlDbType.VarChar, 50).Value = oSettings.EclaimReceiverId
            cmUpd.Parameters.Add("@SY_BCODEGRN", SqlDbType.VarChar, 1).Value = oSettings.GrnInBcode
            cmUpd.Parameters.Add("@SY_SKIPRATE", SqlDbType.VarChar, 1).Value = oSettings.SkipRate
            cmUpd.Parameters.Add("@SY_SKIPPRATE", SqlDbType.VarChar, 1).Value = oSettings.SkipPRate
            cmUpd.Parameters.Add("@SY_PROCASH", SqlDbType.VarChar, 1).Value = oSettings.ProformaCash
            cmUpd.Parameters.Add("@SY_RATEINBIL", SqlDbType.VarChar, 1).Value = oSettings.RateInBill
            cmUpd.Parameters.Add("@SY_GRPRT", SqlDbType.VarChar, 1).Value = oSettings.GrPrt
            cmUpd.Parameters.Add("@SY_SHOWPR", SqlDbType.VarChar, 1).Value = oSettings.showpr
            cmUpd.Parameters.Add("@SY_BARPROFONTSIZE", SqlDbType.Int, 3).Value = oSettings.BARPROFONTSIZE
            ' Whatever adocref the client sent is overwritten with "0" before binding, so
            ' @SY_ADOCREF is "0" on every call. The change also remains on oSettings for the rest
            ' of this method.
            oSettings.adocref = "0"
            cmUpd.Parameters.Add("@SY_ADOCREF", SqlDbType.VarChar, 1).Value = oSettings.adocref
            ' DbPassword is cut to its first 15 characters by the parameter size.
            cmUpd.Parameters.Add("@SY_DBPSW", SqlDbType.VarChar, 15).Value = oSettings.DbPassword
            cmUpd.Parameters.Add("@SY_DISCPROFIT", SqlDbType.VarChar, 1).Value = IIf(oSettings.DiscAmtGreaterThanProfit = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_HOLDBILLITEMINSQL", SqlDbType.VarChar, 1).Value = IIf(oSettings.HoldBillItemInSql = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_MULTIPLECURRENCY", SqlDbType.VarChar, 1).Value = IIf(oSettings.MultipleCurrency = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_PRINTBILL", SqlDbType.VarChar, 1).Value = IIf(oSettings.PrintBillYesNo = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_DEFAULTCREDITCARDCODE", SqlDbType.VarChar, 6).Value = oSettings.DefaultCreditCardCode
            cmUpd.Parameters.Add("@SY_BRATEINBARCODE", SqlDbType.VarChar, 1).Value = oSettings.BrateInBarcode
            cmUpd.Parameters.Add("@SY_GRCODEINBARCODE", SqlDbType.VarChar, 1).Value = oSettings.GrCodeInBarcode
            cmUpd.Parameters.Add("@SY_RACK", SqlDbType.VarChar, 1).Value = IIf(oSettings.RackNoMandatary = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_PURREQUESTAPPROVAL", SqlDbType.VarChar, 1).Value = IIf(oSettings.PurchaseRequestApproval = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_ADHOCQTYINBILLING", SqlDbType.VarChar, 1).Value = IIf(oSettings.AdhocQtyInBilling = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_INVOICEFORMAT", SqlDbType.VarChar, 50).Value = oSettings.InvoiceFormat
            cmUpd.Parameters.Add("@SY_BILLINGRATEFROMSTOCK", SqlDbType.VarChar, 1).Value = IIf(oSettings.BillingRateFromStock = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_HIDEBONUSQTYINRPT", SqlDbType.VarChar, 1).Value = IIf(oSettings.HideBonsuQtyInPurRpt = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_PRESCRIPTIONDAYS", SqlDbType.VarChar, 1).Value = IIf(oSettings.PrescriptionsDaysInBilling = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_LOOSEQTYINADHOC", SqlDbType.VarChar, 1).Value = IIf(oSettings.LooseQtyInAdhoc = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_PERFORMABILL", SqlDbType.Int, 1).Value = IIf(oSettings.HideBonsuQtyInPurRpt = True, 1, 0)
            cmUpd.Parameters.Add("@SY_DRCODEINBILLING", SqlDbType.VarChar, 1).Value = IIf(oSettings.DrCodeInBilling = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_ORDERLEVELLOCKING", SqlDbType.VarChar, 1).Value = IIf(oSettings.MinMaxOrderLevelLocking = True, "Y", "N")
            cmUpd.Parameters.Add("@SY_POLEDISPLAYLOOP", SqlDbType.Float, 10).Value = oSettings.PoleDisplayLoop
            cmUpd.Parameters.Add("@SY_NOBR", SqlDbType.Float, 10).Value = oSettings.NoOfBranches
            cmUpd.ExecuteNonQuery()
            cmUpd.Parameters.Clear()
            ' The result is set only after ExecuteNonQuery returns. A conversion error in any
            ' parameter, or an error raised by the procedure, therefore takes the False path.
            fbUpdSYSC = True
        Catch ex As Exception
            fbUpdSYSC = False
            ' The exception is not rethrown: the caller receives only False, and the error text is
            ' shown with MsgBox.
            MsgBox(Err.Description)
        Finally
            ' Runs after both the success and the failure path, pairing with the fvOpenConn_Main
            ' call that supplied the connection.
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Runs UPD_rate with a code of up to 15 characters and the Per value. Returns True once the
    ''' procedure completes, or False after showing the error text. The command variable is named
    ''' cmDel, but it carries this update.
    ''' </summary>
    <WebMethod()> _
    Public Function fbUpdRate(ByVal Code As String, ByVal Per As Double, ByVal sCons As String) As Boolean
        Dim cmDel As New SqlCommand
        Try
            cmDel.Connection = fvOpenConn_Main(sCons)
            cmDel.CommandType = CommandType.StoredProcedure
            cmDel.CommandText = "UPD_rate"

            cmDel.Parameters.Add("@pmcod", SqlDbType.VarChar, 15).Value = Code
            ' The 8 does not limit a Float, so Per is sent at full double precision.
            cmDel.Parameters.Add("@Per", SqlDbType.Float, 8).Value = Per
            cmDel.ExecuteNonQuery()
            cmDel.Parameters.Clear()
            fbUpdRate = True
        Catch ex As Exception
            fbUpdRate = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Sends one code with four rate values to STORATEUPDATE, returning True on completion and
    ''' False after showing the error text. The arguments arrive as MRP, SRT, crt, wrt but are added
    ''' in a different order; since they bind by name, the order here has no effect.
    ''' </summary>
    <WebMethod()> _
    Public Function fbUpdSTORate(ByVal Code As String, ByVal MRP As Double, ByVal SRT As Double, ByVal crt As Double, ByVal wrt As Double, ByVal sCons As String) As Boolean
        Dim cmins As New SqlCommand
        Try
            cmins.Connection = fvOpenConn_Main(sCons)
            cmins.CommandType = CommandType.StoredProcedure
            cmins.CommandText = "STORATEUPDATE"

            cmins.Parameters.Add("@codE", SqlDbType.VarChar, 15).Value = Code
            cmins.Parameters.Add("@SRT", SqlDbType.Float, 15).Value = SRT
            cmins.Parameters.Add("@MRP", SqlDbType.Float, 15).Value = MRP
            cmins.Parameters.Add("@crt", SqlDbType.Float, 15).Value = crt
            cmins.Parameters.Add("@wrt", SqlDbType.Float, 15).Value = wrt
            cmins.ExecuteNonQuery()
            cmins.Parameters.Clear()
            fbUpdSTORate = True
        Catch ex As Exception
            fbUpdSTORate = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "GET"

    ''' <summary>
    ''' Fills a DataSet from get_sysc, one DataTable per result set. Instead of fvOpenConn_Main, it
    ''' assigns a new, unopened SqlConnection to oConn_Main. SqlDataAdapter.Fill opens a closed
    ''' connection itself and closes it again afterwards, so no close call follows. Exceptions are
    ''' rethrown rather than turned into an empty result.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSysc(ByVal sCons As String) As DataSet
        Dim RsDet As New DataSet
        Dim AdpDet As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            ' The adapter builds its SelectCommand from the procedure name and the connection;
            ' CommandType must be set to StoredProcedure before Fill, or the name would be run as
            ' SQL text.
            AdpDet = New SqlDataAdapter("get_sysc", oConn_Main)
            AdpDet.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(AdpDet) Then
                RsDet = New DataSet
                AdpDet.Fill(RsDet)
                AdpDet.Dispose()
            End If
        Catch ex As Exception
            ' Throw without an operand rethrows the caught exception with its original stack
            ' trace.
            Throw
        End Try
        Return RsDet
    End Function

    ''' <summary>
    ''' Same pattern as fvGetSysc, run against get_eclaimset with no parameters: the caller receives
    ''' whatever result sets the procedure returns, or the exception.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetEclaimSet(ByVal sCons As String) As DataSet
        Dim RsDet As New DataSet
        Dim AdpDet As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            AdpDet = New SqlDataAdapter("get_eclaimset", oConn_Main)
            AdpDet.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(AdpDet) Then
                RsDet = New DataSet
                AdpDet.Fill(RsDet)
                AdpDet.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsDet
    End Function

    <WebMethod()> _
    Public Function fvGetNodeSettings(ByVal sCons As String, ByVal Comp As String) As DataSet
        Dim RsDet As New DataSet
        Dim AdpDet As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            AdpDet = New SqlDataAdapter("get_nodesettings", oConn_Main)
            AdpDet.SelectCommand.CommandType = CommandType.StoredProcedure
            AdpDet.SelectCommand.Parameters.Add(New SqlParameter("@ns_computer", SqlDbType.VarChar, 100))
            AdpDet.SelectCommand.Parameters("@ns_computer").Value = Comp
            If Not IsNothing(AdpDet) Then
                RsDet = New DataSet
                AdpDet.Fill(RsDet)
                AdpDet.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsDet
    End Function

    ''' <summary>
    ''' Two reads for one voucher number. get_trepackhead fills the DataSet that is returned, then
    ''' GET_TREPPACKDET fills RsDet, which is ByRef, so the caller's variable receives the detail
    ''' set. If the first query throws, the second never runs and RsDet keeps the caller's value. If
    ''' only the second throws, the exception escapes and the head set is not returned either.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetTREPACK(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsHead As New DataSet
        Dim AdpHead As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            AdpHead = New SqlDataAdapter("get_trepackhead", oConn_Main)
            AdpHead.SelectCommand.CommandType = CommandType.StoredProcedure
            AdpHead.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            AdpHead.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(AdpHead) Then
                RsHead = New DataSet
                AdpHead.Fill(RsHead)
                AdpHead.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Try
            ' A fresh connection object replaces the first, which Fill has already closed. Both
            ' queries bind the same DVn as @vouno.
            oConn_Main = New SqlConnection(sCons)
            AdpHead = New SqlDataAdapter("GET_TREPPACKDET", oConn_Main)
            AdpHead.SelectCommand.CommandType = CommandType.StoredProcedure
            AdpHead.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            AdpHead.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(AdpHead) Then
                ' RsDet is replaced by a new DataSet rather than filled into the caller's
                ' instance, so rows already in the passed set never mix with the detail rows.
                RsDet = New DataSet
                AdpHead.Fill(RsDet)
                AdpHead.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsHead
    End Function

#End Region

End Class
