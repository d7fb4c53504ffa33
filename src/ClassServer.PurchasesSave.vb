Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Newtonsoft.Json
Imports System.IO
Imports System.Web
Imports System.Xml.Serialization
Imports System.Xml
Imports Microsoft.Office.Interop
Partial Public Class ClassServer : Inherits System.Web.Services.WebService

#Region "Save-Purchase_Pret GST"
    <WebMethod()> _
    Public Function fbAddPret(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassPret
        ' A new XmlSerializer is built for ClassPret on each call. The root element of Ts must
        ' match what that type expects, or Deserialize throws InvalidOperationException.
        tXMLSerialize = New XmlSerializer(GetType(ClassPret))
        tReader = New StringReader(Ts)
        ' Deserialize returns Object, and the assignment to oData relies on an implicit conversion
        ' to ClassPret.
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            ' The connection comes from fvOpenConn_Main using the caller's connection string
            ' sCons. The Finally block calls fvCloseConn_Main on every path through Try, including
            ' when opening the connection fails.
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_Tpret"
            ' The size argument has no effect on Float, Int and DateTime parameters because those
            ' types are fixed-size. Only the VarChar sizes limit what is sent.
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            ' SqlClient cuts string input to the parameter size, so a bill number longer than 15
            ' characters reaches Add_Tpret as its first 15. fbAddRct allows 25 for the same field.
            oCmd.Parameters.Add("@billno", SqlDbType.VarChar, 15).Value = oData.Trhbillno
            oCmd.Parameters.Add("@billdt", SqlDbType.DateTime, 10).Value = oData.Trhbilldt
            oCmd.Parameters.Add("@sucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@Ordno", SqlDbType.VarChar, 10).Value = oData.TrhOrdNo
            oCmd.Parameters.Add("@crp", SqlDbType.Int, 4).Value = oData.TrhCrp
            oCmd.Parameters.Add("@billtot", SqlDbType.Float, 13).Value = oData.TrhTot
            oCmd.Parameters.Add("@Disamt", SqlDbType.Float, 13).Value = oData.TrhDisamt
            oCmd.Parameters.Add("@Fri", SqlDbType.Float, 13).Value = oData.TrhFri
            oCmd.Parameters.Add("@Taxamt", SqlDbType.Float, 13).Value = oData.TrhTaxamt
            oCmd.Parameters.Add("@typ", SqlDbType.Int, 1).Value = oData.Trhtyp
            oCmd.Parameters.Add("@addamt", SqlDbType.Float, 13).Value = oData.TrhAdd
            oCmd.Parameters.Add("@lessamt", SqlDbType.Float, 13).Value = oData.Trhless
            oCmd.Parameters.Add("@expence", SqlDbType.Float, 13).Value = oData.TrhExp
            oCmd.Parameters.Add("@odisper", SqlDbType.Float, 13).Value = oData.Odisper
            oCmd.Parameters.Add("@coi", SqlDbType.Float, 13).Value = oData.Coi
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            ' @editflag carries TrhExists as an integer: True sends 1 and False sends 0.
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            ' The output parameter is held in oParam so its value can still be read after the
            ' collection is cleared below.
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            ' Tdet and Adjdet are sent as SQL xml values, so the text must be well-formed XML. If
            ' SQL Server rejects it, the Catch block returns 0.
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            oCmd.Parameters.Add("@AdjXML", SqlDbType.Xml).Value = oData.Adjdet
            ' Output values such as @nvn are filled in only after ExecuteNonQuery has finished.
            oCmd.ExecuteNonQuery()
            ' Clearing the collection detaches the parameters but leaves oParam.Value intact for
            ' the read that follows.
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddPret = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddPret = 0
            ' Err.Description holds the message of the exception just caught, and it is shown
            ' before the method returns 0.
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Save-TRANSFER--GST"
    <WebMethod()> _
    Public Function fbAddtfr(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassTransfer
        tXMLSerialize = New XmlSerializer(GetType(ClassTransfer))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_Ttfr"

            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            ' The value in Trhsucod is sent under the name @cucod.
            oCmd.Parameters.Add("@cucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@billtot", SqlDbType.Float, 13).Value = oData.TrhTot
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddtfr = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddtfr = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Save vegetables Reorder-GST"
    <WebMethod()> _
    Public Function fbAddREORDER(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassReorder
        tXMLSerialize = New XmlSerializer(GetType(ClassReorder))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_VEGORD"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            oCmd.Parameters.Add("@cucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            ' A Usr longer than 15 characters is cut to 15. On the next line, Trhbilldt is
            ' formatted as yyyy-MM-dd, which is exactly 10 characters and fits @DT. The procedure
            ' therefore receives the header date as text rather than as a DateTime.
            oCmd.Parameters.Add("@USR", SqlDbType.VarChar, 15).Value = Usr
            '**** BACK DATE VEG REORDER ****
            oCmd.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = Format(oData.Trhbilldt, "yyyy-MM-dd")
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddREORDER = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddREORDER = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Save vegetables SALES-GST"
    <WebMethod()> _
    Public Function fbAddVEGSAL(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassSalesEntry
        tXMLSerialize = New XmlSerializer(GetType(ClassSalesEntry))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_TVEGSAL"

            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            oCmd.Parameters.Add("@cucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            ' @TOT is given size 15 here and 13 elsewhere, but the size is not applied to a Float.
            oCmd.Parameters.Add("@TOT", SqlDbType.Float, 15).Value = oData.TrhTot
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddVEGSAL = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddVEGSAL = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Save-GST-Purchase Receipt"
    <WebMethod()> _
    Public Function fbAddRct(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassGRct
        tXMLSerialize = New XmlSerializer(GetType(ClassGRct))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_TRct"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            ' This bill number may be up to 25 characters before truncation, against 15 in
            ' fbAddPret and fbAddVEGRct.
            oCmd.Parameters.Add("@billno", SqlDbType.VarChar, 25).Value = oData.Trhbillno
            oCmd.Parameters.Add("@billdt", SqlDbType.DateTime, 10).Value = oData.Trhbilldt
            oCmd.Parameters.Add("@sucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@Ordno", SqlDbType.VarChar, 10).Value = oData.TrhOrdNo
            oCmd.Parameters.Add("@crp", SqlDbType.Int, 4).Value = oData.TrhCrp
            oCmd.Parameters.Add("@billtot", SqlDbType.Float, 13).Value = oData.TrhTot
            oCmd.Parameters.Add("@Disamt", SqlDbType.Float, 13).Value = oData.TrhDisamt
            oCmd.Parameters.Add("@Fri", SqlDbType.Float, 13).Value = oData.TrhFri
            oCmd.Parameters.Add("@Taxamt", SqlDbType.Float, 13).Value = oData.TrhTaxamt

            oCmd.Parameters.Add("@typ", SqlDbType.Int, 1).Value = oData.Trhtyp
            oCmd.Parameters.Add("@addamt", SqlDbType.Float, 13).Value = oData.TrhAdd
            oCmd.Parameters.Add("@lessamt", SqlDbType.Float, 13).Value = oData.Trhless
            oCmd.Parameters.Add("@expence", SqlDbType.Float, 13).Value = oData.TrhExp

            oCmd.Parameters.Add("@odisper", SqlDbType.Float, 13).Value = oData.Odisper
            oCmd.Parameters.Add("@coi", SqlDbType.Float, 13).Value = oData.Coi

            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            ' Adjdet travels in its own xml parameter, separate from Tdet, and both must be
            ' well-formed for the call to succeed.
            oCmd.Parameters.Add("@AdjXML", SqlDbType.Xml).Value = oData.Adjdet
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddRct = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddRct = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Save-Other Purchase_GST"
    <WebMethod()> _
    Public Function fbAddOp(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassGRct
        tXMLSerialize = New XmlSerializer(GetType(ClassGRct))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_TOP"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddOp = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddOp = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "Save vegetables purchase-GST"

    <WebMethod()> 
    Public Function fbAddVEGRct(ByVal Ts As String, ByVal sCons As String) As Double
        Dim oCmd As New SqlCommand
        Dim oParam As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassVegGRct
        tXMLSerialize = New XmlSerializer(GetType(ClassVegGRct))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "Add_TVEGRct"
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oData.Trhvn
            oCmd.Parameters.Add("@billno", SqlDbType.VarChar, 15).Value = oData.Trhbillno
            oCmd.Parameters.Add("@sucod", SqlDbType.VarChar, 15).Value = oData.Trhsucod
            oCmd.Parameters.Add("@billtot", SqlDbType.Float, 13).Value = oData.TrhTot
            ' The procedure's @EXP parameter is fed from TrhAdd.
            oCmd.Parameters.Add("@EXP", SqlDbType.Float, 13).Value = oData.TrhAdd
            oCmd.Parameters.Add("@bc", SqlDbType.VarChar, 3).Value = oData.Trhbc
            oCmd.Parameters.Add("@editflag", SqlDbType.Int, 1).Value = IIf(oData.TrhExists = True, 1, 0)
            oParam = New SqlParameter("@nvn", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oCmd.Parameters.Add("@RctXML", SqlDbType.Xml).Value = oData.Tdet
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oCmd.Parameters.Clear()
            fbAddVEGRct = Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            fbAddVEGRct = 0
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region

#Region "Updation Billing -Gst"
    <WebMethod()> _
    Public Function fsUpdateBill(ByRef Ts As String, ByVal sCons As String, ByVal DT As String, ByVal Usr As String, ByVal Decpos As Integer, ByVal acpro As String, ByVal acebasepro As String) As String
        Dim oCmd As New SqlCommand
        Dim oParam, oParam1 As SqlParameter
        Dim tReader As StringReader
        Dim tXMLSerialize As XmlSerializer
        Dim oData As ClassBilling
        tXMLSerialize = New XmlSerializer(GetType(ClassBilling))
        tReader = New StringReader(Ts)
        oData = tXMLSerialize.Deserialize(tReader)
        tReader.Close()
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "UPD_BILLING"
            ' DT is passed through as the caller's text without being parsed here. It is cut to 10
            ' characters, which fits a yyyy-MM-dd form.
            oCmd.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = DT
            oCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = oData.Brcod
            oCmd.Parameters.Add("@BILLTYPE", SqlDbType.Int, 1).Value = oData.Billtype
            oCmd.Parameters.Add("@TDISAMT", SqlDbType.Float, 15).Value = oData.Tdisamt
            oCmd.Parameters.Add("@TAXAMT", SqlDbType.Float, 15).Value = oData.Taxamt
            oCmd.Parameters.Add("@Netamt", SqlDbType.Float, 15).Value = oData.Netamt
            oCmd.Parameters.Add("@TOT", SqlDbType.Float, 15).Value = oData.Tot
            oCmd.Parameters.Add("@CASHPAID", SqlDbType.Float, 15).Value = oData.CashPaid
            oCmd.Parameters.Add("@BALTOPAY", SqlDbType.Float, 15).Value = oData.Balancetopay
            oCmd.Parameters.Add("@CRAMT", SqlDbType.Float, 15).Value = oData.Cramt
            oCmd.Parameters.Add("@CRCODE", SqlDbType.VarChar, 15).Value = oData.Crcode
            oCmd.Parameters.Add("@SRNO", SqlDbType.VarChar, 15).Value = oData.Srno
            oCmd.Parameters.Add("@SRAMT", SqlDbType.Float, 15).Value = oData.Sramt
            oCmd.Parameters.Add("@REDEEMNO", SqlDbType.VarChar, 10).Value = oData.RedeemNo
            oCmd.Parameters.Add("@REDEEM", SqlDbType.Float, 15).Value = oData.Redeemed
            oCmd.Parameters.Add("@CUNM", SqlDbType.VarChar, 50).Value = oData.Cuname
            ' Orddet, and Paydet below, are passed as SQL xml values, so both must be well-formed
            ' XML.
            oCmd.Parameters.Add("@ORDDET", SqlDbType.Xml).Value = oData.Orddet

            ' Decpos comes from the caller rather than from the billing data.
            oCmd.Parameters.Add("@Decpos", SqlDbType.Int, 1).Value = Decpos
            oCmd.Parameters.Add("@ratetyp", SqlDbType.Int, 1).Value = oData.RateType
            oCmd.Parameters.Add("@paydet", SqlDbType.Xml).Value = oData.Paydet
            oCmd.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr

            oCmd.Parameters.Add("@RMCOD", SqlDbType.VarChar, 15).Value = oData.Rc
            oCmd.Parameters.Add("@ship1", SqlDbType.VarChar, 50).Value = oData.Ship1
            oCmd.Parameters.Add("@ship2", SqlDbType.VarChar, 50).Value = oData.Ship2
            oCmd.Parameters.Add("@ship3", SqlDbType.VarChar, 50).Value = oData.Ship3
            oCmd.Parameters.Add("@ship4", SqlDbType.VarChar, 50).Value = oData.Ship4
            ' acpro and acebasepro are sent as text of up to 1000 characters each, and SqlClient
            ' truncates longer values.
            oCmd.Parameters.Add("@acpupro", SqlDbType.VarChar, 1000).Value = acpro
            oCmd.Parameters.Add("@acbasepro", SqlDbType.VarChar, 1000).Value = acebasepro


            oCmd.Parameters.Add("@ftyp", SqlDbType.Int, 1).Value = oData.Ftyp
            oCmd.Parameters.Add("@sh_cess", SqlDbType.Float, 15).Value = oData.Cess
            oCmd.Parameters.Add("@sh_cess2", SqlDbType.Float, 15).Value = oData.Cess2
            ' Variable-length output parameters need an explicit size. The sizes 25 and 1000 cap
            ' the bill number and the message that UPD_BILLING can send back.
            oParam = New SqlParameter("@Billno", SqlDbType.VarChar, 25)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)
            oParam1 = New SqlParameter("@ErrMsg", SqlDbType.VarChar, 1000)
            oParam1.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam1)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            oData.Billno = Convert.ToString(oParam.Value)
            ' Convert.ToString turns a NULL @ErrMsg into an empty string.
            fsUpdateBill = Convert.ToString(oParam1.Value)
        Catch ex As Exception
            ' On an exception the message text is both returned and shown, so the returned string
            ' carries the error on either path.
            fsUpdateBill = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region
#Region "Purchase Report Billwise-GST"
    ''' <summary>
    ''' Runs RPT_BILLWISEPURREG for a date range, supplier code and branch code, and returns all
    ''' result sets it produces in one DataSet. Errors are shown and then swallowed. The caller
    ''' receives the DataSet as it stood when the exception occurred, which is empty if it happened
    ''' before Fill.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetPurchaseBillwise(ByVal Scon As String, ByVal dtf As String, ByVal Dtt As String, ByVal Sup As String, ByVal Brcod As String) As DataSet
        Dim oCommand As SqlDataAdapter
        Dim dsResults As New DataSet
        Try
            ' The oConn_Main field is replaced with a new connection that is not opened here. Fill
            ' opens a closed connection for its own use and closes it again when done.
            oConn_Main = New SqlConnection(Scon)
            oCommand = New SqlDataAdapter("RPT_BILLWISEPURREG", oConn_Main)
            oCommand.SelectCommand.CommandType = CommandType.StoredProcedure

            ' Both dates are passed as text of up to 10 characters, so their format is whatever
            ' the caller and the procedure agree on.
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@dtf", SqlDbType.VarChar, 10)).Value = dtf
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@dtt", SqlDbType.VarChar, 10)).Value = Dtt
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@supcod", SqlDbType.VarChar, 15)).Value = Sup
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If IsNothing(oCommand) = False Then
                dsResults = New DataSet
                ' Fill adds one DataTable per result set, named Table, Table1 and so on.
                oCommand.Fill(dsResults)
                oCommand.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dsResults
    End Function
#End Region
#Region "Purchase Report Billwise-GST-For Cry"
    ''' <summary>
    ''' Works like fvGetPurchaseBillwise with identical parameters but runs RPT_BILLWISEPURREGCRY,
    ''' so the returned DataSet has that procedure's columns.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetPurchaseBillwiseCry(ByVal Scon As String, ByVal dtf As String, ByVal Dtt As String, ByVal Sup As String, ByVal Brcod As String) As DataSet
        Dim oCommand As SqlDataAdapter
        Dim dsResults As New DataSet
        Try
            oConn_Main = New SqlConnection(Scon)
            oCommand = New SqlDataAdapter("RPT_BILLWISEPURREGCRY", oConn_Main)
            oCommand.SelectCommand.CommandType = CommandType.StoredProcedure
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@dtf", SqlDbType.VarChar, 10)).Value = dtf
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@dtt", SqlDbType.VarChar, 10)).Value = Dtt
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@supcod", SqlDbType.VarChar, 15)).Value = Sup
            oCommand.SelectCommand.Parameters.Add(New SqlParameter("@BRCOD", SqlDbType.VarChar, 3)).Value = Brcod
            If IsNothing(oCommand) = False Then
                dsResults = New DataSet
                oCommand.Fill(dsResults)
                oCommand.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return dsResults
    End Function
#End Region


End Class
