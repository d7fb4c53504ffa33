''' <summary>
''' Sends a transport name and GST number to its own ClassServer instance using m_Constring, and
''' reads a transport back into a ClassLogistic.
''' </summary>
Public Class ClassLogiisticFn
    Dim Srv As New ClassServer

    ''' <summary>
    ''' The server replies "1" on success, and any other reply is shown to the user as the message.
    ''' </summary>
    Public Sub Addtransport(ByVal Nm As String, ByVal Gstn As String)
        Dim dap As String
        Dap = Srv.Add_TRANSPORT(Nm, Gstn, "Brarinex", "YOUR_SERVICE_PASSWORD", m_Constring)
        If Dap <> "1" Then
            MessageBox.Show(Dap)
        End If
    End Sub

    ''' <summary>
    ''' Fills Courier and Cgstn from the first row and sets Courexits to whether any row came back.
    ''' When no row returns, the other fields keep their old values.
    ''' </summary>
    Public Sub GetTransport(ByRef Nm As String, ByVal Cd As ClassLogistic)
        Dim ds As New DataSet
        Try
            ds = Srv.Get_TRANSPORT(m_Constring, Nm, "wsclient", "<WEB_SERVICE_PASSWORD>")
            If ds.Tables(0).Rows.Count > 0 Then
                Cd.Courier = RnullS(ds.Tables(0).Rows(0).Item("tr_nm"))
                Cd.Cgstn = RnullS(ds.Tables(0).Rows(0).Item("tr_gstn"))
                Cd.Courexits = True
            Else
                Cd.Courexits = False
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

End Class
