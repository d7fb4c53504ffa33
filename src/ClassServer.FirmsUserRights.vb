Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.DateTime
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports QRCoder
Imports QRCodeEncoder
Imports System.Web
Imports System.Web.Security
Imports System.Web.HttpContext
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Newtonsoft.Json
Imports System.Web.UI.WebControls
Imports BrideMex.connectiondetail
Partial Public Class ClassServer

#Region "File Table"


    ''' <summary>
    ''' Deserializes Ts into a ClassBranch and maps its fields one-to-one onto ADD_BRMAS parameters,
    ''' then runs the procedure. Returns True on success and False, silently, on any database
    ''' exception. The connection is closed in Finally.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddBrmas(ByVal Ts As String, ByVal sCons As String) As Boolean

        Dim cmd As New SqlCommand
        Dim strReader As StringReader
        Dim objXmlSer As XmlSerializer
        objXmlSer = New XmlSerializer(GetType(ClassBranch))
        strReader = New StringReader(Ts)

        Dim cHd As ClassBranch
        cHd = objXmlSer.Deserialize(strReader)
        strReader.Close()

        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_BRMAS"

            cmd.Parameters.Add("@br_cod", SqlDbType.VarChar, 15).Value = cHd.CbrCODE
            cmd.Parameters.Add("@br_nm", SqlDbType.VarChar, 50).Value = cHd.Cbrname
            cmd.Parameters.Add("@br_ad1", SqlDbType.VarChar, 50).Value = cHd.Cbradd1
            cmd.Parameters.Add("@br_ad2", SqlDbType.VarChar, 50).Value = cHd.Cbradd2
            cmd.Parameters.Add("@br_ad3", SqlDbType.VarChar, 50).Value = cHd.Cbradd3
            cmd.Parameters.Add("@br_ad4", SqlDbType.VarChar, 50).Value = cHd.Cbradd4
            cmd.Parameters.Add("@br_ph", SqlDbType.VarChar, 50).Value = cHd.Cbrphone
            ' Each value from Cbrcash through Cbrprv, eleven in all, is bound as Float, so the
            ' procedure receives doubles whatever their declared type in ClassBranch.
            cmd.Parameters.Add("@br_cash", SqlDbType.Float).Value = cHd.Cbrcash
            cmd.Parameters.Add("@br_cr", SqlDbType.Float).Value = cHd.Cbrcr
            cmd.Parameters.Add("@br_ins", SqlDbType.Float).Value = cHd.Cbrins
            cmd.Parameters.Add("@br_per", SqlDbType.Float).Value = cHd.Cbrper
            cmd.Parameters.Add("@br_comno", SqlDbType.Float).Value = cHd.Cbrcomno
            cmd.Parameters.Add("@br_grn", SqlDbType.Float).Value = cHd.Cbrgrn
            cmd.Parameters.Add("@br_dbnt", SqlDbType.Float).Value = cHd.Cbrdbnt
            cmd.Parameters.Add("@br_CRNT", SqlDbType.Float).Value = cHd.Cbrcrnt
            cmd.Parameters.Add("@br_dummy", SqlDbType.Float).Value = cHd.Cbrdummy
            cmd.Parameters.Add("@br_adjno", SqlDbType.Float).Value = cHd.Cbradjno
            cmd.Parameters.Add("@br_prv", SqlDbType.Float).Value = cHd.Cbrprv
            cmd.Parameters.Add("@br_prefix", SqlDbType.VarChar, 2).Value = cHd.Cbrprefix
            cmd.Parameters.Add("@br_dl1", SqlDbType.VarChar, 30).Value = cHd.Cbrdl1
            cmd.Parameters.Add("@br_dl2", SqlDbType.VarChar, 30).Value = cHd.Cbrdl2
            cmd.Parameters.Add("@br_dl3", SqlDbType.VarChar, 30).Value = cHd.Cbrdl3
            cmd.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = cHd.Cbreditdata
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try

    End Function

#End Region

