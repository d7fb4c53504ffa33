''' <summary>
''' Wraps ClassServer calls for payment vouchers and their adjustment rows, passing the module-level
''' m_AcConstring and, in several calls, ComputerName. Saving goes through XML: AddPayVou serializes
''' a ClassPayVou and sends the text to the server. GetPayVou copies the first returned row back
''' into a ClassPayVou and hands out the detail table through a ByRef DataTable. Except for
''' AddPayVou and Get_Vou, each method catches exceptions and shows the message in a box rather than
''' rethrowing, so a ByRef table keeps whatever the caller passed in.
''' </summary>
Public Class ClassPayVouFn

    Public Sub AddPayVou(ByVal tblDataObj As ClassPayVou, ByVal Det As String, ByVal Srv As ClassServer)
        Dim Retval As Boolean
        Dim StringWriter_Renamed As System.IO.StringWriter
        Dim XmlOutST As New System.Xml.Serialization.XmlSerializer(GetType(ClassPayVou))
        ' A StringWriter still returns its collected text from ToString after Close, so the XML
        ' reaches the server intact.
        StringWriter_Renamed = New System.IO.StringWriter
        XmlOutST.Serialize(StringWriter_Renamed, tblDataObj)
        StringWriter_Renamed.Close()
        ' Det is sent as a separate argument alongside the XML. A False result only shows a
        ' message box; the Sub returns normally either way.
        Retval = Srv.fbAddPayVou(StringWriter_Renamed.ToString, Det, m_AcConstring, ComputerName)
        If Not Retval Then
            MessageBox.Show("Not Saved")
        End If
    End Sub
    Public Sub GetPayVou(ByRef Vn As Double, ByVal Rctdata As ClassPayVou, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds11 As New DataSet
        Dim Vchds As New DataSet
        Dim dtSet As New DataSet
        Dim dssw As New DataSet
        Try
            ' Vchds goes in empty and its first table is handed out as Dt below; if the server
            ' leaves it without a table, that indexing throws and the catch reports it.
            ds11 = Srv.fvGetPayVou(m_AcConstring, Vn, Vchds, ComputerName)
            ' Only the first row is copied; any further rows are ignored.
            If ds11.Tables(0).Rows.Count > 0 Then
                Rctdata.Accod = RnullS(ds11.Tables(0).Rows(0).Item("le_cod"))


                Rctdata.Acnm = RnullS(ds11.Tables(0).Rows(0).Item("ac_nm"))
                Rctdata.LeAmt = rnull(ds11.Tables(0).Rows(0).Item("le_amt"))
                Rctdata.Remark = RnullS(ds11.Tables(0).Rows(0).Item("le_rem"))
                ' CDate throws on a database null, unlike RnullS and rnull, so a null clearing
                ' date falls back to the voucher date, as a new voucher gets.
                If IsDBNull(ds11.Tables(0).Rows(0).Item("le_cdt")) Then
                    Rctdata.LeCldt = CDate(ds11.Tables(0).Rows(0).Item("le_dt"))
                Else
                    Rctdata.LeCldt = CDate(ds11.Tables(0).Rows(0).Item("le_cdt"))
                End If

                Rctdata.Leflg = RnullS(ds11.Tables(0).Rows(0).Item("le_flg"))
                Rctdata.Brcod = RnullS(ds11.Tables(0).Rows(0).Item("le_bc"))
                Rctdata.Nar = RnullS(ds11.Tables(0).Rows(0).Item("na_nar"))
                Rctdata.Ledt() = CDate(ds11.Tables(0).Rows(0).Item("le_dt"))
                Rctdata.Brnm = RnullS(ds11.Tables(0).Rows(0).Item("br_nm"))
                Rctdata.Rc = RnullS(ds11.Tables(0).Rows(0).Item("le_rc"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If


            ' Dt is assigned whether or not a voucher row was found, so the caller gets the detail
            ' table in both cases.
            Dt = Vchds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub DelHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Sn As Integer, ByVal Srv As ClassServer)
        Try
            Dim ftval As Boolean
            ' The Boolean result is stored but not examined; only an exception reaches the user,
            ' as a message box.
            ftval = Srv.fbDeleteHashcol(m_AcConstring, Vtyp, Vn, ComputerName, Sn)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub AddHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, ByVal Srv As ClassServer)

        Try
            Dim ftval As Boolean
            ' Unlike the neighbouring calls, no ComputerName is passed, the connection string
            ' comes second after Vtyp, and the constant "2" is sent as the last argument.
            ftval = Srv.fbAddHashcol(Vtyp, m_AcConstring, Vn, Comp, Sn, Bno, Bdate, Amt, Dis, Dc, Dr, Cod, "2")
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetPbillshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds1 As New DataSet
        Try
            Ds1 = Srv.fvGetPPAYshow(m_AcConstring, Vn, Code, Bc, Vtyp)
            ' Dt is replaced by the first table of the returned DataSet; on any exception it keeps
            ' the table the caller passed in.
            Dt = Ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetHashAdj(ByRef Vn As Double, ByVal Code As String, ByVal Bno As String, ByVal bdt As String, ByVal comp As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds1 As New DataSet
        Try
            ' The server's argument order differs from this method's parameters: Vtyp goes before
            ' bdt and comp, and bdt travels as a string.
            Ds1 = Srv.fvGetHASHADJ(m_AcConstring, Vn, Code, Bno, Vtyp, bdt, comp)
            Dt = Ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    Public Sub GetHashcolgrid(ByRef Vn As Double, ByVal Sno As Integer, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds1 As New DataSet
        Try
            ' Sno goes last, after ComputerName, in the server call's argument order.
            Ds1 = Srv.fvGetHashColgrid(m_AcConstring, Vn, Vtyp, ComputerName, Sno)
            Dt = Ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
    ''' <summary>
    ''' Returns the value fvGetLastPayVou reports, unchanged. There is no exception handling here,
    ''' so a server failure reaches the caller.
    ''' </summary>
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim cvn As Double
        cvn = Srv.fvGetLastPayVou(m_AcConstring)
        Get_Vou = cvn
    End Function

End Class
