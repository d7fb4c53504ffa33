Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Math
Imports System.Data
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Xml
Imports System.Xml.Serialization
Partial Public Class ClassServer

#Region "Supplier Modify,save,delete,getNewcode,gethsncode,update"


    <WebMethod()> _
    Public Function fSGetNewSUPcode(ByVal sCons As String) As String
        Dim oComm As New SqlCommand
        Dim sCode As String
        Dim oOutput As SqlParameter
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "GET_NEWSUCOD"
            oOutput = New SqlParameter("@SU_COD", SqlDbType.VarChar, 15)
            oOutput.Direction = ParameterDirection.Output
            oComm.Parameters.Add(oOutput)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            ' Convert.ToString turns a NULL output (DBNull) into an empty string. A NULL code and
            ' a failed call therefore both reach the caller as an empty string.
            sCode = Convert.ToString(oOutput.Value)
            ' Returning inside Try still runs Finally first. The Return after End Try is reached
            ' only from the Catch path.
            Return sCode
        Catch ex As Exception
            sCode = ""
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return sCode
    End Function

    <WebMethod()> _
    Public Function fSGetNewCUcode(ByVal sCons As String) As String
        Dim oComm As New SqlCommand
        Dim sCode As String
        Dim oOutput As SqlParameter
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "GET_NEWCUCOD"
            oOutput = New SqlParameter("@CU_COD", SqlDbType.VarChar, 15)
            oOutput.Direction = ParameterDirection.Output
            oComm.Parameters.Add(oOutput)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            sCode = Convert.ToString(oOutput.Value)
            Return sCode
        Catch ex As Exception
            sCode = ""
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return sCode
    End Function
    <WebMethod()> _
    Public Function fiDeleteProdmas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim oComm As New SqlCommand
        Dim sTexists As SqlParameter

        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "DEL_ITEMMAS"
            oComm.Parameters.Add("@pm_cod", SqlDbType.VarChar, 15).Value = sCode
            sTexists = New SqlParameter("@trnexists", SqlDbType.Int)
            sTexists.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sTexists)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            ' A NULL output or a value outside the Int16 range makes Convert.ToInt16 throw, so
            ' both arrive as 3 from the Catch. The caller cannot tell either case from an output
            ' of 3.
            Return Convert.ToInt16(sTexists.Value)
        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "tax Modify,save,delete"
    'For Saving Tax Details
    <WebMethod()> _
    Public Function fbADD_TXFILE(ByVal Tj As String, ByVal sCons As String) As Boolean
        Dim oComm As New SqlCommand
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(ClassTaxfile))
        Dim strm As StringReader
        strm = New StringReader(Tj)
        ' Deserialization runs before Try. XML that does not match ClassTaxfile therefore raises
        ' an exception to the caller instead of returning False, and no connection is opened.
        Dim oTaxfile As ClassTaxfile = DirectCast(ser.Deserialize(strm), ClassTaxfile)
        strm.Close()
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "ADD_PTXMAS"
            oComm.Parameters.Add("@PT_COD", SqlDbType.Char, 2).Value = oTaxfile.CPTCODE
            oComm.Parameters.Add("@PT_DES", SqlDbType.VarChar, 50).Value = oTaxfile.CPT_DESC
            oComm.Parameters.Add("@PT_PER", SqlDbType.Float).Value = oTaxfile.CPTTXPER
            ' CPTEDIT goes to a Float @EDITDATA. Like the other values, it is converted when the
            ' command runs, and any failure there returns False without a message.
            oComm.Parameters.Add("@EDITDATA", SqlDbType.Float).Value = oTaxfile.CPTEDIT
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Reads get_txmas for the percentage per, and rethrows any error so the caller sees it.
    ''' </summary>
    <WebMethod()> _
   Public Function fvGetTxper(ByVal sConnStr As String, ByVal per As Double) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sConnStr)
            oDa = New SqlDataAdapter("get_txmas", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@TX_per", SqlDbType.Float, 15)).Value = per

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
    ''' Reads GET_PTXMAS for sCode, with the parameter sized to 18 characters. Errors are not
    ''' reported, and the caller gets whatever oDs holds, which is empty if Fill never ran.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetTaxMaS(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_PTXMAS", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@pt_cod", SqlDbType.VarChar, 18))

            oDa.SelectCommand.Parameters("@pt_cod").Value = sCode
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function

    <WebMethod()> _
    Public Function fiDeleteTaxmas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim oComm As New SqlCommand
        Dim sTexists As SqlParameter

        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "DEL_PTXMAS"
            oComm.Parameters.Add("@PT_cod", SqlDbType.VarChar, 15).Value = sCode
            sTexists = New SqlParameter("@trnexist", SqlDbType.Int)
            sTexists.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sTexists)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return Convert.ToInt16(sTexists.Value)
        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
    <WebMethod()> _
    Public Function fiVALIDATETaxmas(ByVal sCons As String, ByVal sCode As Double) As Int16
        Dim oComm As New SqlCommand
        Dim sTexist As SqlParameter

        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "VAL_TAX"
            oComm.Parameters.Add("@PT_PER", SqlDbType.Float).Value = sCode
            sTexist = New SqlParameter("@txexist", SqlDbType.Int)
            sTexist.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sTexist)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return Convert.ToInt16(sTexist.Value)
        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "Green Rain (GET_GREENCODE) for popup"

    ''' <summary>
    ''' Returns GET_GREENCODE rows for sCode. Failures are swallowed, so the caller gets the current
    ''' oDs with no sign of an error.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetGreenRain(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_GREENCODE", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@G_cod", SqlDbType.VarChar, 15))

            oDa.SelectCommand.Parameters("@G_cod").Value = sCode
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function
#End Region

