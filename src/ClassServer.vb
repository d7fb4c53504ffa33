Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

Partial Public Class ClassServer
    Inherits System.Web.Services.WebService
    Dim oConn_Main As SqlConnection

    ''' <summary>
    ''' Runs RPT_DEPTPROSALES for one branch, a date range and a department. Every result set the
    ''' procedure produces comes back as its own table (Table, Table1 and so on) inside one DataSet.
    ''' The dates are sent as plain text, so their format is whatever the procedure accepts.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetDeptSalesdet(ByVal Scon As String, ByVal brcod As String, ByVal dtf As String, ByVal dtt As String, ByVal dept As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("RPT_DEPTPROSALES", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The branch code is capped at 3 characters. SqlClient cuts a longer input value to
            ' the parameter size, so "BR01" would reach the procedure as "BR0".
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = brcod
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = dtf
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = dtt
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@DEPT", SqlDbType.VarChar, 50)).Value = dept
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                ' Fill opens the still-closed connection itself and closes it again when it
                ' finishes, so the reader methods here need no explicit Open or Close.
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its original stack. The
            ' caller sees the database error (as a SOAP fault for remote callers) instead of an
            ' empty DataSet.
            Throw
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Fetches rows from GET_TRCTADJ for the number DVn and the text Acbase. Any exception is
    ''' rethrown, as in fvGetDeptSalesdet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetRctAdj(ByVal sCons As String, ByVal DVn As Double, ByVal Acbase As String) As DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_TRCTADJ", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            ' DVn is sent as SQL float, a fixed-size type, so the size 10 given here has no effect
            ' on the value.
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float, 10))
            oDa.SelectCommand.Parameters.Item("@vn").Value = DVn

            oDa.SelectCommand.Parameters.Add(New SqlParameter("@acbase", SqlDbType.VarChar, 100))
            oDa.SelectCommand.Parameters.Item("@acbase").Value = Acbase

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Returns the sales journal for a date range, a one-character bill type and a branch. Unlike
    ''' the text-dated reports, the dates go as DateTime values, so no text format is involved.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSalesJournal(ByVal Scon As String, ByVal Dtfr As Date, ByVal Dtto As Date, ByVal BillType As String, ByVal Brcod As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("Get_RptSalesJournal", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Dtfr", SqlDbType.DateTime))
            oDa.SelectCommand.Parameters.Item("@Dtfr").Value = Dtfr
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Dtto", SqlDbType.DateTime))
            oDa.SelectCommand.Parameters.Item("@Dtto").Value = Dtto
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Billtype", SqlDbType.VarChar, 1))
            oDa.SelectCommand.Parameters.Item("@Billtype").Value = BillType
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3))
            oDa.SelectCommand.Parameters.Item("@Brcod").Value = Brcod


            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            ' Here a failure is reported instead of rethrown. The method still returns oDs as it
            ' stood, which may hold no tables, or only those Fill had already loaded.
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    <WebMethod()> _
    Public Function fvGetCashier(ByVal Scon As String, ByVal Dtfr As String, ByVal BillType As String, ByVal Brcod As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("Get_Cashiertrn", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Parameters.Add returns the parameter it added, so the value can be set on the same
            ' line. The other methods get the same result by looking the parameter up again by
            ' name.
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Dt", SqlDbType.VarChar, 10)).Value = Dtfr
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@OPt", SqlDbType.VarChar, 1)).Value = BillType
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3))
            oDa.SelectCommand.Parameters.Item("@Brcod").Value = Brcod
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Returns salesman-wise sales for a date range and a branch. The dates are sent as DateTime
    ''' and the branch code is capped at 3 characters.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSalesManWise(ByVal Scon As String, ByVal Dtfr As Date, ByVal Dtto As Date, ByVal Brcod As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("Get_RptSalemanwise", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Dtfr", SqlDbType.DateTime))
            oDa.SelectCommand.Parameters.Item("@Dtfr").Value = Dtfr
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Dtto", SqlDbType.DateTime))
            oDa.SelectCommand.Parameters.Item("@Dtto").Value = Dtto
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@Brcod", SqlDbType.VarChar, 3))
            oDa.SelectCommand.Parameters.Item("@Brcod").Value = Brcod

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Returns the rows of rpt_list selected by a code of up to 3 characters. On any failure the
    ''' DataSet is returned as it stood.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetRPTLIST(ByVal sCons As String, ByVal Opt As String) As DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("rpt_list", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.VarChar, 3)).Value = Opt

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Returns the RPT_PRODUCTLIST result for a one-character option and an XML list.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetProductlist(ByVal Scon As String, ByVal Lis As String, ByVal Opt As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("RPT_PRODUCTLIST", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.VarChar, 1)).Value = Opt
            ' The parameter is typed Xml, so Lis must be well-formed XML. Otherwise the server
            ' rejects the call, and the Catch path returns a DataSet that has no tables.
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@list", SqlDbType.Xml)).Value = Lis

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Follows the same steps as fvGetProductlist, with the same one-character option and XML list,
    ''' but runs RPT_PRODUCTLISTCRYCRE.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetProductlistCRYCRE(ByVal Scon As String, ByVal Lis As String, ByVal Opt As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("RPT_PRODUCTLISTCRYCRE", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.VarChar, 1)).Value = Opt
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@list", SqlDbType.Xml)).Value = Lis

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Runs RPT_PRODUCTLISTCRY with no parameters. The result depends only on the database that
    ''' Scon reaches.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetProductlistCRY(ByVal Scon As String, ByVal Lis As String, ByVal Opt As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("RPT_PRODUCTLISTCRY", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Returns the RPT_SGROUPLIST result. Only the connection string is needed, because the
    ''' procedure takes no parameters.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetSubgroupLIst(ByVal Scon As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(Scon)
            oDa = New SqlDataAdapter("RPT_SGROUPLIST", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return oDs
    End Function
#Region "Delete Customer Details "
    <WebMethod()> _
    Public Function fiDeleteCusmas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim oCmd As New SqlCommand
        Try
            ' The command takes its connection from fvOpenConn_Main. Unlike Fill, ExecuteNonQuery
            ' needs that connection to be open already.
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "DEL_CUSMAS"

            oCmd.Parameters.Add("@cu_code", SqlDbType.VarChar, 15).Value = sCode
            Dim oParam As New SqlParameter("@trnexist", SqlDbType.Int)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            ' Clearing the collection detaches the parameters from the command. oParam is still
            ' held here, so the Value read below is the one the procedure set.
            oCmd.Parameters.Clear()
            ' If the procedure leaves @trnexist NULL, Convert.ToInt16 of DBNull throws
            ' InvalidCastException, and the Catch turns that into 3.
            fiDeleteCusmas = Convert.ToInt16(oParam.Value)
        Catch ex As Exception
            fiDeleteCusmas = 3
        Finally
            ' Finally runs on both the success and the failure path, including when
            ' fvOpenConn_Main itself threw, so fvCloseConn_Main is always reached.
            fvCloseConn_Main()
        End Try
    End Function

#End Region
#Region "CANCEL BILL SALES & PURCHASE "

    <WebMethod()> _
     Public Function fsCancelBill(ByVal sCons As String, _
                                 ByVal sBillno As String, _
                                  ByVal sTyp As String, _
                                  ByVal sBrcod As String, _
                                  ByVal SUser As String, _
                                  ByVal DSalid As Double, _
                                  ByVal sBdt As String, _
                                  ByVal acbase As String) As String
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "CANCEL_BILL"

            oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 15).Value = sBillno
            oCmd.Parameters.Add("@TYP", SqlDbType.VarChar, 1).Value = sTyp
            ' The sale id is sent as SQL float, a fixed-size type, so the size 16 has no effect.
            oCmd.Parameters.Add("@SALID", SqlDbType.Float, 16).Value = DSalid

            oCmd.Parameters.Add("@USER", SqlDbType.VarChar, 15).Value = SUser
            oCmd.Parameters.Add("@acbase", SqlDbType.VarChar, 1000).Value = acbase

            oParam = New SqlParameter("@ERRMSG", SqlDbType.VarChar, 1000)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            ' Convert.ToString gives an empty string when @ERRMSG comes back NULL. An empty result
            ' therefore means the procedure set no message, while an exception yields "Not
            ' Cancelled".
            fsCancelBill = Convert.ToString(oParam.Value)
        Catch ex As Exception
            fsCancelBill = "Not Cancelled"
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region
#Region "CANCEL BILL SALES RETURN"
    ''' <summary>
    ''' Follows the same flow as fsCancelBill for sales returns, but calls CANCEL_SRET and sends no
    ''' account base.
    ''' </summary>
    <WebMethod()> _
     Public Function fsCancelSalesReturn(ByVal sCons As String, _
                                 ByVal sBillno As String, _
                                  ByVal sTyp As String, _
                                  ByVal sBrcod As String, _
                                  ByVal SUser As String, _
                                  ByVal DSalid As Double, _
                                  ByVal sBdt As String) As String
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "CANCEL_SRET"

            oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 15).Value = sBillno
            oCmd.Parameters.Add("@TYP", SqlDbType.VarChar, 1).Value = sTyp
            oCmd.Parameters.Add("@SALID", SqlDbType.Float, 16).Value = DSalid

            oCmd.Parameters.Add("@USER", SqlDbType.VarChar, 15).Value = SUser

            ' The output text can be up to 1000 characters. A longer message from the procedure is
            ' cut to that size when it is read back.
            oParam = New SqlParameter("@ERRMSG", SqlDbType.VarChar, 1000)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fsCancelSalesReturn = Convert.ToString(oParam.Value)
        Catch ex As Exception
            fsCancelSalesReturn = "Not Cancelled"
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region
#Region "SEARCH HELP"
    ''' <summary>
    ''' Passes the caller's query text as a single varchar parameter to GET_Srch, and the procedure
    ''' decides how to use it. SqlClient cuts text longer than 2000 characters to that size.
    ''' </summary>
    <WebMethod()> _
    Public Function fvSrch(ByVal sConnStr As String, ByVal sQuery As String) As DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDa = New SqlDataAdapter("GET_Srch", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@query", SqlDbType.VarChar, 2000))
            oDa.SelectCommand.Parameters.Item("@query").Value = sQuery
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception

        End Try
        ' The Catch block is empty, so every failure also ends here with the DataSet as it stood.
        ' An empty DataSet can mean either no matches or an error.
        Return oDs

    End Function
#End Region

#Region " Generic Master "
    ''' <summary>
    ''' Reads one generic master record by its code, up to 15 characters, through get_genmas. Any
    ''' exception is rethrown to the caller.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetGenmas(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("get_genmas", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@ge_cod", SqlDbType.VarChar, 15))
            oDa.SelectCommand.Parameters.Item("@ge_cod").Value = sCode

            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return oDs
    End Function
    ''' <summary>
    ''' Turns the XML text Ts back into a ClassGeneric and saves it through add_genmas. Returns True
    ''' when the procedure ran without an exception and False otherwise.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddGenmas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim oCmd As New SqlCommand
        Dim oGnmas As ClassGeneric

        ' Deserialization sits outside the Try. Malformed or mismatched XML throws straight to the
        ' caller instead of returning False, and at that point no connection has been opened yet.
        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassGeneric))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oGnmas = CType(rdSerializer.Deserialize(rdstringReader), ClassGeneric)
        rdstringReader.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "add_genmas"

            oCmd.Parameters.Add("@ge_cod", SqlDbType.VarChar, 15).Value = oGnmas.cge_cod
            oCmd.Parameters.Add("@ge_nm", SqlDbType.VarChar, 50).Value = oGnmas.cge_nm
            oCmd.Parameters.Add("@ge_gc", SqlDbType.NVarChar, 255).Value = oGnmas.cge_gc
            oCmd.Parameters.Add("@ge_ol", SqlDbType.Float).Value = oGnmas.cge_ol
            ' CEDIT is passed unchanged to @editdata, and what it selects is up to the procedure.
            ' The size 1 has no effect on an int parameter.
            oCmd.Parameters.Add("@editdata", SqlDbType.Int, 1).Value = oGnmas.CEDIT

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddGenmas = True
        Catch ex As Exception
            fbAddGenmas = False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fbAddGenmasGrct(ByVal Ts As String, ByVal sCons As String) As String
        Dim oCmd As New SqlCommand
        Dim oGnmas As ClassGeneric
        Dim oParam As SqlParameter

        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassGeneric))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oGnmas = CType(rdSerializer.Deserialize(rdstringReader), ClassGeneric)
        rdstringReader.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "add_genmasfromgrct"
            oCmd.Parameters.Add("@ge_nm", SqlDbType.VarChar, 50).Value = oGnmas.cge_nm
            oParam = New SqlParameter("@ge_COD", SqlDbType.VarChar, 15)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddGenmasGrct = Convert.ToString(oParam.Value)
        Catch ex As Exception
            fbAddGenmasGrct = ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern for a ClassProcat, using add_catfromgrct. Returns the new code of
    ''' up to 6 characters, or an empty string on failure.
    ''' </summary>
    <WebMethod()> _
   Public Function fbAddSGMASGrct(ByVal Ts As String, ByVal sCons As String) As String
        Dim oCmd As New SqlCommand
        Dim oCat As ClassProcat
        Dim oParam As SqlParameter

        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassProcat))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oCat = CType(rdSerializer.Deserialize(rdstringReader), ClassProcat)
        rdstringReader.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "add_catfromgrct"
            oCmd.Parameters.Add("@CT_nm", SqlDbType.VarChar, 35).Value = oCat.cCAT_nm
            oParam = New SqlParameter("@CT_COD", SqlDbType.VarChar, 6)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddSGMASGrct = Convert.ToString(oParam.Value)
        Catch ex As Exception
            fbAddSGMASGrct = ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern for a ClassCompany, using add_COMfromgrct. Returns the new code of
    ''' up to 10 characters, or an empty string on failure.
    ''' </summary>
    <WebMethod()> _
 Public Function fbAddCOMMASGrct(ByVal Ts As String, ByVal sCons As String) As String
        Dim oCmd As New SqlCommand
        Dim oCom As ClassCompany
        Dim oParam As SqlParameter

        Dim rdSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassCompany))
        Dim rdstringReader As New System.IO.StringReader(Ts)
        oCom = CType(rdSerializer.Deserialize(rdstringReader), ClassCompany)
        rdstringReader.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "add_COMfromgrct"
            oCmd.Parameters.Add("@CM_nm", SqlDbType.VarChar, 35).Value = oCom.CCM_NM
            oParam = New SqlParameter("@CM_COD", SqlDbType.VarChar, 10)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fbAddCOMMASGrct = Convert.ToString(oParam.Value)
        Catch ex As Exception
            fbAddCOMMASGrct = ""
        Finally
            fvCloseConn_Main()
        End Try
    End Function


    <WebMethod()> _
    Public Function fiDeleteGenmas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim oCmd As New SqlCommand
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "DEL_GENMAS"

            oCmd.Parameters.Add("@ge_cod", SqlDbType.VarChar, 15).Value = sCode
            Dim oParam As New SqlParameter("@trnexists", SqlDbType.Int)
            oParam.Direction = ParameterDirection.Output

            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            fiDeleteGenmas = Convert.ToInt16(oParam.Value)
        Catch ex As Exception
            fiDeleteGenmas = 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "Settings"
    ''' <summary>
    ''' Holds the connection string built by fsGetXMLData. It stays Nothing on this instance until
    ''' that method has run.
    ''' </summary>
    Dim sXmlConstring As String

    ''' <summary>
    ''' Reads the settings file beside the program and returns its thirteen fields joined by "|":
    ''' server, database, user, password, decimal places, firm, firm address, accounts database,
    ''' weighing-scale port, mail account, mail password, mail CC, and the name of the machine that
    ''' runs the day's posting (Mainform's Timer1).
    ''' </summary>
    Public Function fsGetXMLData() As String
        ' StartupPath is the folder of the running executable, so the settings file is looked for
        ' there and nowhere else.
        Dim sFile As String = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "BrideMex.xml")
        Dim aFld() As String = {"Server", "Database", "User", "Password", "Decimal", "Firm", "FirmAddress", "AcDatabase", "WsPort", "MailAccount", "MailPassword", "MailCC", "ComputerName"}
        ' An upper bound of 12 gives 13 slots, one for each name in aFld. Adding a field means
        ' growing both arrays and the loop bound together.
        Dim aVal(12) As String
        For i As Integer = 0 To 12
            aVal(i) = SplitXml(sFile, "/BrideMex/" & aFld(i))
        Next
        ' Only the first four values are used. For example, server srv, database db, user u and
        ' password p give "Server=srv;Initial Catalog=db;User Id=u;Pwd=p".
        sXmlConstring = "Server=" & aVal(0) & ";Initial Catalog=" & aVal(1) & ";User Id=" & aVal(2) & ";Pwd=" & aVal(3) & ""
        ' Once joined, a value that itself contains "|" cannot be told apart from a separator.
        ' Splitting the result would then shift every later field by one.
        Return Join(aVal, "|")
    End Function

    ''' <summary>The trading database's connection string from the last fsGetXMLData.</summary>
    Public Function getxml() As String
        ' Returns Nothing if fsGetXMLData has not yet been called on this same instance.
        Return sXmlConstring
    End Function
#End Region

End Class
