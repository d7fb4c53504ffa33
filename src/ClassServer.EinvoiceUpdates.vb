Imports BrideMex.CLS_connection
Imports System.Data.OleDb
Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine



Partial Public Class ClassServer


#Region "ADDNEW"
    ''' <summary>
    ''' Posts one voucher through the ADD_SRVOU stored procedure. Header fields are pulled by tag
    ''' from the Ts XML string, the detail rows travel as one XML text value in Det, and Comp is
    ''' passed through. Returns True once the procedure runs without raising. Any exception is shown
    ''' in a message box and becomes False. The shared main connection is closed in Finally either
    ''' way.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddSRV(ByVal Ts As String, ByVal Det As String, ByVal sCons As String, ByVal Comp As String) As Boolean
        Dim oCmd As SqlCommand = New SqlCommand
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)

            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "ADD_SRVOU"

            ' Val gives 0 for a missing or non-numeric Vouno and reads only the leading number, so
            ' "125A" becomes 125. The procedure therefore receives 0 rather than an error when the
            ' tag is absent.
            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            oCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            ' The date tag is passed as a string into a DateTime parameter, so ADO.NET converts it
            ' when the command runs. An unparsable value surfaces as an exception at
            ' ExecuteNonQuery, and the method returns False.
            oCmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            oCmd.Parameters.Add("@NAR", SqlDbType.VarChar, 100).Value = XmlstringRead("Nar", Ts)
            ' Re-roots the detail XML so that a DataTable written as
            ' <DocumentElement>…</DocumentElement> reaches the procedure as
            ' <NewDataSet>…</NewDataSet>. Replace works on the whole string, so every occurrence
            ' of DocumentElement is renamed.
            oCmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            ' editdata also goes through Val, so an absent tag sends 0 as the integer flag.
            oCmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))
            oCmd.Parameters.Add("@COMP", SqlDbType.VarChar, 50).Value = Comp

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Same flow as fbAddSRV but against ADD_CLVou, with no narration or company parameter. Header
    ''' values come from Ts by tag and Det is re-rooted to NewDataSet. The result is True on
    ''' success, or False after a message box on any exception.
    ''' </summary>
    <WebMethod()> _
    Public Function fbAddCLVou(ByVal Ts As String, ByVal Det As String, ByVal sCons As String) As Boolean
        Dim oCmd As SqlCommand = New SqlCommand
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)

            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "ADD_CLVou"

            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = Val(XmlstringRead("Vouno", Ts))
            oCmd.Parameters.Add("@BRCOD", SqlDbType.VarChar, 3).Value = XmlstringRead("Brcod", Ts)
            oCmd.Parameters.Add("@DT", SqlDbType.DateTime, 10).Value = XmlstringRead("Ledt", Ts)
            oCmd.Parameters.Add("@DETXML", SqlDbType.Text).Value = Replace(Det, "DocumentElement", "NewDataSet")
            oCmd.Parameters.Add("@EDITDATA", SqlDbType.Int, 1).Value = Val(XmlstringRead("editdata", Ts))

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message & Environment.NewLine)
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fvGetLastCLVou(ByVal sCons As String) As Double
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "get_LASTCLVOU"
            oParam = New SqlParameter("@vouno", SqlDbType.Float)
            oParam.Direction = ParameterDirection.Output
            oCmd.CommandTimeout = 0
            oCmd.Parameters.Add(oParam)
            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            ' Output values are filled in once ExecuteNonQuery returns, so oParam is read after
            ' execution. Clearing the collection first does not affect the reference held in
            ' oParam.
            Return Convert.ToDouble(oParam.Value)
        Catch ex As Exception
            Return 0
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Builds an EXEC text command naming ADD_GROUPMAS with seven placeholders, so the AddWithValue
    ''' names below must match those in sSql. Parameter types are inferred from the .NET values
    ''' rather than declared. Exceptions are swallowed into False without a message.
    ''' </summary>
    <WebMethod()> _
     Public Function fbAddGroupmas(ByVal Ts As String, ByVal sCons As String) As Boolean
        Dim oCmd As SqlCommand = New SqlCommand
        Try
            Dim sSql As String
            sSql = "exec ADD_GROUPMAS @Grcod, @Grnm, @Grund, @Grsn, @Grtyp, @Grsf, @Greditdata"

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.Text
            oCmd.CommandText = sSql

            ' Appending "" turns a Nothing from XmlstringRead into an empty string, so the
            ' parameter always carries a string value instead of being left unset.
            oCmd.Parameters.AddWithValue("@Grcod", XmlstringRead("Grcod", Ts) & "")
            oCmd.Parameters.AddWithValue("@Grnm", XmlstringRead("Grnm", Ts) & "")
            oCmd.Parameters.AddWithValue("@Grund", XmlstringRead("Grund", Ts) & "")
            ' Grsn and Greditdata go through Val, so they are bound as Double and an absent tag
            ' becomes 0.
            oCmd.Parameters.AddWithValue("@Grsn", Val(XmlstringRead("Grsn", Ts)))
            oCmd.Parameters.AddWithValue("@Grtyp", XmlstringRead("Grtyp", Ts) & "")
            oCmd.Parameters.AddWithValue("@Grsf", XmlstringRead("Grsf", Ts) & "")
            oCmd.Parameters.AddWithValue("@Greditdata", Val(XmlstringRead("Greditdata", Ts)))

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return True

        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
  Public Function fsgetduptfr(ByVal sCons As String, ByVal Code As String, ByVal Vn As Double) As Double
        Dim oCmd As SqlCommand = New SqlCommand
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "get_duptfr"

            oCmd.Parameters.Add("@vouno", SqlDbType.Float, 10).Value = Vn
            oCmd.Parameters.Add("@cod", SqlDbType.VarChar, 15).Value = Code
            Dim oParam As SqlParameter
            oParam = New SqlParameter("@flg", SqlDbType.Float, 10)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return Convert.ToDouble(oParam.Value)

        Catch ex As Exception
            fsgetduptfr = 0

            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

    <WebMethod()> _
    Public Function fsUpdatePurchaseReturn(ByVal Ts As String, ByVal sCons As String, ByVal Usr As String, ByVal Decpos As Integer, ByVal Dt As String) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        ' Deserialization happens before the Try, so malformed XML in Ts raises straight to the
        ' caller, with no message box and before any connection is requested.
        Dim oXmlSer As New XmlSerializer(GetType(ClassPret))
        Dim oTR As New StringReader(Ts)

        Dim oClsPrt As ClassPret
        oClsPrt = oXmlSer.Deserialize(oTR)
        oTR.Close()

        Try
            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "upd_purchasereturn"

            oCmd.Parameters.Add("@vn", SqlDbType.Float, 10).Value = oClsPrt.Trhvn
            oCmd.Parameters.Add("@brcod", SqlDbType.VarChar, 3).Value = oClsPrt.Trhbc
            oCmd.Parameters.Add("@Usr", SqlDbType.VarChar, 15).Value = Usr
            oCmd.Parameters.Add("@decpos", SqlDbType.Int, 5).Value = Decpos
            oCmd.Parameters.Add("@Dt", SqlDbType.VarChar, 10).Value = Dt

            oParam = New SqlParameter("@Err", SqlDbType.VarChar, 1000)
            oParam.Direction = ParameterDirection.Output
            oCmd.Parameters.Add(oParam)

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()

            ' Convert.ToString turns a NULL @Err into an empty string, so an empty return is what
            ' the caller sees when the procedure sets no error text.
            Return Convert.ToString(oParam.Value)

        Catch ex As Exception
            fsUpdatePurchaseReturn = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Sets a flag value for one record id through UPD_EINVFLG, with no command timeout. Returns
    ''' "1" on success; otherwise it returns the exception description, also shown in a message box.
    ''' Callers therefore compare the result with "1".
    ''' </summary>
    <WebMethod()> _
    Public Function fsUpdatePRINTFLAG(ByVal sCons As String, ByVal Id As Double, ByVal Flg As Integer) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "UPD_EINVFLG"
            oCmd.CommandTimeout = 0

            oCmd.Parameters.Add("@flg", SqlDbType.Int).Value = Flg
            oCmd.Parameters.Add("@id", SqlDbType.Float).Value = Id

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            fsUpdatePRINTFLAG = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Twin of fsUpdatePRINTFLAG that targets UPD_ECRNFLG, with the same parameters and the same
    ''' "1"-or-error-text result.
    ''' </summary>
    <WebMethod()> _
    Public Function fsUpdateCRNPRINTFLAG(ByVal sCons As String, ByVal Id As Double, ByVal Flg As Integer) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "UPD_ECRNFLG"
            oCmd.CommandTimeout = 0

            oCmd.Parameters.Add("@flg", SqlDbType.Int).Value = Flg
            oCmd.Parameters.Add("@id", SqlDbType.Float).Value = Id

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            fsUpdateCRNPRINTFLAG = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Calls PRINT_MARK with a bill number and two single-character codes, declared 25, 1 and 1
    ''' characters wide. Returns "1" on success or the exception description on failure.
    ''' </summary>
    <WebMethod()> _
    Public Function fsUpdatePRINTMARK(ByVal sCons As String, ByVal BILLNO As String, ByVal TYP As String, ByVal UN As String) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "PRINT_MARK"
            oCmd.CommandTimeout = 0

            oCmd.Parameters.Add("@INVNO", SqlDbType.VarChar, 25).Value = BILLNO
            oCmd.Parameters.Add("@INVTYP", SqlDbType.VarChar, 1).Value = TYP
            oCmd.Parameters.Add("@INVUNIT", SqlDbType.VarChar, 1).Value = UN

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            fsUpdatePRINTMARK = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function


    ''' <summary>
    ''' Stores a QR image byte array with its IRN text and bill number through ADD_QRIMG. The array
    ''' is bound to an Image-typed parameter, so it is sent as binary. Returns "1" on success or the
    ''' error description.
    ''' </summary>
    <WebMethod()> _
    Public Function ADDQRIMAGE(ByVal sCons As String, ByVal IMG As Byte(), ByVal Irn As String, ByVal BILLNO As String) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "ADD_QRIMG"
            oCmd.CommandTimeout = 0

            oCmd.Parameters.Add("@IMAGE", SqlDbType.Image).Value = IMG
            oCmd.Parameters.Add("@IRN", SqlDbType.VarChar, 2000).Value = Irn
            oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            ADDQRIMAGE = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    ''' <summary>
    ''' Like ADDQRIMAGE but for ADD_EWAYQRIMG, which takes only the image and the bill number.
    ''' </summary>
    <WebMethod()> _
    Public Function ADDEWAYQRIMAGE(ByVal sCons As String, ByVal IMG As Byte(), ByVal BILLNO As String) As String
        Dim oCmd As SqlCommand = New SqlCommand
        Dim oParam As SqlParameter
        Try

            oCmd.Connection = fvOpenConn_Main(sCons)
            oCmd.CommandType = CommandType.StoredProcedure
            oCmd.CommandText = "ADD_EWAYQRIMG"
            oCmd.CommandTimeout = 0

            oCmd.Parameters.Add("@IMAGE", SqlDbType.Image).Value = IMG
            oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO

            oCmd.ExecuteNonQuery()
            oCmd.Parameters.Clear()
            Return "1"
        Catch ex As Exception
            ADDEWAYQRIMAGE = Err.Description
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try

    End Function

    <WebMethod()> _
    Public Function UPDATEEINVOICE(ByVal BILLNO As String, ByVal BILLDT As String, ByVal IRN As String, ByVal QRCODE As String, ByVal ACKNO As String, ByVal ACKDT As DateTime, ByVal SIGNEDINV As String, ByVal Wusr As String, ByVal Wpwd As String, ByVal Cs As String) As Double
        Dim oCmd As SqlCommand = New SqlCommand
        ' And evaluates both comparisons. With plain strings the outcome is the same as AndAlso.
        If Wusr = "service_user" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Dim oParam As SqlParameter
            Dim sCons As String = Cs
            Try
                oCmd.Connection = fvOpenConn_Main(sCons)
                oCmd.CommandType = CommandType.StoredProcedure
                oCmd.CommandTimeout = 0
                oCmd.CommandText = "UPD_EINVOICENEW"

                oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO
                oCmd.Parameters.Add("@BILLDT", SqlDbType.VarChar, 10).Value = BILLDT
                ' The QR text may run to 8000 characters, the largest fixed varchar size. The
                ' signed payload is sent as Text, which carries long values without a declared
                ' length.
                oCmd.Parameters.Add("@QRCOD", SqlDbType.VarChar, 8000).Value = QRCODE

                oCmd.Parameters.Add("@ACKNO", SqlDbType.VarChar, 25).Value = ACKNO
                ' ACKDT arrives already typed as DateTime, unlike BILLDT, which is passed as a
                ' 10-character string.
                oCmd.Parameters.Add("@ACKDT", SqlDbType.DateTime).Value = ACKDT
                oCmd.Parameters.Add("@SIGNEDINV", SqlDbType.Text).Value = SIGNEDINV
                oCmd.Parameters.Add("@IRN", SqlDbType.VarChar, 1000).Value = IRN

                oParam = New SqlParameter("@ID", SqlDbType.Float)
                oParam.Direction = ParameterDirection.Output
                oCmd.Parameters.Add(oParam)

                oCmd.ExecuteNonQuery()
                oCmd.Parameters.Clear()
                Return Convert.ToDouble(oParam.Value)

            Catch ex As Exception
                Return 0
            Finally
                fvCloseConn_Main()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Same guarded flow as UPDATEEINVOICE but calling UPD_ECRNOTENEW. A credential mismatch or any
    ''' failure yields 0.
    ''' </summary>
    <WebMethod()> _
       Public Function UPDATEECRNOTE(ByVal BILLNO As String, ByVal BILLDT As String, ByVal IRN As String, ByVal QRCODE As String, ByVal ACKNO As String, ByVal ACKDT As DateTime, ByVal SIGNEDINV As String, ByVal Wusr As String, ByVal Wpwd As String, ByVal Cs As String) As Double
        Dim oCmd As SqlCommand = New SqlCommand
        If Wusr = "service_user" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Dim oParam As SqlParameter
            Dim sCons As String = Cs
            Try
                oCmd.Connection = fvOpenConn_Main(sCons)
                oCmd.CommandType = CommandType.StoredProcedure
                oCmd.CommandTimeout = 0
                oCmd.CommandText = "UPD_ECRNOTENEW"

                oCmd.Parameters.Add("@BILLNO", SqlDbType.VarChar, 25).Value = BILLNO
                oCmd.Parameters.Add("@BILLDT", SqlDbType.VarChar, 10).Value = BILLDT
                oCmd.Parameters.Add("@QRCOD", SqlDbType.VarChar, 8000).Value = QRCODE

                oCmd.Parameters.Add("@ACKNO", SqlDbType.VarChar, 25).Value = ACKNO
                oCmd.Parameters.Add("@ACKDT", SqlDbType.DateTime).Value = ACKDT
                oCmd.Parameters.Add("@SIGNEDINV", SqlDbType.Text).Value = SIGNEDINV
                oCmd.Parameters.Add("@IRN", SqlDbType.VarChar, 1000).Value = IRN

                oParam = New SqlParameter("@ID", SqlDbType.Float)
                oParam.Direction = ParameterDirection.Output
                oCmd.Parameters.Add(oParam)

                oCmd.ExecuteNonQuery()
                oCmd.Parameters.Clear()
                Return Convert.ToDouble(oParam.Value)

            Catch ex As Exception
                Return 0
            Finally
                fvCloseConn_Main()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns the DataSet filled by GET_INVDETFOREINV for one bill, with the detail and head table
    ''' names passed as parameters. It runs only for the matching Wusr/Wpwd pair and returns Nothing
    ''' otherwise. Unlike most methods here, exceptions are rethrown, so the web service reports
    ''' them to the caller.
    ''' </summary>
    <WebMethod()> _
    Public Function GET_INVDETFOREINVOICE(ByVal Cs As String, ByVal Billno As String, ByVal BDt As String, ByVal Typ As String, ByVal DetFilename As String, ByVal HeadFilename As String, ByVal Wusr As String, ByVal Wpwd As String) As System.Data.DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Dim sw As New System.IO.StringWriter()
        Dim oDS_Out As DataSet = Nothing
        If Wusr = "service_user" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Dim sCons As String = Cs
            Try
                ' A new SqlConnection is stored in the shared oConn_Main field and left closed.
                ' SqlDataAdapter.Fill opens a closed connection itself and closes it when done, so
                ' no explicit open or close is needed.
                oConn_Main = New SqlConnection(sCons)
                oDa = New SqlDataAdapter("GET_INVDETFOREINV", oConn_Main)
                oDa.SelectCommand.CommandType = CommandType.StoredProcedure
                oDa.SelectCommand.CommandTimeout = 0
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@bdt", SqlDbType.VarChar, 10)).Value = BDt
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@dettbl", SqlDbType.VarChar, 50)).Value = DetFilename
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@headtbl", SqlDbType.VarChar, 50)).Value = HeadFilename
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@billno", SqlDbType.VarChar, 25)).Value = Billno
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.VarChar, 1)).Value = Typ

                If Not IsNothing(oDa) Then
                    oDs = New DataSet()
                    ' The DataSet receives one table for each result set the procedure returns.
                    Call oDa.Fill(oDs)
                    oDa.Dispose()
                End If
                oDS_Out = oDs
            Catch ex As Exception
                Throw
            End Try
            Return oDS_Out
        End If

    End Function

    ''' <summary>
    ''' Counterpart of GET_INVDETFOREINVOICE for GET_INVDETFORECRN. It has the same parameters, the
    ''' same credential guard, returns Nothing on a mismatch and rethrows errors.
    ''' </summary>
    <WebMethod()> _
   Public Function GET_INVDETFORECRNOTE(ByVal Cs As String, ByVal Billno As String, ByVal BDt As String, ByVal Typ As String, ByVal DetFilename As String, ByVal HeadFilename As String, ByVal Wusr As String, ByVal Wpwd As String) As System.Data.DataSet
        Dim oDa As SqlDataAdapter
        Dim oDs As New DataSet
        Dim sw As New System.IO.StringWriter()
        Dim oDS_Out As DataSet = Nothing
        If Wusr = "service_user" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Dim sCons As String = Cs
            Try
                oConn_Main = New SqlConnection(sCons)
                oDa = New SqlDataAdapter("GET_INVDETFORECRN", oConn_Main)
                oDa.SelectCommand.CommandType = CommandType.StoredProcedure
                oDa.SelectCommand.CommandTimeout = 0
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@bdt", SqlDbType.VarChar, 10)).Value = BDt
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@dettbl", SqlDbType.VarChar, 50)).Value = DetFilename
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@headtbl", SqlDbType.VarChar, 50)).Value = HeadFilename
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@billno", SqlDbType.VarChar, 25)).Value = Billno
                oDa.SelectCommand.Parameters.Add(New SqlParameter("@typ", SqlDbType.VarChar, 1)).Value = Typ

                If Not IsNothing(oDa) Then
                    oDs = New DataSet()
                    Call oDa.Fill(oDs)
                    oDa.Dispose()
                End If
                oDS_Out = oDs
            Catch ex As Exception
                Throw
            End Try
            Return oDS_Out
        End If

    End Function

    ''' <summary>
    ''' Fills a DataSet from GET_MONTHALL, which takes no parameters, after the same credential
    ''' check. On an exception it shows the message and returns Nothing, because oDS_Out is assigned
    ''' only after a successful Fill. A credential mismatch also returns Nothing.
    ''' </summary>
    <WebMethod()> _
    Public Function Get_months(ByVal Wusr As String, ByVal Wpwd As String, ByVal Cs As String) As System.Data.DataSet
        Dim oDa As SqlDataAdapter = New SqlDataAdapter
        Dim oDs As New DataSet
        Dim sw As New System.IO.StringWriter()
        Dim oDS_Out As DataSet = Nothing
        If Wusr = "service_user" And Wpwd = "YOUR_SERVICE_PASSWORD" Then
            Dim sCons As String = Cs
            Try
                oConn_Main = New SqlConnection(sCons)
                oDa = New SqlDataAdapter("GET_MONTHALL", oConn_Main)
                oDa.SelectCommand.CommandTimeout = 0
                oDa.SelectCommand.CommandType = CommandType.StoredProcedure

                If Not IsNothing(oDa) Then
                    oDs = New DataSet()
                    Call oDa.Fill(oDs)
                    oDa.Dispose()
                End If
                oDS_Out = oDs

            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
            Return oDS_Out
        End If
    End Function

End Class