#Region "fvGetBarcodeSet (GET_BARCODESET) for popup"

    ''' <summary>
    ''' Takes no filter, so the result is whatever GET_BARCODESET returns. A failure leaves an empty
    ''' DataSet and is not reported.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetBarcodeSet(ByVal sCons As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_BARCODESET", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function
#End Region

#Region "DxbCode (GET_DXBCODE) for popup"

    <WebMethod()> _
    Public Function fvGetDxbCode(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_DXBCODE", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@CODE", SqlDbType.VarChar, 20))

            oDa.SelectCommand.Parameters("@CODE").Value = sCode
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function
#End Region

#Region "COMMON ADD FUNCTION"

    <WebMethod()> _
    Public Function fbADD_COMMAS(ByVal Tj As String, ByVal sCons As String) As Boolean
        Dim oComm As New SqlCommand
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(ClassCompany))
        Dim strm As StringReader
        strm = New StringReader(Tj)
        ' As in fbADD_TXFILE, deserialization into ClassCompany happens before Try, so XML that
        ' does not match raises an exception instead of returning False.
        Dim oCompany As ClassCompany = DirectCast(ser.Deserialize(strm), ClassCompany)
        strm.Close()
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "ADD_COMMAS"
            oComm.Parameters.Add("@CM_COD", SqlDbType.VarChar, 10).Value = oCompany.CCM_COD
            oComm.Parameters.Add("@CM_NM", SqlDbType.VarChar, 50).Value = oCompany.CCM_NM
            ' @CM_SF is the only NVarChar parameter among these, so Unicode text in CCM_SF is sent
            ' unchanged while the other fields go as VarChar.
            oComm.Parameters.Add("@CM_SF", SqlDbType.NVarChar, 10).Value = oCompany.CCM_SF
            oComm.Parameters.Add("@CM_RCK", SqlDbType.VarChar, 10).Value = oCompany.CCM_RCK
            oComm.Parameters.Add("@CM_LOC", SqlDbType.VarChar, 30).Value = oCompany.CCM_LOC
            oComm.Parameters.Add("@EDITDATA", SqlDbType.Float).Value = oCompany.CCM_EDIT
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Reads GET_COMMAS for sCode with a 10-character parameter, matching the size ADD_COMMAS and
    ''' DEL_COMMAS use. Errors are swallowed.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetComMas(ByVal sCons As String, ByVal sCode As String) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_COMMAS", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@cm_cod", SqlDbType.VarChar, 10))

            oDa.SelectCommand.Parameters("@cm_cod").Value = sCode
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function

    <WebMethod()> _
   Public Function FsGetBarcode(ByVal sCons As String, ByVal Code As String, ByRef Stid As Double, ByRef Copt As String) As String
        Dim oComm As New SqlCommand
        Dim sName As String
        Dim sbcode As SqlParameter
        Dim Stpid, Coptid As SqlParameter
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "GET_CODE"
            oComm.Parameters.Add("@ICODE", SqlDbType.VarChar, 25).Value = Code

            sbcode = New SqlParameter("@OCODE", SqlDbType.VarChar, 15)
            sbcode.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sbcode)

            Stpid = New SqlParameter("@stid", SqlDbType.Float)
            Stpid.Direction = ParameterDirection.Output
            oComm.Parameters.Add(Stpid)

            Coptid = New SqlParameter("@copt", SqlDbType.VarChar, 1)
            Coptid.Direction = ParameterDirection.Output
            oComm.Parameters.Add(Coptid)


            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            sName = Convert.ToString(sbcode.Value)
            Stid = Convert.ToDouble(Stpid.Value)
            Copt = Convert.ToString(Coptid.Value)
            Return sName
        Catch ex As Exception
            sName = ""
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return sName
    End Function

    <WebMethod()> _
    Public Function FsGetCusBarcode(ByVal sCons As String, ByVal Code As String) As String
        Dim oComm As New SqlCommand
        Dim sName As String
        Dim sNewcod As SqlParameter
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "GET_CUSBARCODE"
            oComm.Parameters.Add("@CODE", SqlDbType.VarChar, 25).Value = Code
            sNewcod = New SqlParameter("@RCODE", SqlDbType.VarChar, 15)
            sNewcod.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sNewcod)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            sName = Convert.ToString(sNewcod.Value)
            Return sName
        Catch ex As Exception
            sName = ""
            MsgBox(Err.Description)
        Finally
            fvCloseConn_Main()
        End Try
        Return sName
    End Function


    <WebMethod()> _
    Public Function fiDeleteCommas(ByVal sCons As String, ByVal sCode As String) As Int16
        Dim oComm As New SqlCommand
        Dim sTexists As SqlParameter

        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "DEL_COMMAS"
            oComm.Parameters.Add("@cm_cod", SqlDbType.VarChar, 10).Value = sCode
            sTexists = New SqlParameter("@trnexist", SqlDbType.Int)
            sTexists.Direction = ParameterDirection.Output
            oComm.Parameters.Add(sTexists)
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return Convert.ToInt16(sTexists.Value)
        Catch ex As Exception
            Return 3
        Finally
            fvCloseConn_Main()
        End Try
    End Function
