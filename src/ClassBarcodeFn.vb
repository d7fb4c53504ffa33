''' <summary>
''' Reads barcode settings and several invoice and credit-note tables from the server through one
''' ClassServer instance, always passing m_Constring. GetBarcodeset copies the first row of the
''' settings query into a ClassBarcode, while the other methods return the first table of a DataSet
''' through a ByRef DataTable. Every method catches its own exceptions and shows the message in a
''' box instead of rethrowing, so callers see no error and must check the result themselves.
''' </summary>
Public Class ClassBarcodeFn
    Dim Srv As New ClassServer
    ''' <summary>
    ''' Only row 0 is read: extra rows are ignored and an empty table leaves Bardata untouched. If a
    ''' CInt conversion throws partway, properties assigned before it keep their new values.
    ''' </summary>
    Public Sub GetBarcodeset(ByVal Bardata As ClassBarcode)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetBarcodeSet(m_Constring)
            If ds.Tables(0).Rows.Count > 0 Then
                ' B_LINE2 is assigned before B_LINE1; the order matters only when a later
                ' conversion throws and leaves the object partly filled.
                Bardata.CB_LINE2 = CInt(rnull(ds.Tables(0).Rows(0).Item("B_LINE2")))
                Bardata.CB_LINE1 = CInt(rnull(ds.Tables(0).Rows(0).Item("B_LINE1")))
                Bardata.CB_LINE3 = CInt(rnull(ds.Tables(0).Rows(0).Item("B_LINE3")))
                Bardata.CB_LINE4 = CInt(rnull(ds.Tables(0).Rows(0).Item("B_LINE4")))
                Bardata.CB_SKIP = RnullS(ds.Tables(0).Rows(0).Item("B_SKIP"))
                Bardata.CB_PHNO = RnullS(ds.Tables(0).Rows(0).Item("B_PHNO"))
                Bardata.CB_NAME = RnullS(ds.Tables(0).Rows(0).Item("B_NAME"))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Dt is replaced only on success; after an error, including a DataSet with no tables, the
    ''' caller's table stays as it was.
    ''' </summary>
    Public Sub GetBarcodegrndet(ByVal Opt As String, ByVal Dtf As String, ByVal Dtt As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GetQRCODINVOICEFROPRINT(m_Constring, Opt, Dtf, Dtt)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub Getecrnheadforupload(ByVal Dat As String, ByVal Fil As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ' The same two fixed strings follow the date and filter on every call;
            ' Geteinvheadforupload, GeteinvheadforCancel and GeteCRNheadforCancel pass the
            ' identical pair.
            ds = Srv.GET_INVHEADFORECRNOTE(m_Constring, Dat, Fil, "SERVICE_USER", "SERVICE_PASSWORD")
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub Geteinvheadforupload(ByVal Dat As String, ByVal Fil As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GET_INVHEADFOREINVOICE(m_Constring, Dat, Fil, "SERVICE_USER", "SERVICE_PASSWORD")
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GeteinvheadforCancel(ByVal Dat As String, ByVal Fil As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GET_INVHEADFORECANCEL(m_Constring, Dat, Fil, "SERVICE_USER", "SERVICE_PASSWORD")
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GeteCRNheadforCancel(ByVal Dat As String, ByVal Fil As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GET_CRNHEADFORECANCEL(m_Constring, Dat, Fil, "SERVICE_USER", "SERVICE_PASSWORD")
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Sub GetECRNOTEdet(ByVal Opt As String, ByVal Dtf As String, ByVal Dtt As String, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GetQRCODCRNOTEFROPRINT(m_Constring, Opt, Dtf, Dtt)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' ID is ByRef and is forwarded unchanged to GetQRCODID; the table comes back through Dt, just
    ''' as in the other fetch methods.
    ''' </summary>
    Public Sub GetQRCODEID(ByRef ID As Double, ByRef Dt As DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.GetQRCODID(m_Constring, ID)
            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
End Class
