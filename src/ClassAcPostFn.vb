Public Class ClassAcPostFn
    ''' <summary>
    ''' Srv and Svr are two separate ClassServer instances created with each ClassAcPostFn;
    ''' InsertSalesPosting goes through Svr.
    ''' </summary>
    Dim Srv As New ClassServer
    Dim Svr As New ClassServer
    ''' <summary>
    ''' Every fv… call overwrites this field with a fresh connection for the supplied string, so
    ''' after several calls it holds only the latest one; SqlDataAdapter.Fill opens it and closes it
    ''' again around the query.
    ''' </summary>
    Dim m_MainCn As New SqlClient.SqlConnection
    ''' <summary>
    ''' Returns the GET_CASHSALEACPOST XML for Dt to dtt, or an empty string on failure. The fv…
    ''' method shows its own message box, so this Catch fires only for errors raised outside that
    ''' method's Try.
    ''' </summary>
    Public Function GetCASHSALESCLOSING(ByVal Dt As String, ByVal dtt As String) As String
        GetCASHSALESCLOSING = ""
        Try
            GetCASHSALESCLOSING = fvGetCASHSALESACPOST(m_Constring, Dt, dtt)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Function
    ''' <summary>
    ''' Same pattern against GET_CREDITSALEACPOST; the result starts as an empty string, so a caught
    ''' error still hands back a string rather than Nothing.
    ''' </summary>
    Public Function GetCREDITSALESCLOSING(ByVal Dt As String, ByVal DTT As String) As String
        GetCREDITSALESCLOSING = ""
        Try
            GetCREDITSALESCLOSING = fvGetCREDITSALESACPOST(m_Constring, Dt, DTT)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Function
    Public Function GetSRPAYCLOSING(ByVal DtF As String, ByVal DTT As String) As String
        GetSRPAYCLOSING = ""
        Try
            GetSRPAYCLOSING = fvGetSRPAYACPOST(m_Constring, DtF, DTT)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Function

    Public Function GetpurchaseCLOSING(ByVal Dt As String, ByVal DTT As String) As String
        GetpurchaseCLOSING = ""
        Try
            GetpurchaseCLOSING = fvGetpurchaseACPOST(m_Constring, Dt, DTT)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Function
    Public Function GetpurchasereturnCLOSING(ByVal Dt As String) As String
        GetpurchasereturnCLOSING = ""
        Try
            GetpurchasereturnCLOSING = fvGetpurchaseReturnACPOST(m_Constring, Dt)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Function
    ''' <summary>
    ''' Cmd controls reporting only: with "Y" a failure shows a message box, and with any other
    ''' value the error is swallowed and the caller receives an empty string.
    ''' </summary>
    Public Function InsertSalesPosting(ByVal SpRctObj As ClassAcPost, ByVal Cmd As String, ByVal DTT As String) As String
        InsertSalesPosting = ""
        Try
            ' Argument order must match fbUploadSALESCLOSING: CashSalespost, CreditsalePOst,
            ' PurPost, Srpaypost, then m_mthbase, m_BranchCode, Pdt, DTT and the connection
            ' string.
            InsertSalesPosting = Svr.fbUploadSALESCLOSING(SpRctObj.CashSalespost, SpRctObj.CreditsalePOst, SpRctObj.PurPost, SpRctObj.Srpaypost, m_mthbase, m_BranchCode, SpRctObj.Pdt, DTT, m_Constring)
            If InsertSalesPosting <> "Over" Then
            End If
        Catch
            ' Inside a VB.NET Catch the legacy Err object is filled from the caught exception, so
            ' Err.Description carries that exception's message.
            If Cmd = "Y" Then MessageBox.Show("Insert SalesPosting " + Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Returns every result set as one XML document. The function value is assigned only after
    ''' WriteXml succeeds, so any error shows Err.Description and returns an empty string.
    ''' </summary>
    Public Function fvGetCASHSALESACPOST(ByVal sCons As String, ByVal Dt As String, ByVal Dtt As String) As String
        Dim myCmdctrl As SqlClient.SqlDataAdapter
        Dim DsFill As New DataSet
        Dim sw As New IO.StringWriter
        fvGetCASHSALESACPOST = ""
        Try
            ' The connection is not opened here, because Fill opens a closed connection itself and
            ' closes it again afterwards.
            m_MainCn = New SqlClient.SqlConnection(sCons)
            myCmdctrl = New SqlClient.SqlDataAdapter("GET_CASHSALEACPOST", m_MainCn)
            myCmdctrl.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Both dates are sent as VarChar(10), so the procedure receives text rather than a
            ' date type; a longer string is cut to its first ten characters by the declared size.
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dt
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = Dtt
            ' myCmdctrl has just been assigned, so Fill always runs; the DataSet created here
            ' replaces the one made at declaration.
            If Not IsNothing(myCmdctrl) Then
                DsFill = New DataSet
                ' Each result set becomes its own DataTable, named Table, Table1 and so on, inside
                ' a DataSet named NewDataSet; those default names become the element names in the
                ' XML.
                myCmdctrl.Fill(DsFill)
                myCmdctrl.Dispose()
            End If
            ' WriteXml without a mode writes data but no schema; a result with zero rows yields
            ' only the root element, so callers can get a non-empty string when nothing matched.
            DsFill.WriteXml(sw)
            fvGetCASHSALESACPOST = sw.ToString()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return fvGetCASHSALESACPOST
    End Function
    ''' <summary>
    ''' The five fv… methods share this body and differ only in procedure name and parameters, so a
    ''' change to one is not picked up by the others.
    ''' </summary>
    Public Function fvGetCREDITSALESACPOST(ByVal sCons As String, ByVal Dt As String, ByVal DTT As String) As String
        Dim myCmdctrl As SqlClient.SqlDataAdapter
        Dim DsFill As New DataSet
        Dim sw As New IO.StringWriter
        fvGetCREDITSALESACPOST = ""
        Try
            m_MainCn = New SqlClient.SqlConnection(sCons)
            myCmdctrl = New SqlClient.SqlDataAdapter("GET_CREDITSALEACPOST", m_MainCn)
            myCmdctrl.SelectCommand.CommandType = CommandType.StoredProcedure
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dt
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = DTT
            If Not IsNothing(myCmdctrl) Then
                DsFill = New DataSet
                myCmdctrl.Fill(DsFill)
                myCmdctrl.Dispose()
            End If
            DsFill.WriteXml(sw)
            fvGetCREDITSALESACPOST = sw.ToString()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return fvGetCREDITSALESACPOST
    End Function
    Public Function fvGetSRPAYACPOST(ByVal sCons As String, ByVal DtF As String, ByVal DTT As String) As String
        Dim myCmdctrl As SqlClient.SqlDataAdapter
        Dim DsFill As New DataSet
        Dim sw As New IO.StringWriter
        fvGetSRPAYACPOST = ""
        Try
            m_MainCn = New SqlClient.SqlConnection(sCons)
            myCmdctrl = New SqlClient.SqlDataAdapter("GET_SRETACPOST", m_MainCn)
            myCmdctrl.SelectCommand.CommandType = CommandType.StoredProcedure
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = DtF
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = DTT
            If Not IsNothing(myCmdctrl) Then
                DsFill = New DataSet
                myCmdctrl.Fill(DsFill)
                myCmdctrl.Dispose()
            End If
            DsFill.WriteXml(sw)
            fvGetSRPAYACPOST = sw.ToString()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return fvGetSRPAYACPOST
    End Function
    Public Function fvGetpurchaseACPOST(ByVal sCons As String, ByVal Dt As String, ByVal DTT As String) As String
        Dim myCmdctrl As SqlClient.SqlDataAdapter
        Dim DsFill As New DataSet
        Dim sw As New IO.StringWriter
        fvGetpurchaseACPOST = ""
        Try
            m_MainCn = New SqlClient.SqlConnection(sCons)
            myCmdctrl = New SqlClient.SqlDataAdapter("GET_PURCHASEACPOST", m_MainCn)
            myCmdctrl.SelectCommand.CommandType = CommandType.StoredProcedure
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTF", SqlDbType.VarChar, 10)).Value = Dt
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DTT", SqlDbType.VarChar, 10)).Value = DTT
            If Not IsNothing(myCmdctrl) Then
                DsFill = New DataSet
                myCmdctrl.Fill(DsFill)
                myCmdctrl.Dispose()
            End If
            DsFill.WriteXml(sw)
            fvGetpurchaseACPOST = sw.ToString()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return fvGetpurchaseACPOST
    End Function
    Public Function fvGetpurchaseReturnACPOST(ByVal sCons As String, ByVal Dt As String) As String
        Dim myCmdctrl As SqlClient.SqlDataAdapter
        Dim DsFill As New DataSet
        Dim sw As New IO.StringWriter
        fvGetpurchaseReturnACPOST = ""
        Try
            m_MainCn = New SqlClient.SqlConnection(sCons)
            myCmdctrl = New SqlClient.SqlDataAdapter("GET_PURCHASERETURNPOSTING", m_MainCn)
            myCmdctrl.SelectCommand.CommandType = CommandType.StoredProcedure
            myCmdctrl.SelectCommand.Parameters.Add(New SqlClient.SqlParameter("@DT", SqlDbType.VarChar, 10)).Value = Dt
            If Not IsNothing(myCmdctrl) Then
                DsFill = New DataSet
                myCmdctrl.Fill(DsFill)
                myCmdctrl.Dispose()
            End If
            DsFill.WriteXml(sw)
            fvGetpurchaseReturnACPOST = sw.ToString()
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
        Return fvGetpurchaseReturnACPOST
    End Function
End Class