#End Region

#Region "SUPPLIER MODULE"
    <WebMethod()> _
    Public Function fbADD_COMSUP(ByVal Tj As String, ByVal sCons As String) As Boolean
        Dim oComm As New SqlCommand
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(ClassSupplier))
        Dim strm As StringReader
        strm = New StringReader(Tj)
        Dim CSupplier As ClassSupplier = DirectCast(ser.Deserialize(strm), ClassSupplier)
        strm.Close()
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "Add_COMSUP"
            oComm.Parameters.Add("@CM_COD", SqlDbType.VarChar, 15).Value = CSupplier.CCODE

            oComm.Parameters.Add("@COMSUPXML", SqlDbType.Text).Value = CSupplier.CCOMSUPXML
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    <WebMethod()> _
    Public Function fbADD_COMSUP2(ByVal Tj As String, ByVal sCons As String) As Boolean
        Dim oComm As New SqlCommand
        Dim ser As New System.Xml.Serialization.XmlSerializer(GetType(ClassSupplier))
        Dim strm As StringReader
        strm = New StringReader(Tj)
        Dim CSupplier As ClassSupplier = DirectCast(ser.Deserialize(strm), ClassSupplier)
        strm.Close()
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "Add_COMSUP2"
            oComm.Parameters.Add("@SU_COD", SqlDbType.VarChar, 15).Value = CSupplier.CCODE
            ' This value goes as the xml type, so text that is not well-formed XML makes the call
            ' fail and the method returns False. Add_COMSUP above sends the same field as Text.
            oComm.Parameters.Add("@COMSUPXML", SqlDbType.Xml).Value = CSupplier.CCOMSUPXML
            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Records USR, DT, AMT and DIF through ADD_COUNTERS. DT is sent as text of up to 10 characters
    ''' without date conversion, and failures return False with no message.
    ''' </summary>
    <WebMethod()> _
    Public Function fbADD_COUNTERS(ByVal USR As String, ByVal DT As String, ByVal AMT As Double, ByVal DIF As Double, ByVal sCons As String) As Boolean
        Dim oComm As New SqlCommand
        Try
            oComm.Connection = fvOpenConn_Main(sCons)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.CommandText = "ADD_COUNTERS"
            oComm.Parameters.Add("@USR", SqlDbType.VarChar, 15).Value = USR
            oComm.Parameters.Add("@DT", SqlDbType.VarChar, 10).Value = DT
            oComm.Parameters.Add("@AMT", SqlDbType.Float, 15).Value = AMT
            oComm.Parameters.Add("@DIF", SqlDbType.Float, 15).Value = DIF

            oComm.ExecuteNonQuery()
            oComm.Parameters.Clear()
            Return True
        Catch ex As Exception
            Return False
        Finally
            fvCloseConn_Main()
        End Try
    End Function

    ''' <summary>
    ''' Fills the ByRef RsDet from GET_COMSUP. The returned oDs is never filled, so it is always an
    ''' empty DataSet and the rows are available only through RsDet. Errors are rethrown.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetCOMSUP(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_COMSUP", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@cm_cod", SqlDbType.VarChar, 15))

            oDa.SelectCommand.Parameters("@cm_cod").Value = sCode
            If Not IsNothing(oDa) Then
                RsDet = New DataSet
                oDa.Fill(RsDet)
                oDa.Dispose()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return oDs
    End Function

    <WebMethod()> _
    Public Function fvGetCOMSUP2(ByVal sCons As String, ByVal sCode As String, ByRef RsDet As DataSet) As DataSet
        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_COMSUP2", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@su_cod", SqlDbType.VarChar, 15))
            oDa.SelectCommand.Parameters("@su_cod").Value = sCode
            If Not IsNothing(oDa) Then
                RsDet = New DataSet
                oDa.Fill(RsDet)
                oDa.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return oDs
    End Function


    ''' <summary>
    ''' Returns GET_SUPMAS rows for sCode directly in the result, unlike the two RsDet methods
    ''' above, and rethrows any error.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetSupMas(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_SUPMAS", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@su_cod", SqlDbType.VarChar, 15))
            oDa.SelectCommand.Parameters("@su_cod").Value = sCode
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

#End Region

#Region "DDC MODULE"
    ''' <summary>
    ''' Reads GET_DDCMAS for sCode with a 20-character parameter. Errors are swallowed, and the
    ''' caller gets whatever oDs holds at that point.
    ''' </summary>
    <WebMethod()> _
    Public Function fvGetDDCMas(ByVal sCons As String, ByVal sCode As String) As DataSet

        Dim oDs As New DataSet
        Dim oDa As SqlDataAdapter
        Try
            oConn_Main = New SqlConnection(sCons)
            oDa = New SqlDataAdapter("GET_DDCMAS", oConn_Main)
            oDa.SelectCommand.CommandType = CommandType.StoredProcedure
            oDa.SelectCommand.Parameters.Add(New SqlParameter("@DDC_CODE", SqlDbType.VarChar, 20))

            oDa.SelectCommand.Parameters("@DDC_CODE").Value = sCode
            If Not IsNothing(oDa) Then
                oDs = New DataSet
                oDa.Fill(oDs)
                oDa.Dispose()
            End If
        Catch ex As Exception
        End Try
        Return oDs
    End Function
#End Region

End Class
