Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.web.Services.Description
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Web.Mail

Imports Newtonsoft.Json

Partial Public Class ClassServer


    ''' <summary>
    ''' Loads a header and its detail rows for one product code. get_combohead fills the DataSet
    ''' that is returned, and get_combopackdet fills the ByRef RsDet. Both Catch blocks rethrow, so
    ''' a failed header query ends the method before the detail query runs, and RsDet then keeps the
    ''' value the caller passed in.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetCOMBOPACK(ByVal sCons As String, ByVal PMCOD As String, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_combohead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The product code goes in as a string of at most 15 characters; SqlClient cuts longer
            ' input to that size.
            sda.SelectCommand.Parameters.Add(New SqlParameter("@pmcod", SqlDbType.VarChar, 15)).Value = PMCOD
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        ' The second query gets its own new connection object, which again replaces oConn_Main;
        ' Fill opens and closes each connection in turn.
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_combopackdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@pmcod", SqlDbType.VarChar, 15)).Value = PMCOD
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function

    ''' <summary>
    ''' Loads a header and detail pair for one voucher number, from get_Trcthead into the returned
    ''' DataSet and from get_Trctdet into RsDet. A header failure is only shown through MsgBox and
    ''' the method goes on to the detail query, while a detail failure is rethrown. A caller can
    ''' therefore receive detail rows with an empty header, but a failed detail query always reaches
    ''' the caller as an exception.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetTRct(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Trcthead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            ' DVn is a Double sent as a SQL float, so voucher 2051 arrives as 2051.0; the size of
            ' 10 has no effect on a fixed-length float parameter.
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Trctdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function


    ''' <summary>
    ''' Same header and detail steps as fvGetTRct, using get_TOphead for the returned DataSet and
    ''' get_TOPdet for RsDet. A header error is displayed and the method continues; a detail error
    ''' is rethrown.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetTOp(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_TOphead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_TOPdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function


    ''' <summary>
    ''' Same header and detail steps as fvGetTRct, using get_TVEGrcthead for the returned DataSet
    ''' and get_Tvegrctdet for RsDet, with the same split between displayed and rethrown errors.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetTVEGRct(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_TVEGrcthead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Tvegrctdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function


    ''' <summary>
    ''' Same header and detail steps as fvGetTRct, using get_Tprethead for the returned DataSet and
    ''' get_Tpretdet for RsDet.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetTpret(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Tprethead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Tpretdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function


    ''' <summary>
    ''' Same header and detail steps as fvGetTRct, using get_Ttfrhead for the returned DataSet and
    ''' get_Ttfrdet for RsDet, both keyed by the voucher number as a float.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetTtfr(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Ttfrhead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_Ttfrdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function

    ''' <summary>
    ''' Runs the single query GET_VEGLPO for one customer code and one date. The date is passed as
    ''' text, exactly as the caller formatted it and cut to 10 characters, so the procedure, not
    ''' this method, decides how the text is read. Errors are displayed, and an empty or partly
    ''' filled DataSet is returned.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetVEGLPO(ByVal sCons As String, ByVal DT As String, ByVal COD As String) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_VEGLPO", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@CUSCOD", SqlDbType.VarChar, 15)).Value = COD
            sda.SelectCommand.Parameters.Add(New SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = DT
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsMst
    End Function


    ''' <summary>
    ''' Runs CREATEPLU, which takes no parameters, and returns its result sets. Errors are displayed
    ''' and not rethrown.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
   Public Function fvGetVEGFILECREATE(ByVal sCons As String) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("CREATEPLU", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsMst
    End Function
    ''' <summary>
    ''' Same header and detail steps as fvGetTRct, using get_VORDhead for the returned DataSet and
    ''' get_VORDdet for RsDet.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetREORD(ByVal sCons As String, ByVal DVn As Double, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_VORDhead", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("get_VORDdet", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@vouno", SqlDbType.Float, 10))
            sda.SelectCommand.Parameters("@vouno").Value = DVn
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function

    ''' <summary>
    ''' Sends one XML text to two procedures. GET_ERXPRESCRIPTION returns header rows plus eight
    ''' output values, which are copied into the ByRef arguments. GET_ERXPRESCRIPTIONMED reads the
    ''' same XML and fills RsDet. The header step displays its errors and continues; the detail step
    ''' rethrows.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetPresfromXml(ByVal sCons As String, ByVal Erlxml As String, ByRef Provid As String, ByRef Payid As String, ByRef Memid As String, ByRef Emid As String, ByRef Trndt As Date, ByRef ClinicianId As String, ByRef Dob As Date, ByRef Weight As Integer, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter

        Dim PROVIDERID As New SqlParameter
        Dim PAYERID As New SqlParameter
        Dim EMIID As New SqlParameter
        Dim MEMID1 As New SqlParameter
        Dim Ldt As New SqlParameter
        Dim Clinician As New SqlParameter
        Dim Dobd As New SqlParameter
        Dim weight1 As New SqlParameter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_ERXPRESCRIPTION", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The text is sent with SqlDbType.Xml, so the server has to accept it as XML before
            ' the procedure can use it; text that is not well-formed makes the call fail.
            sda.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Erlxml
            PROVIDERID = New SqlParameter("@PROVIDERID", SqlDbType.VarChar, 20)
            PROVIDERID.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(PROVIDERID)
            PAYERID = New SqlParameter("@PAYERID", SqlDbType.VarChar, 20)
            PAYERID.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(PAYERID)
            MEMID1 = New SqlParameter("@MEMBERID", SqlDbType.VarChar, 50)
            MEMID1.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(MEMID1)
            EMIID = New SqlParameter("@EMIID", SqlDbType.VarChar, 50)
            EMIID.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(EMIID)
            Ldt = New SqlParameter("@Trndt", SqlDbType.VarChar, 20)
            Ldt.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(Ldt)
            Clinician = New SqlParameter("@Clinician", SqlDbType.VarChar, 20)
            Clinician.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(Clinician)
            Dobd = New SqlParameter("@Dob", SqlDbType.VarChar, 10)
            Dobd.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(Dobd)
            weight1 = New SqlParameter("@Weight", SqlDbType.Int, 5)
            weight1.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(weight1)
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                ' Output values are read only after Fill has finished, because SqlClient sets
                ' output parameters once the result rows have been read and the reader has been
                ' closed, and Fill does both before it returns.
                Provid = Convert.ToString(RnullS(PROVIDERID.Value))
                Payid = Convert.ToString(RnullS(PAYERID.Value))
                Memid = Convert.ToString(RnullS(MEMID1.Value))
                Emid = Convert.ToString(RnullS(EMIID.Value))
                ' Trndt and Dob come back as text of up to 20 and 10 characters and are turned
                ' into dates by CDate and Convert.ToDateTime, which parse using the current
                ' culture; text that does not parse throws into the Catch block.
                Trndt = CDate(Convert.ToString(rNullD(Ldt.Value)))

                ClinicianId = Convert.ToString(RnullS(Clinician.Value))
                Dob = Convert.ToDateTime(rNullD(Dobd.Value))
                ' Weight is converted to Int64 and then to Integer. An output of 72 becomes 72L
                ' and then 72, and any value read from the SQL int @Weight fits in an Integer.
                Weight = CInt(Convert.ToInt64(rnull(weight1.Value)))
                sda.Dispose()
            End If

        Catch ex As Exception
            ' After a header failure, Dob becomes today's date. ByRef values assigned before the
            ' failure keep their new contents, and the rest keep whatever the caller passed in.
            Dob = Date.Today
            MsgBox(Err.Description)
        End Try
        ' This detail query runs even when the header step failed, and any error it raises is
        ' rethrown.
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_ERXPRESCRIPTIONMED", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Erlxml
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return RsMst
    End Function

    ''' <summary>
    ''' Runs GET_AUTHORIZEDICD with an identifier of up to 200 characters and returns its result
    ''' sets. Errors are displayed, and an empty or partly filled DataSet is returned.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetAuthorizedICD(ByVal sCons As String, ByVal Id As String) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_AUTHORIZEDICD", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@ID", SqlDbType.VarChar, 200)).Value = Id
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return RsMst
    End Function

    ''' <summary>
    ''' Follows the same two steps as fvGetPresfromXml. GET_REMITANCEXML returns header rows plus a
    ''' sender id, a record count and a date text, and GET_REMITANCEACTIVITYXML fills RsDet from the
    ''' same XML. Here Trndt stays a string and is not parsed into a date.
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Function fvGetClaimfromXml(ByVal sCons As String, ByVal Exml As String, ByRef SendId As String, ByRef Reccount As Integer, ByRef Trndt As String, ByRef RsDet As DataSet) As DataSet
        Dim RsMst As New DataSet
        Dim sda As SqlDataAdapter

        Dim sendr As New SqlParameter
        Dim reccountr As New SqlParameter
        Dim Ldt As New SqlParameter
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_REMITANCEXML", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Exml
            sendr = New SqlParameter("@SENDERID", SqlDbType.VarChar, 20)
            sendr.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(sendr)
            reccountr = New SqlParameter("@reccount", SqlDbType.Int, 5)
            reccountr.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(reccountr)
            Ldt = New SqlParameter("@Trndt", SqlDbType.VarChar, 20)
            Ldt.Direction = ParameterDirection.Output
            sda.SelectCommand.Parameters.Add(Ldt)
            If Not IsNothing(sda) Then
                RsMst = New DataSet
                sda.Fill(RsMst)
                ' These values are read directly, without the null helpers. Convert.ToString maps
                ' a NULL sender id to an empty string, but Convert.ToInt64 throws on a NULL
                ' @reccount, which sends control to the Catch block with Trndt still holding the
                ' caller's value. A count of 37 becomes 37L and then 37.
                SendId = Convert.ToString(sendr.Value)
                Reccount = CInt(Convert.ToInt64(reccountr.Value))
                Trndt = Convert.ToString(Ldt.Value)
                sda.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Try
            oConn_Main = New SqlConnection(sCons)
            sda = New SqlDataAdapter("GET_REMITANCEACTIVITYXML", oConn_Main)
            sda.SelectCommand.CommandType = CommandType.StoredProcedure
            sda.SelectCommand.Parameters.Add(New SqlParameter("@ERXXML", SqlDbType.Xml)).Value = Exml
            If Not IsNothing(sda) Then
                RsDet = New DataSet
                sda.Fill(RsDet)
                sda.Dispose()
            End If
        Catch ex As Exception
            ' A detail failure is rethrown, so the caller loses the header DataSet even when the
            ' header step succeeded.
            Throw
        End Try
        Return RsMst
    End Function


End Class
