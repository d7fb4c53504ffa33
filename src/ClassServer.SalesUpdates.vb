Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.String
Imports System.Web.UI
Imports Microsoft.Office.Interop
Imports Newtonsoft
Imports Newtonsoft.Json




Partial Public Class ClassServer
    Inherits System.Web.Services.WebService


    <WebMethod()> _
    Public Function fvRptGrct(ByVal Scon As String, ByVal Vn As Double) As DataSet
        Dim RsRpt As New DataSet()
        Dim da As SqlDataAdapter

        Try
            ' The class-level oConn_Main field is replaced with a fresh connection built from the
            ' caller's connection string. Every adapter-based method in this class reassigns the
            ' same field in the same way.
            oConn_Main = New SqlConnection(Scon)
            da = New SqlDataAdapter("RPT_GRCT", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@VN", SqlDbType.Float, 10)).Value = Vn
            ' da has just been constructed with New, so this test always passes and Fill runs
            ' whenever the earlier steps did not throw.
            If Not IsNothing(da) Then
                RsRpt = New DataSet()
                da.Fill(RsRpt)
                da.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return RsRpt
    End Function

    ''' <summary>
    ''' Sends cashier settlement figures to UPD_CASHIER. It returns the string "1" on success and
    ''' the error description on failure, so callers must compare the result with "1" rather than
    ''' treat any returned text as success. PAYDET is bound as an XML-typed parameter, so text that
    ''' is not well-formed XML makes the call fail and its error text is returned.
    ''' </summary>
    <WebMethod()> _
   Public Function fBUpdCASHIER(ByRef BILLNO As String, ByVal SHID As Double, ByVal PAYDET As String, ByVal TYP As Integer, ByVal CASHPAID As Double, ByVal NET As Double, ByVal sCons As String, ByVal Usr As String) As String
        Dim CMD As New SqlCommand
        Try
            ' fvOpenConn_Main supplies the connection for the command. Unlike the adapter methods,
            ' ExecuteNonQuery needs a connection that is already open.
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "UPD_CASHIER"
            CMD.Parameters.Add("@TYP", SqlDbType.Int, 1).Value = TYP
            CMD.Parameters.Add("@Netamt", SqlDbType.Float, 15).Value = NET
            CMD.Parameters.Add("@CASHPAID", SqlDbType.Float, 15).Value = CASHPAID
            CMD.Parameters.Add("@SHID", SqlDbType.Float, 15).Value = SHID
            CMD.Parameters.Add("@paydet", SqlDbType.Xml).Value = PAYDET
            CMD.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            ' String parameters carry a fixed Size, so an input longer than 25 characters is cut
            ' to that length before it reaches the procedure.
            CMD.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            Return Err.Description
        Finally
            ' The Finally block runs after the Return inside Try as well as after a failure, so
            ' fvCloseConn_Main is reached on both paths.
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Turns the XML in Ts back into a ClassBilling object with XmlSerializer, then passes its bill
    ''' number, Salid, net amount, cash paid, balance to pay and payment detail XML to UPD_HDDET,
    ''' along with the date and user. It returns True on success. On a database failure it returns
    ''' False after showing the error.
    ''' </summary>
    <WebMethod()> _
   Public Function fsUpdateHD(ByRef Ts As String, ByVal sCons As String, ByVal DT As String, ByVal Usr As String) As Boolean
        Dim CMD As New SqlCommand
        Dim clsOrder As ClassBilling
        Dim bsOrder As XmlSerializer = New XmlSerializer(GetType(ClassBilling))
        Dim sReader = New StringReader(Ts)
        ' Deserialization sits outside the Try block, so malformed or mismatched XML in Ts throws
        ' straight to the caller instead of producing False.
        clsOrder = DirectCast(bsOrder.Deserialize(sReader), ClassBilling)
        sReader.Close()

        Try
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "UPD_HDDET"
            CMD.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = DT
            CMD.Parameters.Add("@BILLNO", SqlDbType.VarChar, 15).Value = clsOrder.Billno
            CMD.Parameters.Add("@SHID", SqlDbType.Float, 15).Value = clsOrder.Salid
            CMD.Parameters.Add("@Netamt", SqlDbType.Float, 15).Value = clsOrder.Netamt
            CMD.Parameters.Add("@CASHPAID", SqlDbType.Float, 15).Value = clsOrder.CashPaid
            CMD.Parameters.Add("@BALTOPAY", SqlDbType.Float, 15).Value = clsOrder.Balancetopay
            CMD.Parameters.Add("@paydet", SqlDbType.Xml).Value = clsOrder.Paydet
            CMD.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            Return True
        Catch ex As Exception
            fsUpdateHD = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
     Public Function fsUpdateSalesreturn(ByRef Ts As String, ByVal sCons As String, ByVal DT As String, ByVal Usr As String, ByVal Decpos As Integer) As String
        Dim CMD As New SqlCommand
        Dim clsOrder As ClassBilling
        Dim bsOrder As XmlSerializer = New XmlSerializer(GetType(ClassBilling))
        Dim sReader = New StringReader(Ts)
        clsOrder = DirectCast(bsOrder.Deserialize(sReader), ClassBilling)
        sReader.Close()
        Try
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "UPD_SALESRETURN"
            CMD.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = DT
            CMD.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = clsOrder.Brcod
            CMD.Parameters.Add("@BILLTYPE", SqlDbType.Int, 1).Value = clsOrder.Billtype
            CMD.Parameters.Add("@TDISAMT", SqlDbType.Float, 15).Value = clsOrder.Tdisamt
            CMD.Parameters.Add("@TAXAMT", SqlDbType.Float, 15).Value = clsOrder.Taxamt
            CMD.Parameters.Add("@Netamt", SqlDbType.Float, 15).Value = clsOrder.Netamt
            CMD.Parameters.Add("@TOT", SqlDbType.Float, 15).Value = clsOrder.Tot
            CMD.Parameters.Add("@ORDDET", SqlDbType.Xml).Value = clsOrder.Orddet
            CMD.Parameters.Add("@Decpos", SqlDbType.Int, 1).Value = Decpos
            CMD.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            CMD.Parameters.Add("@PARTYCODE", SqlDbType.VarChar, 15).Value = clsOrder.Crcode
            CMD.Parameters.Add("@REFNO", SqlDbType.VarChar, 25).Value = clsOrder.Ref
            ' Strings.Format renders Refdt as yyyy-MM-dd, which is exactly ten characters. That
            ' fills the VarChar(10) parameter with nothing cut off.
            CMD.Parameters.Add("@REFDT", SqlDbType.VarChar, 10).Value = Strings.Format(clsOrder.Refdt, "yyyy-MM-dd")
            CMD.Parameters.Add("@TAXC", SqlDbType.Int, 2).Value = clsOrder.Taxc
            Dim my_param As New SqlParameter("@Billno", SqlDbType.VarChar, 25)
            my_param.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param)
            ' Output parameters of a variable-length type need an explicit Size. Without the 1000,
            ' SqlClient would reject the parameter when the command executes.
            Dim my_param2 As New SqlParameter("@ErrMsg", SqlDbType.VarChar, 1000)
            my_param2.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param2)
            CMD.ExecuteNonQuery()
            ' Clearing the collection before reading results still works. my_param and my_param2
            ' still reference the parameter objects, and ExecuteNonQuery has already filled their
            ' Value.
            CMD.Parameters.Clear()
            clsOrder.Billno = Convert.ToString(my_param.Value)
            Return Convert.ToString(my_param2.Value)
        Catch ex As Exception
            fsUpdateSalesreturn = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
  Public Function fsUpdateRedeem(ByVal sCons As String, ByVal Usr As String, ByVal Code As String, ByVal Amt As Double, ByVal Point As Double, ByVal Opt As Integer) As Double
        Dim CMD As New SqlCommand
        Try
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "UPDATE_REDEEM"
            CMD.Parameters.Add("@OPT", SqlDbType.Int, 1).Value = Opt
            CMD.Parameters.Add("@POINT", SqlDbType.Float, 15).Value = Point
            CMD.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = Amt
            CMD.Parameters.Add("@CODE", SqlDbType.VarChar, 15).Value = Code
            CMD.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            Dim my_param As New SqlParameter("@NO", SqlDbType.Float, 10)
            my_param.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            Return Convert.ToDouble(my_param.Value)
        Catch ex As Exception
            fsUpdateRedeem = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fsUpdateStoreBill(ByRef Ts As String, ByVal sCons As String, ByVal DT As String, ByVal Usr As String, ByVal Decpos As Integer) As String
        Dim CMD As New SqlCommand
        Dim clsOrder As ClassBilling
        Dim bsOrder As XmlSerializer = New XmlSerializer(GetType(ClassBilling))
        Dim sReader = New StringReader(Ts)
        clsOrder = DirectCast(bsOrder.Deserialize(sReader), ClassBilling)
        sReader.Close()
        Try
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "UPD_STOREBILLING"
            CMD.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = DT
            CMD.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = clsOrder.Brcod
            CMD.Parameters.Add("@BILLTYPE", SqlDbType.Int, 1).Value = clsOrder.Billtype
            CMD.Parameters.Add("@TDISAMT", SqlDbType.Float, 15).Value = clsOrder.Tdisamt
            CMD.Parameters.Add("@TAXAMT", SqlDbType.Float, 15).Value = clsOrder.Taxamt
            CMD.Parameters.Add("@Netamt", SqlDbType.Float, 15).Value = clsOrder.Netamt
            CMD.Parameters.Add("@TOT", SqlDbType.Float, 15).Value = clsOrder.Tot
            CMD.Parameters.Add("@CRCODE", SqlDbType.VarChar, 15).Value = clsOrder.Crcode
            CMD.Parameters.Add("@ORDDET", SqlDbType.Xml).Value = clsOrder.Orddet
            CMD.Parameters.Add("@Decpos", SqlDbType.Int, 1).Value = Decpos
            CMD.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            ' m_mthbase is read from class state rather than from the arguments, so its value
            ' depends on whatever set it before this call.
            CMD.Parameters.Add("@acbase", SqlDbType.VarChar, 100).Value = m_mthbase
            Dim my_param As New SqlParameter("@Billno", SqlDbType.Float, 10)
            my_param.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param)
            Dim my_param2 As New SqlParameter("@ErrMsg", SqlDbType.VarChar, 1000)
            my_param2.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param2)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()
            clsOrder.Billno = Convert.ToDouble(my_param.Value)
            Return Convert.ToString(my_param2.Value)
        Catch ex As Exception
            fsUpdateStoreBill = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fdGetpurRettVou(ByVal sCons As String) As Double
        Dim CMD As New SqlCommand

        Try
            CMD.Connection = fvOpenConn_Main(sCons)
            CMD.CommandType = CommandType.StoredProcedure
            CMD.CommandText = "get_purretvou"
            Dim my_param As New SqlParameter("@vouno", SqlDbType.Float)
            my_param.Direction = ParameterDirection.Output
            CMD.Parameters.Add(my_param)
            CMD.ExecuteNonQuery()
            CMD.Parameters.Clear()

            Return Convert.ToDouble(my_param.Value)
        Catch ex As Exception
            Return 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fvGetPrtHead(ByVal sCons As String, ByVal sCode As Double) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("get_prthead", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float))
            da.SelectCommand.Parameters("@vn").Value = sCode
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function
    <WebMethod()> _
 Public Function fvGetGrnBarcode(ByVal sCons As String, ByVal sCode As String, ByVal Opt As String) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_GRNFORBARCODE", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@grno", SqlDbType.VarChar, 15)).Value = sCode
            da.SelectCommand.Parameters.Add(New SqlParameter("@Opt", SqlDbType.VarChar, 1)).Value = Opt
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function
    ''' <summary>
    ''' Fetches GET_EINVIDNO's result for one ID. A CommandTimeout of 0 lets the procedure run
    ''' without any time limit instead of the default 30 seconds.
    ''' </summary>
    <WebMethod()> _
    Public Function GetQRCODID(ByVal sCons As String, ByVal ID As Double) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_EINVIDNO", oConn_Main)
            da.SelectCommand.CommandTimeout = 0
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@ID", SqlDbType.Float)).Value = ID
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function
    ''' <summary>
    ''' Returns GET_EINVFORPRINT rows for an option code and a from/to date range, again with no
    ''' timeout. dtf and dtt are passed as text without parsing, so their format must be one the
    ''' procedure accepts, within ten characters.
    ''' </summary>
    <WebMethod()> _
  Public Function GetQRCODINVOICEFROPRINT(ByVal sCons As String, ByVal Opt As String, ByVal dtf As String, ByVal dtt As String) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_EINVFORPRINT", oConn_Main)
            da.SelectCommand.CommandTimeout = 0
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.VarChar, 1)).Value = Opt
            da.SelectCommand.Parameters.Add(New SqlParameter("@dtf", SqlDbType.VarChar, 10)).Value = dtf
            da.SelectCommand.Parameters.Add(New SqlParameter("@dtt", SqlDbType.VarChar, 10)).Value = dtt
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function
    ''' <summary>
    ''' Same shape as the invoice print query, but it reads GET_ECRNFORPRINT with the same option,
    ''' from-date and to-date parameters and unlimited run time.
    ''' </summary>
    <WebMethod()> _
 Public Function GetQRCODCRNOTEFROPRINT(ByVal sCons As String, ByVal Opt As String, ByVal dtf As String, ByVal dtt As String) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_ECRNFORPRINT", oConn_Main)
            da.SelectCommand.CommandTimeout = 0
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@opt", SqlDbType.VarChar, 1)).Value = Opt
            da.SelectCommand.Parameters.Add(New SqlParameter("@dtf", SqlDbType.VarChar, 10)).Value = dtf
            da.SelectCommand.Parameters.Add(New SqlParameter("@dtt", SqlDbType.VarChar, 10)).Value = dtt
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function
    <WebMethod()> _
    Public Function fvGetPrtDet(ByVal sCons As String, ByVal sCode As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("get_prtdet", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@vn", SqlDbType.Float))
            da.SelectCommand.Parameters("@vn").Value = sCode
            If Not IsNothing(da) Then
                RsDet = New DataSet()
                da.Fill(RsDet)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function

    <WebMethod()> _
    Public Function fvGetStoQty(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter

        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("GET_STOQTY", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@st_cod", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@st_cod").Value = sCode

            If Not IsNothing(da) Then
                RsDet = New DataSet()
                da.Fill(RsDet)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function

    ''' <summary>
    ''' Returns get_tstock's result sets for one product code directly as the function result.
    ''' Errors are swallowed, leaving an empty DataSet.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetTotStoQtyoneproduct(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim RsHd As New DataSet()
        Dim da As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            da = New SqlDataAdapter("get_tstock", oConn_Main)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.Add(New SqlParameter("@pm_cod", SqlDbType.VarChar, 15))
            da.SelectCommand.Parameters("@pm_cod").Value = sCode
            If Not IsNothing(da) Then
                RsHd = New DataSet()
                da.Fill(RsHd)
                da.Dispose()
            End If
        Catch ex As Exception

        End Try
        Return RsHd
    End Function

    ''' <summary>
    ''' Executes the SQL text supplied by the caller on a fresh connection and discards any scalar
    ''' result. Failures are swallowed, so the caller gets no sign of whether the statement ran.
    ''' </summary>
    <WebMethod()> _
      Public Sub Exec(ByVal Scons As String, ByVal Sql As String)
        Try
            oConn_Main = New SqlConnection(Scons)
            ' The connection is opened explicitly because a SqlCommand, unlike a data adapter,
            ' will not open a closed connection on its own.
            oConn_Main.Open()
            Dim oCmd As New SqlCommand(Sql, oConn_Main)
            oCmd.ExecuteScalar()
            ' fvCloseConn_Main is called on the success path and again in Catch, instead of once
            ' in a Finally block. Both paths therefore reach it.
            fvCloseConn_Main()
        Catch ex As Exception
            fvCloseConn_Main()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a DataSet from RPT_DAILYSUMMARY for a from/to date range and a user, passing the dates
    ''' as text of up to ten characters. Any exception is swallowed, and the caller receives
    ''' whatever dsGST held at that point.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSalesSummary(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal USR As String) As DataSet
        Dim dsGST As New DataSet()
        Dim da_gst As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            da_gst = New SqlDataAdapter("RPT_DAILYSUMMARY", oConn_Main)
            da_gst.SelectCommand.CommandType = CommandType.StoredProcedure
            da_gst.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            da_gst.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            da_gst.SelectCommand.Parameters.Add(New SqlParameter("USR", SqlDbType.VarChar, 15)).Value = USR
            If Not IsNothing(da_gst) Then
                dsGST = New DataSet()
                da_gst.Fill(dsGST)
                da_gst.Dispose()
            End If

        Catch ex As Exception
        End Try
        Return dsGST
    End Function
    ''' <summary>
    ''' Fills a DataSet from RPT_COMMISSION for the from/to date range. Only the two dates are bound
    ''' as parameters, and errors are swallowed like the other report queries.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetCommission(ByVal sConnStr As String, ByVal FromDt As String, ByVal ToDt As String, ByVal USR As String) As DataSet
        Dim dsGST As New DataSet()
        Dim da_gst As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            da_gst = New SqlDataAdapter("RPT_COMMISSION", oConn_Main)
            da_gst.SelectCommand.CommandType = CommandType.StoredProcedure
            da_gst.SelectCommand.Parameters.Add(New SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = FromDt
            da_gst.SelectCommand.Parameters.Add(New SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = ToDt
            If Not IsNothing(da_gst) Then
                dsGST = New DataSet()
                da_gst.Fill(dsGST)
                da_gst.Dispose()
            End If

        Catch ex As Exception
        End Try
        Return dsGST
    End Function
End Class
