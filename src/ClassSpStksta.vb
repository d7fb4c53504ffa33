''' <summary>
''' Produces a stock status table through a ClassServer owned by each instance, returning the first
''' table of the result, or Nothing after showing any error message.
''' </summary>
<Serializable()> Public Class ClassSpStksta
    Dim Srv As New ClassServer

    Public Function RPT_STKSTA(ByRef Brcod As String, ByVal Grcod As String, ByVal FromDt As String, ByVal Opt As Integer) As DataTable
        Dim FnRtmpRct As New DataSet
        Try
            FnRtmpRct = Srv.fvRPTSTKSTA(m_Constring, FromDt, Brcod, Grcod, Opt)
            RPT_STKSTA = FnRtmpRct.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
            RPT_STKSTA = Nothing
        End Try


    End Function

End Class
