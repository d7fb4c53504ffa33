''' <summary>
''' Fetches product and report lists from a ClassServer instance using the shared m_Constring,
''' passing the caller's selection arguments through unchanged. The list loaders hand back the first
''' table of the returned DataSet through the ByRef Dttbl. If the server call throws, Dttbl keeps
''' its previous value and the error text is shown in a message box. GetProductlistCRYCRE only
''' triggers its server call and hands nothing back.
''' </summary>
Public Class ClassProductlistfn
    Private Srv As New ClassServer


    Public Sub GetProductlist(ByRef Dttbl As System.Data.DataTable, ByVal Lis As String, ByVal Opt As String)


        Dim ds As New DataSet
        Try
            ds = Srv.fvGetProductlist(m_Constring, Lis, Opt)
            Dttbl = ds.Tables(0)
        Catch e As Exception
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try

    End Sub
    Public Sub GetProductlistCRYCRE(ByVal Lis As String, ByVal Opt As String)


        Dim ds As New DataSet
        Try
            Srv.fvGetProductlistCRYCRE(m_Constring, Lis, Opt)

        Catch e As Exception
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try

    End Sub
    Public Sub GetProductlistCRY(ByRef Dttbl As System.Data.DataTable, ByVal Lis As String, ByVal Opt As String)


        Dim ds As New DataSet
        Try
            ds = Srv.fvGetProductlistCRY(m_Constring, Lis, Opt)
            Dttbl = ds.Tables(0)
        Catch e As Exception
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try

    End Sub
    Public Sub GetList(ByVal Opt As String, ByRef Dttbl As System.Data.DataTable)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetRPTLIST(m_Constring, Opt)
            Dttbl = ds.Tables(0)
        Catch e As Exception
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try
    End Sub


End Class
