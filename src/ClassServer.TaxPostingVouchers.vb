Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.html.simpleparser
Imports System.Globalization.CultureInfo
Partial Public Class ClassServer
    Inherits System.Web.Services.WebService

#Region "PTXMAS"

    ''' <summary>
    ''' Deserializes a ClassPTxmas from Ts and passes its fields to ADD_TXMAS. Txeditdata is
    ''' forwarded as-is, so the caller's value selects the procedure's add or edit handling. Returns
    ''' True once the procedure completes, or False on any exception; the exception text is
    ''' discarded and no message is shown. XML that cannot be deserialized throws before the Try and
    ''' reaches the caller.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddPTxmas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim ocmd As New SqlCommand
        Dim objPurtxmas As ClassPTxmas
        Dim objXml As New System.Xml.Serialization.XmlSerializer(GetType(ClassPTxmas))
        Dim objReader As New StringReader(Ts)
        ' Deserialize returns Object, and the assignment narrows it implicitly to ClassPTxmas. XML
        ' whose root does not match that type throws InvalidOperationException here.
        objPurtxmas = objXml.Deserialize(objReader)
        objReader.Close()
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ADD_TXMAS"
                ' The description is cut to 25 characters by the parameter size.
                .Parameters.Add("@tx_DES", SqlDbType.VarChar, 25).Value = objPurtxmas.Txnm
                ' The percentage travels as a float. fiDeletePTxmas and fvGetPTxmas below also
                ' take a float key, passed as @per and @TX_per.
                .Parameters.Add("@tx_per", SqlDbType.Float, 8).Value = objPurtxmas.Txper
                .Parameters.Add("@tx_sac", SqlDbType.VarChar, 15).Value = objPurtxmas.Txsacod
                .Parameters.Add("@tx_puac", SqlDbType.VarChar, 15).Value = objPurtxmas.TxPucod
                .Parameters.Add("@tx_srac", SqlDbType.VarChar, 15).Value = objPurtxmas.TxSrcod
                .Parameters.Add("@tx_prac", SqlDbType.VarChar, 15).Value = objPurtxmas.TxPrcod
                .Parameters.Add("@editdata", SqlDbType.Int, 1).Value = objPurtxmas.Txeditdata
                ' The Sgst, Cgst and Igst account codes are trimmed before binding, so " 1001 " is
                ' sent as "1001". The first group of account codes above is sent untrimmed.
                .Parameters.Add("@TX_SGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.Sgstac)
                .Parameters.Add("@TX_CGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.Cgstac)
                .Parameters.Add("@TX_SGSTPUAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.SgstPuac)
                .Parameters.Add("@TX_CGSTPUAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.CgstPUac)
                .Parameters.Add("@TX_SGSTPRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.SgstPrac)
                .Parameters.Add("@TX_CGSTPRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.CgstPrac)
                .Parameters.Add("@TX_IGSTSAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstSaAc)
                .Parameters.Add("@TX_IGSTPUAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstPUac)
                .Parameters.Add("@TX_IGSTSRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.Igstsrac)
                .Parameters.Add("@TX_IGSTPRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstPrAC)
                .Parameters.Add("@TX_IGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.Igstac)
                .Parameters.Add("@TX_SRIGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstSrstac)
                .Parameters.Add("@TX_PUIGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstPUStac)
                .Parameters.Add("@TX_PRIGSTAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.IgstPrStac)
                .Parameters.Add("@TX_SGSTSRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.SgstSrac)
                .Parameters.Add("@TX_CGSTSRAC", SqlDbType.VarChar, 15).Value = Trim(objPurtxmas.CgstSrac)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return True
            End With
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fiDeletePTxmas(ByVal sCons As String, ByVal sCode As Double) As Int16

        Dim ocmd As New SqlCommand
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "DEL_PTXMAS"
                .Parameters.Add("@per", SqlDbType.Float).Value = sCode
                Dim return_value As SqlParameter = New SqlParameter("@trnexists", SqlDbType.Int)
                return_value.Direction = ParameterDirection.Output
                .Parameters.Add(return_value)
                .ExecuteNonQuery()
                .Parameters.Clear()
                ' The output value is still readable after Parameters.Clear, because return_value
                ' refers to the same parameter object.
                Return Convert.ToInt16(return_value.Value)
            End With

        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Reads GET_TXMAS for one float key. Any exception is swallowed, and the method returns an
    ''' empty DataSet, or whatever Fill loaded before the failure.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetPTxmas(ByVal sCons As String, ByVal sCode As Double) As DataSet
        Dim Comm As SqlDataAdapter
        Dim Ds As New DataSet
        Try
            oConn_Main = New SqlConnection(sCons)
            Comm = New SqlDataAdapter("GET_TXMAS", oConn_Main)
            Comm.SelectCommand.CommandType = CommandType.StoredProcedure
            Comm.SelectCommand.Parameters.Add(New SqlParameter("@TX_per", SqlDbType.Float))
            Comm.SelectCommand.Parameters("@TX_per").Value = sCode

            If Not IsNothing(Comm) Then
                Ds = New DataSet
                Comm.Fill(Ds)
                Comm.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return Ds
    End Function

    <WebMethod()> _
    Public Function fbUploadSALESCLOSING(ByRef Casshsalepost As String, ByVal Creditsalepost As String, ByVal Purchase As String, ByVal Sret As String, ByVal acbase As String, ByVal brcod As String, ByVal Dt As String, ByVal DTT As String, ByVal sCons As String) As String
        Dim oCmd As New SqlCommand
        Dim str As String = "0"
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "UPDATE_SALESPOSTING"

            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = brcod
            ' Both dates travel as VarChar(10) text, so their format is whatever the caller
            ' supplies; anything longer than 10 characters is cut before the procedure sees it.
            oCmd.Parameters.Add("@dtf", SqlDbType.VarChar, 10).Value = Dt
            oCmd.Parameters.Add("@dtt", SqlDbType.VarChar, 10).Value = DTT

            oCmd.Parameters.Add("@acebase", SqlDbType.VarChar, 100).Value = acbase
            ' SQL Server converts each string to its xml type when the command runs. A malformed
            ' payload makes ExecuteNonQuery fail, and the method returns the prefixed error
            ' string.
            oCmd.Parameters.Add("@cashsales", SqlDbType.Xml).Value = Casshsalepost
            oCmd.Parameters.Add("@creditsale", SqlDbType.Xml).Value = Creditsalepost
            oCmd.Parameters.Add("@purchase", SqlDbType.Xml).Value = Purchase
            oCmd.Parameters.Add("@sret", SqlDbType.Xml).Value = Sret

            Dim result As SqlParameter = New SqlParameter("@FLG", SqlDbType.VarChar, 2000)
            result.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(result)


            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            ' Convert.ToString turns a NULL output (DBNull) into an empty string, so an unset @FLG
            ' gives "" rather than an exception.
            str = Convert.ToString(result.Value)

        Catch ex As Exception
            str = "GALNEREL" + Err.Description
        Finally
            fvCloseConn_Main()
        End Try
        Return str
    End Function

    <WebMethod()> _
    Public Function fsUpdateOp(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String, ByVal Dt As String) As String
        Dim ocmd As New SqlCommand
        Dim SErr As SqlParameter
        Dim objgrct As ClassGRct
        Dim objXml As New System.Xml.Serialization.XmlSerializer(GetType(ClassGRct))
        Dim objReader As New StringReader(Ts)
        objgrct = objXml.Deserialize(objReader)
        objReader.Close()
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "upd_Opening"
                .Parameters.Add("@vn", SqlDbType.Float, 10).Value = objgrct.Trhvn
                .Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = objgrct.Trhbc
                .Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
                .Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
                SErr = New SqlParameter("@Err", SqlDbType.VarChar, 1000)
                SErr.Direction = ParameterDirection.Output
                .Parameters.Add(SErr)
                .ExecuteNonQuery()
                .Parameters.Clear()
                ' Reading the output after Parameters.Clear still works, because SErr keeps the
                ' parameter object. A NULL @Err comes back as an empty string.
                Return Convert.ToString(SErr.Value)
            End With
        Catch ex As Exception
            ' Assigning to the function name sets the value returned once the Finally block has
            ' run.
            fsUpdateOp = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fsUpdateDUMPurchase(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String, ByVal Decpos As Integer, ByVal Dt As String) As String
        Dim ocmd As New SqlCommand
        Dim SErr As SqlParameter
        Dim objgrct As ClassGRct
        Dim objXml As New System.Xml.Serialization.XmlSerializer(GetType(ClassGRct))
        Dim objReader As New StringReader(Ts)
        objgrct = objXml.Deserialize(objReader)
        objReader.Close()
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "upd_DUMpurchase"
                .Parameters.Add("@vn", SqlDbType.Float, 10).Value = objgrct.Trhvn
                .Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = objgrct.Trhbc
                .Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
                .Parameters.Add("@decpos", SqlDbType.Int, 5).Value = Decpos
                .Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
                SErr = New SqlParameter("@Err", SqlDbType.VarChar, 1000)
                SErr.Direction = ParameterDirection.Output
                .Parameters.Add(SErr)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return Convert.ToString(SErr.Value)
            End With
        Catch ex As Exception
            fsUpdateDUMPurchase = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Same flow as fsUpdateDUMPurchase, against upd_vegpurchase, but Ts must deserialize as a
    ''' ClassVegGRct, not a ClassGRct.
    ''' </summary>
    <WebMethod()> _
    Public Function fsUpdateVegPurchase(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String, ByVal Decpos As Integer, ByVal Dt As String) As String
        Dim ocmd As New SqlCommand
        Dim SErr As SqlParameter
        Dim objgrct As ClassVegGRct
        Dim objXml As New System.Xml.Serialization.XmlSerializer(GetType(ClassVegGRct))
        Dim objReader As New StringReader(Ts)
        objgrct = objXml.Deserialize(objReader)
        objReader.Close()
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "upd_vegpurchase"
                .Parameters.Add("@vn", SqlDbType.Float, 10).Value = objgrct.Trhvn
                .Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = objgrct.Trhbc
                .Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
                .Parameters.Add("@decpos", SqlDbType.Int, 5).Value = Decpos
                .Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt
                SErr = New SqlParameter("@Err", SqlDbType.VarChar, 1000)
                SErr.Direction = ParameterDirection.Output
                .Parameters.Add(SErr)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return Convert.ToString(SErr.Value)
            End With
        Catch ex As Exception
            fsUpdateVegPurchase = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function

#End Region
    ''' <summary>
    ''' Builds the ADD_BRMAS call by reading single named elements out of Ts with XmlstringRead
    ''' instead of deserializing a class. Returns True once the procedure completes, or False after
    ''' showing the error text.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddBranch(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim ocmd As New SqlCommand
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ADD_BRMAS"
                ' The branch code is cut to 3 characters, the same size used for @brcod by the
                ' voucher methods in this class.
                .Parameters.Add("@BR_COD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
                .Parameters.Add("@BR_NM", SqlDbType.VarChar, 50).Value = XmlstringRead("Brnm", Ts)
                .Parameters.Add("@BR_AD1", SqlDbType.VarChar, 50).Value = XmlstringRead("Brad1", Ts)
                .Parameters.Add("@BR_AD2", SqlDbType.VarChar, 50).Value = XmlstringRead("Brad2", Ts)
                .Parameters.Add("@BR_PL", SqlDbType.VarChar, 50).Value = XmlstringRead("Brpl", Ts)
                ' EDITDATA is 1 only when BrExists reads "true" in any letter case. For example,
                ' "True" becomes "TRUE" and gives 1, while "false", "1" or an empty value give 0.
                .Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = IIf(UCase(XmlstringRead("BrExists", Ts)) = "TRUE", 1, 0)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return True
            End With
        Catch ex As Exception
            fbAddBranch = False
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    ''' <summary>
    ''' Reads get_brmas for a code of up to 3 characters. Errors are swallowed and yield an empty
    ''' DataSet.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetBrmas(ByVal sConnStr As String, ByVal sCode As String) As DataSet

        Dim Comm As SqlDataAdapter
        Dim Ds As New DataSet

        Try
            oConn_Main = New SqlConnection(sConnStr)
            Comm = New SqlDataAdapter("get_brmas", oConn_Main)
            Comm.SelectCommand.CommandType = CommandType.StoredProcedure
            Comm.SelectCommand.Parameters.Add(New SqlParameter("@br_cod", SqlDbType.VarChar, 3))
            Comm.SelectCommand.Parameters("@br_cod").Value = sCode

            If Not IsNothing(Comm) Then
                Ds = New DataSet
                Comm.Fill(Ds)
                Comm.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return Ds
    End Function

    <WebMethod()> _
    Public Function fiDeleteBrmas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim ocmd As New SqlCommand

        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "DEL_BRMAS"
                .Parameters.Add("@BR_cod", SqlDbType.VarChar, 3).Value = sCode
                Dim return_value As SqlParameter = New SqlParameter("@trnexists", SqlDbType.Int)
                return_value.Direction = ParameterDirection.Output
                .Parameters.Add(return_value)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return Convert.ToInt16(return_value.Value)
            End With
        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function


#Region "Opening Vou"
    ''' <summary>
    ''' Reads GET_CLVOU for one voucher number. CommandTimeout = 0 removes the time limit, so a slow
    ''' query keeps waiting instead of failing after the default 30 seconds. Errors are swallowed
    ''' and an empty DataSet is returned.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetCLVou(ByVal sCons As String, ByVal DVn As Double) As DataSet
        Dim Comm As SqlDataAdapter
        Dim Ds As New DataSet
        Dim ocmd As New SqlCommand
        Try
            oConn_Main = New SqlConnection(sCons)
            Comm = New SqlDataAdapter("GET_CLVOU", oConn_Main)
            Comm.SelectCommand.CommandType = CommandType.StoredProcedure
            Comm.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            Comm.SelectCommand.Parameters("@vno").Value = DVn
            Comm.SelectCommand.CommandTimeout = 0
            If Not IsNothing(Comm) Then
                Ds = New DataSet
                Comm.Fill(Ds)
                Comm.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return Ds
    End Function
    <WebMethod()> _
    Public Function fvGetLastOpVou(ByVal sCons As String) As Double
        Dim ocmd As New SqlCommand
        Dim spara As SqlParameter
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "get_LASTOPVOU"
                spara = New SqlParameter("@vouno", SqlDbType.Float)
                spara.Direction = ParameterDirection.Output
                .CommandTimeout = 0
                .Parameters.Add(spara)
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return Convert.ToDouble(spara.Value)
            End With
        Catch ex As Exception
            Return 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fvGetOpVou(ByVal sCons As String, ByVal DVn As Double, ByVal Comp As String) As DataSet
        Dim Comm As SqlDataAdapter
        Dim Ds As New DataSet
        Dim ocmd As New SqlCommand
        Try
            oConn_Main = New SqlConnection(sCons)
            Comm = New SqlDataAdapter("GET_OPDET", oConn_Main)
            Comm.SelectCommand.CommandType = CommandType.StoredProcedure
            Comm.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            Comm.SelectCommand.Parameters("@vno").Value = DVn
            Comm.SelectCommand.CommandTimeout = 0
            If Not IsNothing(Comm) Then
                Ds = New DataSet
                Comm.Fill(Ds)
                Comm.Dispose()
            End If
        Catch ex As Exception
        End Try
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ADD_HASHCOL"
                .Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "Op"
                .Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
                .Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
                ' Char(1) is fixed-length, so "1" is sent as exactly one character.
                .Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "1"
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            ' Only the ADD_HASHCOL step took its connection from fvOpenConn_Main, so this close
            ' belongs to that step; the read before it relied on Fill to open and close its own
            ' connection.
            fvCloseConn_Main()
        End Try
        Return Ds
    End Function
    ''' <summary>
    ''' Sends header fields read from Ts with XmlstringRead and the detail rows in Det to ADD_Opv,
    ''' with editdata passed through from Ts. Returns True on completion, or False after showing the
    ''' exception message.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddOpVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim ocmd As New SqlCommand
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ADD_Opv"
                ' Val reads the leading number and stops at the first character it cannot parse.
                ' For example, "105" gives 105, "105A" gives 105, and an empty value gives 0.
                .Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
                .Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
                ' The date arrives as text in a DateTime parameter; SqlClient converts it when the
                ' command runs, and text it cannot parse raises an exception that ends as False.
                .Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
                .Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
                ' Every occurrence of "DocumentElement" is replaced, so
                ' "<DocumentElement>...</DocumentElement>" becomes "<NewDataSet>...</NewDataSet>".
                ' DocumentElement is the root a lone DataTable writes and NewDataSet the root a
                ' DataSet writes, so both forms reach the procedure under the same root.
                .Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
                .Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
                .Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp
                .ExecuteNonQuery()
                .Parameters.Clear()
                Return True
            End With
        Catch ex As Exception
            MsgBox(ex.Message + Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "Sample Return Vou"
    <WebMethod()> _
    Public Function fvGetSRV(ByVal sCons As String, ByVal DVn As Double, ByVal Comp As String) As DataSet
        Dim Comm As SqlDataAdapter
        Dim Ds As New DataSet
        Dim ocmd As New SqlCommand
        Try
            oConn_Main = New SqlConnection(sCons)
            Comm = New SqlDataAdapter("GET_SRDET", oConn_Main)
            Comm.SelectCommand.CommandType = CommandType.StoredProcedure
            Comm.SelectCommand.Parameters.Add(New SqlParameter("@vno", SqlDbType.Float, 10))
            Comm.SelectCommand.Parameters("@vno").Value = DVn
            Comm.SelectCommand.CommandTimeout = 0
            If Not IsNothing(Comm) Then
                Ds = New DataSet
                Comm.Fill(Ds)
                Comm.Dispose()
            End If
        Catch ex As Exception
        End Try
        Try
            With ocmd
                .Connection = fvOpenConn_Main(sCons)
                .CommandType = CommandType.StoredProcedure
                .CommandText = "ADD_HASHCOL"
                ' The literal is "07" followed by spaces. The VarChar size of 2 cuts it to "07"
                ' before it is sent, a two-character code like the "Op" used in fvGetOpVou.
                .Parameters.Add("@VTYP", SqlDbType.VarChar, 2).Value = "07          "
                .Parameters.Add("@VN", SqlDbType.Float, 10).Value = DVn
                .Parameters.Add("@comp", SqlDbType.VarChar, 50).Value = Comp
                .Parameters.Add("@cotc", SqlDbType.Char, 1).Value = "1"
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
        Catch ex As Exception
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return Ds
    End Function

#End Region

End Class
