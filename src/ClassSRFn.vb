''' <summary>
''' Forwards voucher and entry operations to a ClassServer supplied on each call, passing the global
''' m_AcConstring every time and, for several calls, the local ComputerName(). AddSRv serializes a
''' ClassSR to XML text for saving, while the Get methods hand back the first table of the returned
''' DataSet through a ByRef DataTable. Most methods catch any exception, show its message and return
''' normally, so a ByRef table keeps whatever value it had before the call.
''' </summary>
Public Class ClassSRFn
    Public Sub AddSRv(ByVal tblDataObj As ClassSR, ByVal Det As String, ByVal Srv As ClassServer)
        Dim ax = New System.Xml.Serialization.XmlSerializer(GetType(ClassSR))
        Dim textWriter = New System.IO.StringWriter()
        ' StringWriter keeps its text after Close, so ToString below still returns the full XML.
        ax.Serialize(textWriter, tblDataObj)
        textWriter.Close()

        ' The Det argument travels beside the XML and is independent of the object's own Det
        ' property; a False result only shows a message and nothing is returned to the caller.
        Dim b As Boolean = Srv.fbAddSRV(textWriter.ToString(), Det, m_AcConstring, ComputerName())
        If b = False Then MessageBox.Show("Not Saved")
    End Sub
    Public Sub GetSRv(ByRef Vn As Double, ByVal Rctdata As ClassSR, ByRef Dt As DataTable, ByVal Srv As ClassServer)

        Dim DsTemp As New DataSet
        Try
            DsTemp = Srv.fvGetSRV(m_AcConstring, Vn, ComputerName())
            ' Only row 0 is read; further rows reach the caller only through Dt. A DataSet with no
            ' tables makes Tables(0) throw, which the catch reports.
            If DsTemp.Tables(0).Rows.Count > 0 Then
                Rctdata.Brcod = RnullS(DsTemp.Tables(0).Rows(0).Item("le_bc"))
                Rctdata.Nar = RnullS(DsTemp.Tables(0).Rows(0).Item("na_nar"))
                ' Unlike its neighbours this column is assigned without a null helper, so a null
                ' date raises, the catch fires, and Dt is left unassigned.
                Rctdata.Ledt = DsTemp.Tables(0).Rows(0).Item("le_dt")
                Rctdata.Brnm = RnullS(DsTemp.Tables(0).Rows(0).Item("br_nm"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False

            End If
            ' Dt receives the table even when it has no rows.
            Dt = DsTemp.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try


    End Sub
    Public Sub AddHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, ByVal Tc As String, ByVal Srv As ClassServer)

        Try
            Dim b As Boolean = Srv.fbAddHashcol(Vtyp, m_AcConstring, Vn, Comp, Sn, Bno, Bdate, Amt, Dis, Dc, Dr, Cod, Tc)

        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)

        End Try
    End Sub
    Public Sub DelHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Sn As Integer, ByVal Srv As ClassServer)

        Try
            ' Unlike AddHashcol, which takes the computer name as Comp from the caller, this sends
            ' this machine's ComputerName() along with type, number and serial Sn.
            Dim b As Boolean = Srv.fbDeleteHashcol(m_AcConstring, Vtyp, Vn, ComputerName(), Sn)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)

        End Try
    End Sub
    Public Sub GetHashAdj(ByRef Vn As Double, ByVal Code As String, ByVal Bno As String, ByVal bdt As String, ByVal comp As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim DsTempv As New DataSet

        Try
            ' bdt goes to the server as text, not as a Date.
            DsTempv = Srv.fvGetHASHADJ(m_AcConstring, Vn, Code, Bno, Vtyp, bdt, comp)

            Dt = DsTempv.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GetPpayshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim DsTempv As New DataSet

        Try
            DsTempv = Srv.fvGetPPAYshow(m_AcConstring, Vn, Code, Bc, Vtyp)

            Dt = DsTempv.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GetPbillshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim DsTempv As New DataSet

        Try
            DsTempv = Srv.fvGetPBillshow(m_AcConstring, Vn, Code, Bc, Vtyp)
            Dt = DsTempv.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GetHashcolgrid(ByRef Vn As Double, ByVal Sno As Integer, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)

        Dim DsTempv As New DataSet

        Try
            DsTempv = Srv.fvGetHashColgrid(m_AcConstring, Vn, Vtyp, ComputerName(), Sno)
            Dt = DsTempv.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' No Try here: a server failure propagates to the caller instead of appearing in a message
    ''' box.
    ''' </summary>
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim b As Double = Srv.fvGetLastSRV(m_AcConstring)
        Return b
    End Function

End Class