#Region "firm Table"


    ''' <summary>
    ''' Same pattern for ADD_firm using a Classfirm object. Ts is deserialized before the Try and
    ''' eight fields are sent. True means the procedure ran; False means it threw.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddfirm(ByVal Ts As String, ByVal sCons As String) As Boolean

        Dim cmd As New SqlCommand
        Dim strReader As StringReader
        Dim objXmlSer As XmlSerializer
        objXmlSer = New XmlSerializer(GetType(Classfirm))
        strReader = New StringReader(Ts)

        Dim cHd As Classfirm
        cHd = objXmlSer.Deserialize(strReader)
        strReader.Close()

        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_firm"

            ' Classfirm uses the branch-style property names. CbrCODE feeds @cod, declared one
            ' character wide, and Cbrdl1 and Cbrdl2 feed @f_stn and @f_cstn.
            cmd.Parameters.Add("@cod", SqlDbType.VarChar, 1).Value = cHd.CbrCODE
            cmd.Parameters.Add("@f_nm", SqlDbType.VarChar, 50).Value = cHd.Cbrname
            cmd.Parameters.Add("@f_ad1", SqlDbType.VarChar, 50).Value = cHd.Cbradd1
            cmd.Parameters.Add("@f_ad2", SqlDbType.VarChar, 50).Value = cHd.Cbradd2
            cmd.Parameters.Add("@f_ad3", SqlDbType.VarChar, 50).Value = cHd.Cbradd3
            cmd.Parameters.Add("@f_phone", SqlDbType.VarChar, 50).Value = cHd.Cbrphone
            cmd.Parameters.Add("@f_stn", SqlDbType.VarChar, 50).Value = cHd.Cbrdl1
            cmd.Parameters.Add("@f_cstn", SqlDbType.VarChar, 50).Value = cHd.Cbrdl2
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try

    End Function

#End Region

#Region "userrights table"


     ''' <summary>
     ''' Adds one rights row through ADD_USERRIGHTS from name, code and menu strings. On failure the
     ''' return value is set to False and the error text is shown; on success it returns True.
     ''' </summary>
     <WebMethod()> _
    Public Function fbAddUserRights(ByVal Unm As String, ByVal Ucod As String, ByVal Umenu As String, ByVal sCons As String) As Boolean

        Dim cmd As New SqlCommand

        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_USERRIGHTS"

            cmd.Parameters.Add("@ur_nm", SqlDbType.VarChar, 15).Value = Unm
            cmd.Parameters.Add("@ur_cod", SqlDbType.VarChar, 15).Value = Ucod
            cmd.Parameters.Add("@ur_menu", SqlDbType.VarChar, 50).Value = Umenu

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            fbAddUserRights = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Runs DEL_USERRIGHTS for one user name. Sets True when the call completes and False on any
    ''' exception, with no message.
    ''' </summary>
    <WebMethod()> _
    Public Function fbDeleteUserRights(ByVal sConnStr As String, ByVal sName As String) As Boolean

        Dim cmd As New SqlCommand
        Try
            cmd.Connection = fvOpenConn_Main(sConnStr)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "DEL_USERRIGHTS"
            cmd.Parameters.Add("@ur_nm", SqlDbType.VarChar, 15).Value = sName
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            fbDeleteUserRights = True
        Catch ex As Exception
            fbDeleteUserRights = False
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Fills a DataSet from GET_USERRIGHTS filtered by name, code and menu. Every error is
    ''' swallowed and the DataSet created at declaration is returned, so a failure looks to the
    ''' caller like an empty result.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetUserRights(ByVal sConnStr As String, ByVal sName As String, ByVal sMenu As String, ByVal sCode As String) As DataSet

        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            ' Replaces the shared oConn_Main with a new, closed connection, which Fill then opens
            ' and closes on its own.
            oConn_Main = New SqlConnection(sConnStr)
            RsServer = New SqlDataAdapter("GET_USERRIGHTS", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Each parameter is added and then set by name in two steps, so the name in the
            ' indexer must match the one passed to the SqlParameter constructor.
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@UR_NM", SqlDbType.VarChar, 15))
            RsServer.SelectCommand.Parameters("@UR_NM").Value = sName
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@UR_COD", SqlDbType.VarChar, 15))
            RsServer.SelectCommand.Parameters("@UR_COD").Value = sCode
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@UR_MENU", SqlDbType.VarChar, 50))
            RsServer.SelectCommand.Parameters("@UR_MENU").Value = sMenu

            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try
        fvGetUserRights = Rs
    End Function

#End Region

#Region "Bill Head Table"

    ''' <summary>
    ''' Fetches head rows for a bill number and type from get_billhead. Errors are swallowed, so a
    ''' failed call also returns an empty DataSet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetBillHead(ByVal sCons As String, ByVal sBillno As String, ByVal sType As String, ByVal sBrcod As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("get_billhead", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            ' @BILLNO is declared 15 characters wide here, against 25 in the e-invoice methods.
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = sBillno
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@TYP", SqlDbType.VarChar, 1)).Value = sType
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try
        fvGetBillHead = Rs
    End Function

#End Region

#Region "Sret Head Table"

    ''' <summary>
    ''' Same as fvGetBillHead but reading from get_Srethead.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSretHead(ByVal sCons As String, ByVal sBillno As String, ByVal sType As String, ByVal sBrcod As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("get_Srethead", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = sBillno
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@TYP", SqlDbType.VarChar, 1)).Value = sType
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try
        fvGetSretHead = Rs
    End Function

#End Region

#Region "bill wise balance"

    ''' <summary>
    ''' Reads GET_HDDET for one bill and user into a DataSet. Exceptions are swallowed and yield an
    ''' empty DataSet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetHdBalance(ByVal sCons As String, ByVal sBillno As String, ByVal Usr As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("GET_HDDET", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = sBillno
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@Usr", SqlDbType.VarChar, 15)).Value = Usr
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try
        fvGetHdBalance = Rs
    End Function
#End Region

#Region "Doc Master"

    <WebMethod()> _
    Public Function fiDeleteDocMas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim cmd As New SqlCommand
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "DEL_DOCMAS"
            cmd.Parameters.Add("@do_code", SqlDbType.VarChar, 15).Value = sCode
            Dim trnexist As New SqlParameter("@trnexist", SqlDbType.Int)
            trnexist.Direction = ParameterDirection.Output
            cmd.Parameters.Add(trnexist)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            fiDeleteDocMas = Convert.ToInt16(trnexist.Value)
        Catch ex As Exception
            fiDeleteDocMas = 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "Branch Master"

    ''' <summary>
    ''' Fills a DataSet from get_brmas for one branch code. An error shows a message box and returns
    ''' the DataSet as it stands, which is empty if Fill never ran.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetBranchMas(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("get_brmas", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@br_cod", SqlDbType.VarChar, 15))
            RsServer.SelectCommand.Parameters("@br_cod").Value = sCode
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        fvGetBranchMas = Rs
    End Function

#End Region

#Region "Group Table"

    ''' <summary>
    ''' Loads all rows from get_firmall with no timeout. Errors are shown and an empty DataSet is
    ''' returned.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetfirm(ByVal sCons As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("get_firmall", oConn_Main)

            RsServer.SelectCommand.CommandTimeout = 0
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        fvGetfirm = Rs
    End Function


#End Region

#Region "Pay Vou"

    <WebMethod()> _
    Public Function fvGetLastPayVou(ByVal sCons As String) As Double
        Dim Cmd As New SqlCommand
        Dim vsj As SqlParameter
        Dim Ldbmpos As Double
        Try
            Cmd.Connection = fvOpenConn_Main(sCons)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "get_LASTPAYVOU"
            vsj = New SqlParameter("@vouno", SqlDbType.Float)
            vsj.Direction = ParameterDirection.Output
            Cmd.CommandTimeout = 0
            Cmd.Parameters.Add(vsj)
            Cmd.ExecuteNonQuery()
            Cmd.Parameters.Clear()
            Ldbmpos = Convert.ToDouble(vsj.Value)
        Catch ex As Exception
            Ldbmpos = 0
        Finally
            fvCloseConn_Main()
        End Try
        fvGetLastPayVou = Ldbmpos
    End Function

    ''' <summary>
    ''' Builds one payment voucher view in three independent steps. The head rows fill the returned
    ''' DataSet, the detail rows fill the ByRef RsDet, and ADD_HASHCOL then runs for the same
    ''' voucher number and company. Each step has its own Try, so a failure in one does not stop the
    ''' next. The first two fail silently, leaving empty data; the third shows a message.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetPayVou(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet, ByVal Comp As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Dim cmd As New SqlCommand
        Try


            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("GET_PAYVOUHEAD", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            RsServer.SelectCommand.Parameters("@vno").Value = DVn
            RsServer.SelectCommand.CommandTimeout = 0
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try


            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("GET_PAYVOUDET", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            RsServer.SelectCommand.Parameters("@vno").Value = DVn
            If Not IsNothing(RsServer) Then
                ' RsDet is replaced only here, so if building the adapter throws, the caller's
                ' RsDet is left as it was passed in.
                RsDet = New DataSet
                RsServer.Fill(RsDet)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
            ' Unlike the two reads above, this call gets its connection from fvOpenConn_Main and
            ' calls fvCloseConn_Main in Finally.
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_HASHCOL"
            ' The codes "03" and "2" are literals sent unchanged on every call; neither is derived
            ' from the voucher.
            cmd.Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "03"
            cmd.Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
            cmd.Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
            cmd.Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "2"
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

        fvGetPayVou = Rs


    End Function

#End Region

#Region "GetQuery"

    ''' <summary>
    ''' Loads the GET_dept result into a DataSet with no timeout. All errors are swallowed, leaving
    ''' an empty DataSet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetDeptSales(ByVal sCons As String) As DataSet
        Dim RsServer As SqlDataAdapter
        Dim Rs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            RsServer = New SqlDataAdapter("GET_dept", oConn_Main)
            RsServer.SelectCommand.CommandType = CommandType.StoredProcedure
            RsServer.SelectCommand.CommandTimeout = 0
            If Not IsNothing(RsServer) Then
                Rs = New DataSet
                RsServer.Fill(Rs)
                RsServer.Dispose()
            End If
        Catch ex As Exception
        End Try
        fvGetDeptSales = Rs
    End Function

#End Region

#Region "Jv"

    ''' <summary>
    ''' Posts a journal voucher through ADD_JV, using header tags read from Ts plus the re-rooted
    ''' detail XML. Returns True on success, or False after a message box on any exception.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddJV(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim cmd As New SqlCommand
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_JV"
            cmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            cmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = (XmlstringRead("Brcod", Ts))

            cmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            cmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            ' Turns the DocumentElement root that a DataTable writes into NewDataSet. A detail
            ' string without DocumentElement passes through unchanged.
            cmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")

            cmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            cmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try

    End Function

#End Region

#Region "Purchase Vou"

    ''' <summary>
    ''' Posts a purchase voucher through ADD_PuVou. Header values are read from Ts by tag, including
    ''' Accod, Bdt, Leopc, Lern, LeCldt, Leflg and Rc on top of the common voucher fields. The
    ''' amount goes through Val, so a missing LeAmt becomes 0. Returns True, or False after a
    ''' message box.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddPUVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim cmd As New SqlCommand
        Try
            cmd.Connection = fvOpenConn_Main(sCons)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "ADD_PuVou"
            cmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            cmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = (XmlstringRead("Brcod", Ts))

            cmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            cmd.Parameters.Add("@SUPCODE", SqlDbType.VarChar, 15).Value = XmlstringRead("Accod", Ts)
            ' Bdt is passed as a 10-character string, while Ledt and LeCldt go to DateTime
            ' parameters that ADO.NET converts at execution. Only those two can fail as unparsable
            ' dates.
            cmd.Parameters.Add("@BDT", SqlDbType.VarChar, 10).Value = XmlstringRead("Bdt", Ts)
            cmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            cmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")

            cmd.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = Val(XmlstringRead("LeAmt", Ts))
            cmd.Parameters.Add("@OPC", SqlDbType.VarChar, 15).Value = XmlstringRead("Leopc", Ts)
            cmd.Parameters.Add("@LE_RN", SqlDbType.VarChar, 20).Value = XmlstringRead("Lern", Ts)
            cmd.Parameters.Add("@LE_CDT", SqlDbType.DateTime, 10).Value = XmlstringRead("LeCldt", Ts)
            cmd.Parameters.Add("@LE_FLG", SqlDbType.VarChar, 1).Value = XmlstringRead("Leflg", Ts)
            cmd.Parameters.Add("@LE_RC", SqlDbType.VarChar, 3).Value = XmlstringRead("Rc", Ts)


            cmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            cmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    <WebMethod()> _
    Public Function fvGetLastPUVou(ByVal sCons As String) As Double
        Dim Cmd As New SqlCommand
        Dim vsj As SqlParameter
        Dim Ldbmpos As Double
        Try
            Cmd.Connection = fvOpenConn_Main(sCons)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "get_LASTPUVOU"
            vsj = New SqlParameter("@vouno", SqlDbType.Float)
            vsj.Direction = ParameterDirection.Output
            Cmd.CommandTimeout = 0
            Cmd.Parameters.Add(vsj)
            Cmd.ExecuteNonQuery()
            Cmd.Parameters.Clear()
            Ldbmpos = Convert.ToDouble(vsj.Value)
        Catch ex As Exception
            Ldbmpos = 0
        Finally
            fvCloseConn_Main()
        End Try
        fvGetLastPUVou = Ldbmpos
    End Function

#End Region

End Class
