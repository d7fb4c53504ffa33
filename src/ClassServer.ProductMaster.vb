Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Web

Partial Public Class ClassServer

    ''' <summary>
    ''' Fetches report rows for one voucher by running RPT_Ttfr. oConn_Main is reassigned a fresh
    ''' connection built from sConnStr on every call, and nothing here opens it, because
    ''' SqlDataAdapter.Fill opens a closed connection itself and closes it again when it finishes.
    ''' Fill adds one DataTable per result set the procedure returns, named Table, Table1 and so on,
    ''' so callers reach the tables by position.
    ''' </summary>
    <WebMethod()> _
   Public Function fvRptPERFORMA(ByVal sConnStr As String, ByVal Billno As Double) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_Ttfr", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Billno is a Double sent as a SQL float, so voucher 1024 reaches the procedure as
            ' 1024.0; the size argument has no effect on a fixed-length float parameter.
            Da.SelectCommand.Parameters.Add(New SqlParameter("@VOUNO", SqlDbType.Float, 15)).Value = Billno

            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            ' Throw with no argument passes the database error up to the caller unchanged, with
            ' its original stack trace.
            Throw
        End Try
        Return rsDet
    End Function
    <WebMethod()> _
Public Function fvRptTVEGRCT(ByVal sConnStr As String, ByVal Billno As Double) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_TVEGRCT", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@VOUNO", SqlDbType.Float, 15)).Value = Billno

            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsDet
    End Function
    ''' <summary>
    ''' Loads the report rows for one bill from RPT_SALESRETURN. The three parameters are bound by
    ''' name, so the order in which they are added does not matter to the stored procedure.
    ''' </summary>
    <WebMethod()> _
Public Function fvRptSalesreturn(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_SALESRETURN", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            ' SqlClient sends at most the declared size of a variable-length input, so a bill
            ' number longer than 15 characters, or a branch code longer than 3, reaches the server
            ' cut to that length.
            Da.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 1)).Value = Typ
            Da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsDet
    End Function
    '---------redeem------------
    <WebMethod()> _
   Public Function fvRptRedeem(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        ' Runs RPT_REDEEM, sending the number as @NO and the option as @OPT.
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_REDEEM", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@NO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@OPT", SqlDbType.Int, 1)).Value = Typ
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            ' A failure here is shown through MsgBox and not rethrown, so the caller receives an
            ' empty or partly filled DataSet instead of an exception.
            MsgBox(Err.Description)
        End Try
        Return rsDet
    End Function
    <WebMethod()> _
    Public Function fvGetSrtForAdjust(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("GET_SRETFORADJUST", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@NO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 1)).Value = Typ
            Da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsDet
    End Function
    <WebMethod()> _
 Public Function fvGetREDEEMEDForAdjust(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal OPt As Integer) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("GET_REDEEMEDFORADJUST", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@NO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@OPT", SqlDbType.Int, 15)).Value = OPt
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsDet
    End Function
    ''' <summary>
    ''' Runs RPT_BILLPAY for one bill, type and branch and returns its result sets; errors are
    ''' rethrown to the caller.
    ''' </summary>
    <WebMethod()> _
Public Function fvRptbill_Pay(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_BILLPAY", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 1)).Value = Typ
            Da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsDet
    End Function
    ''' <summary>
    ''' Runs the same RPT_BILLPAY procedure with the same three parameters as fvRptbill_Pay, so both
    ''' return the same rows for the same arguments; the difference lies in how errors are handled.
    ''' </summary>
    <WebMethod()> _
Public Function fvRptbill_PayHD(ByVal sConnStr As String, ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataSet
        Dim rsDet As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            Da = New SqlDataAdapter("RPT_BILLPAY", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@BILLNO", SqlDbType.VarChar, 15)).Value = Billno
            Da.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 1)).Value = Typ
            Da.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3)).Value = Brcod
            If Not IsNothing(Da) Then
                rsDet = New DataSet
                Da.Fill(rsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
        End Try
        ' With the Catch block empty, a database error ends here with rsDet empty or partly
        ' filled, and the caller receives no exception.
        Return rsDet
    End Function
	#Region "MASTER"
    ''' <summary>
    ''' Returns every result set of GET_CURRENCYALL, which takes no parameters. Errors are caught
    ''' and dropped, so the caller gets an empty or partly filled DataSet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetCurrency(ByVal sCons As String) As DataSet
        Dim rsTransfer As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            Da = New SqlDataAdapter("GET_CURRENCYALL", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(Da) Then
                rsTransfer = New DataSet
                Da.Fill(rsTransfer)
                Da.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return rsTransfer
    End Function
    ''' <summary>
    ''' Runs GET_CUSPRO for the customer code and delivers its rows through the ByRef RsDet, which
    ''' is replaced by a new DataSet before the fill. The function's own return value is the
    ''' rsTransfer DataSet created on entry and never filled, so callers must read RsDet. Errors are
    ''' rethrown.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetCusPro(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim rsTransfer As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            Da = New SqlDataAdapter("GET_CUSPRO", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The parameter is added first and then its value is set by looking it up by name;
            ' this has the same effect as setting Value on the result of Add.
            Da.SelectCommand.Parameters.Add(New SqlParameter("@cu_cod", SqlDbType.VarChar, 15))
            Da.SelectCommand.Parameters("@cu_cod").Value = sCode
            If Not IsNothing(Da) Then
                RsDet = New DataSet
                Da.Fill(RsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsTransfer
    End Function
    ''' <summary>
    ''' Same steps as fvGetCusPro but runs GET_CUSAIL. Errors are dropped, so after a failure RsDet
    ''' either still holds what the caller passed in or holds a new, empty or partly filled DataSet,
    ''' depending on how far the method got.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetCusAil(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim rsTransfer As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            Da = New SqlDataAdapter("GET_CUSAIL", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@cu_cod", SqlDbType.VarChar, 15))
            Da.SelectCommand.Parameters("@cu_cod").Value = sCode
            If Not IsNothing(Da) Then
                RsDet = New DataSet
                Da.Fill(RsDet)
                Da.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return rsTransfer
    End Function
    ''' <summary>
    ''' Looks up an item by code through get_itemmas and, unlike fvGetCusPro, returns the filled
    ''' DataSet directly; errors are rethrown.
    ''' </summary>
    <WebMethod()> _
  Public Function fvGetProMas(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim rsTransfer As DataSet = New DataSet
        Dim Da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            Da = New SqlDataAdapter("get_itemmas", oConn_Main)
            Da.SelectCommand.CommandType = CommandType.StoredProcedure
            Da.SelectCommand.Parameters.Add(New SqlParameter("@pm_cod", SqlDbType.VarChar, 15))
            Da.SelectCommand.Parameters("@pm_cod").Value = sCode
            If Not IsNothing(Da) Then
                rsTransfer = New DataSet
                Da.Fill(rsTransfer)
                Da.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return rsTransfer
    End Function
    ''' <summary>
    ''' Turns the XML text Ts into a ClassProduct and passes its fields to ADD_ITEMMAS. It returns
    ''' True once ExecuteNonQuery completes and False after an error has been shown. The Finally
    ''' block calls fvCloseConn_Main on both paths.
    ''' </summary>
    <WebMethod()> _
   Public Function fbAddProMas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim Cmd As New SqlCommand
        Dim serializer As New XmlSerializer(GetType(ClassProduct))
        ' Deserialization runs outside the Try, so malformed XML, or text that is not a serialized
        ' ClassProduct, makes XmlSerializer throw to the caller instead of producing False, before
        ' any connection is opened.
        Dim reader As New IO.StringReader(Ts)
        Dim lClass As ClassProduct = CType(serializer.Deserialize(reader), ClassProduct)
        reader.Close()
        Try
            ' ExecuteNonQuery below needs this connection to be open; fvCloseConn_Main in the
            ' Finally block is the matching release.
            Cmd.Connection = fvOpenConn_Main(sCons)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "ADD_ITEMMAS"
            ' Some parameter names differ from the property that feeds them: @PM_UOM takes
            ' CPM_UNP, @PM_SG takes CPM_CAT, @PM_KGS takes CPM_WEIGHT and @editdata takes
            ' CPM_EDIT. Keep these pairings when fields are added or renamed.
            Cmd.Parameters.Add("@PM_NM", SqlDbType.NVarChar, 50).Value = lClass.CPM_NM
            Cmd.Parameters.Add("@PM_COD", SqlDbType.VarChar, 15).Value = lClass.CPM_COD
            Cmd.Parameters.Add("@PM_CC", SqlDbType.VarChar, 15).Value = lClass.CPM_CC
            Cmd.Parameters.Add("@PM_UN", SqlDbType.Float).Value = lClass.CPM_UN
            Cmd.Parameters.Add("@PM_STL", SqlDbType.Float).Value = lClass.CPM_STL
            Cmd.Parameters.Add("@PM_PRT", SqlDbType.Float).Value = lClass.CPM_PRT
            Cmd.Parameters.Add("@PM_SRT", SqlDbType.Float).Value = lClass.CPM_SRT
            Cmd.Parameters.Add("@PM_CRT", SqlDbType.Float).Value = lClass.Cpm_Crt
            Cmd.Parameters.Add("@PM_WRT", SqlDbType.Float).Value = lClass.Cpm_Wrt
            Cmd.Parameters.Add("@PM_RCK", SqlDbType.NVarChar, 10).Value = lClass.CPM_RCK
            Cmd.Parameters.Add("@PM_ptax", SqlDbType.Float, 10).Value = lClass.Cpm_Ptax
            Cmd.Parameters.Add("@PM_tps", SqlDbType.Float, 10).Value = lClass.Cpm_Tps
            Cmd.Parameters.Add("@PM_IG", SqlDbType.VarChar, 6).Value = lClass.CPM_IG
            Cmd.Parameters.Add("@PM_hsn", SqlDbType.VarChar, 20).Value = lClass.Cpm_Hsn
            Cmd.Parameters.Add("@PM_P1", SqlDbType.NVarChar, 4).Value = lClass.CPM_P1
            Cmd.Parameters.Add("@PM_Q1", SqlDbType.Float).Value = lClass.CPM_Q1
            Cmd.Parameters.Add("@PM_P2", SqlDbType.NVarChar, 4).Value = lClass.CPM_P2
            Cmd.Parameters.Add("@PM_Q2", SqlDbType.Float).Value = lClass.CPM_Q2
            Cmd.Parameters.Add("@PM_UOM", SqlDbType.VarChar, 5).Value = lClass.CPM_UNP
            Cmd.Parameters.Add("@PM_NRT", SqlDbType.Float).Value = lClass.CPM_NRT
            Cmd.Parameters.Add("@PM_BARCODE", SqlDbType.VarChar, 25).Value = lClass.CPM_BARCODE
            Cmd.Parameters.Add("@PM_INV", SqlDbType.SmallInt).Value = lClass.CPm_Inv
            Cmd.Parameters.Add("@PM_OQTY", SqlDbType.Float).Value = lClass.Cpm_Oqty
            Cmd.Parameters.Add("@PM_TFRL", SqlDbType.Float).Value = lClass.Cpm_Tfrl
            Cmd.Parameters.Add("@PM_TFRQ", SqlDbType.Float).Value = lClass.Cpm_Tfrq
            Cmd.Parameters.Add("@PM_MRP", SqlDbType.Float).Value = lClass.CPM_MRP
            Cmd.Parameters.Add("@PM_SG", SqlDbType.VarChar, 6).Value = lClass.CPM_CAT
            Cmd.Parameters.Add("@PM_KGS", SqlDbType.Float, 12).Value = lClass.CPM_WEIGHT
            Cmd.Parameters.Add("@PM_PAC", SqlDbType.VarChar, 10).Value = lClass.Cpm_Pac
            Cmd.Parameters.Add("@PM_RM", SqlDbType.Float, 12).Value = lClass.Cpm_Rm
            Cmd.Parameters.Add("@PM_DEPT", SqlDbType.VarChar, 15).Value = lClass.Cpm_Dept
            Cmd.Parameters.Add("@PM_QTYPROMPT", SqlDbType.Int, 1).Value = lClass.Cpm_qtyprompt
            Cmd.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = lClass.CPM_EDIT
            Cmd.ExecuteNonQuery()
            ' This line runs only on success, because an exception from ExecuteNonQuery jumps
            ' straight to the Catch block.
            Cmd.Parameters.Clear()
            Return True
        Catch ex As Exception
            MsgBox(Err.Description)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
	<WebMethod()> _
    Public Function fbAddProMasGrct(ByVal Ts As String, ByVal sCons As String) As String
        Dim Cmd As New SqlCommand
        Dim serializer As New XmlSerializer(GetType(ClassProduct))
        Dim reader As New IO.StringReader(Ts)
        ' As in fbAddProMas, bad XML throws from here to the caller before the Try begins.
        Dim lClass As ClassProduct = CType(serializer.Deserialize(reader), ClassProduct)
        reader.Close()
        Try
            Cmd.Connection = fvOpenConn_Main(sCons)
            Cmd.CommandType = CommandType.StoredProcedure
            Cmd.CommandText = "ADD_ITEMMASFROMGRCT"
            Cmd.Parameters.Add("@PM_NM", SqlDbType.NVarChar, 50).Value = lClass.CPM_NM
            Cmd.Parameters.Add("@PM_CC", SqlDbType.VarChar, 15).Value = lClass.CPM_CC
            Cmd.Parameters.Add("@PM_PRT", SqlDbType.Float).Value = lClass.CPM_PRT
            Cmd.Parameters.Add("@PM_SRT", SqlDbType.Float).Value = lClass.CPM_SRT
            Cmd.Parameters.Add("@PM_ptax", SqlDbType.Float, 10).Value = lClass.Cpm_Ptax
            Cmd.Parameters.Add("@PM_tps", SqlDbType.Float, 10).Value = lClass.Cpm_Tps
            Cmd.Parameters.Add("@PM_IG", SqlDbType.VarChar, 6).Value = lClass.CPM_IG
            Cmd.Parameters.Add("@PM_UOM", SqlDbType.VarChar, 5).Value = lClass.CPM_UNP
            Cmd.Parameters.Add("@PM_BARCODE", SqlDbType.VarChar, 25).Value = lClass.CPM_BARCODE
            Cmd.Parameters.Add("@PM_MRP", SqlDbType.Float).Value = lClass.CPM_MRP
            Cmd.Parameters.Add("@PM_SG", SqlDbType.VarChar, 6).Value = lClass.CPM_CAT
            Cmd.Parameters.Add("@PM_KGS", SqlDbType.Float, 12).Value = lClass.CPM_WEIGHT
            Cmd.Parameters.Add("@PM_DEPT", SqlDbType.VarChar, 15).Value = lClass.Cpm_Dept
            Cmd.Parameters.Add("@PM_PAC", SqlDbType.VarChar, 10).Value = lClass.Cpm_Pac
            Cmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = lClass.CPM_EDIT
            Cmd.Parameters.Add("@CODE", SqlDbType.VarChar, 15).Value = lClass.CPM_COD
            ' An output VarChar needs a declared size; 15 characters is the most the returned code
            ' can carry back.
            Dim Sqlprm As New SqlParameter("@PM_COD", SqlDbType.VarChar, 15)
            Sqlprm.Direction = ParameterDirection.Output
            Cmd.Parameters.Add(Sqlprm)
            Cmd.ExecuteNonQuery()
            Cmd.Parameters.Clear()
            ' Convert.ToString turns a NULL output (DBNull) into an empty string, so a NULL code
            ' looks the same to the caller as the empty string returned after an error.
            Return Convert.ToString(Sqlprm.Value)
        Catch ex As Exception
            MsgBox(Err.Description)
            Return ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fSGetNewpmcode(ByVal sCons As String) As String
        Dim scoa As New SqlCommand
        Try
            scoa.Connection = fvOpenConn_Main(sCons)
            scoa.CommandType = CommandType.StoredProcedure
            scoa.CommandText = "GET_NEWPMCOD"
            Dim Sqlprm As New SqlParameter("@PM_COD", SqlDbType.VarChar, 15)
            Sqlprm.Direction = ParameterDirection.Output
            scoa.Parameters.Add(Sqlprm)
            scoa.ExecuteNonQuery()
            ' Clearing the collection leaves Sqlprm intact, and Sqlprm still holds the output
            ' value read on the next line.
            scoa.Parameters.Clear()
            Return Convert.ToString(Sqlprm.Value)
        Catch ex As Exception
            MsgBox(Err.Description)
            Return ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fSGetNewgmcode(ByVal sCons As String) As String
        Dim scoa As New SqlCommand
        Try
            scoa.Connection = fvOpenConn_Main(sCons)
            scoa.CommandType = CommandType.StoredProcedure
            scoa.CommandText = "GET_NEWGMCOD"
            Dim Sqlprm As New SqlParameter("@GE_COD", SqlDbType.VarChar, 15)
            Sqlprm.Direction = ParameterDirection.Output
            scoa.Parameters.Add(Sqlprm)
            scoa.ExecuteNonQuery()
            scoa.Parameters.Clear()
            Return Convert.ToString(Sqlprm.Value)
        Catch ex As Exception
            MsgBox(Err.Description)
            Return ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
     Public Function fSGetNewSGcode(ByVal sCons As String) As String
        Dim scoa As New SqlCommand
        Try
            scoa.Connection = fvOpenConn_Main(sCons)
            scoa.CommandType = CommandType.StoredProcedure
            scoa.CommandText = "GET_NEWCATCOD"
            Dim Sqlprm As New SqlParameter("@CT_COD", SqlDbType.VarChar, 6)
            Sqlprm.Direction = ParameterDirection.Output
            scoa.Parameters.Add(Sqlprm)
            scoa.ExecuteNonQuery()
            scoa.Parameters.Clear()
            Return Convert.ToString(Sqlprm.Value)
        Catch ex As Exception
            MsgBox(Err.Description)
            Return ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fSGetNewCOMcode(ByVal sCons As String) As String
        Dim scoa As New SqlCommand
        Try
            scoa.Connection = fvOpenConn_Main(sCons)
            scoa.CommandType = CommandType.StoredProcedure
            scoa.CommandText = "GET_NEWCOMCOD"
            Dim Sqlprm As New SqlParameter("@CM_COD", SqlDbType.VarChar, 10)
            Sqlprm.Direction = ParameterDirection.Output
            scoa.Parameters.Add(Sqlprm)
            scoa.ExecuteNonQuery()
            scoa.Parameters.Clear()
            Return Convert.ToString(Sqlprm.Value)
        Catch ex As Exception
            MsgBox(Err.Description)
            Return ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    #End Region
End Class
