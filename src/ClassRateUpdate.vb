''' <summary>
''' Keeps its own ClassServer. It fetches products for a rate update, filtered by the three codes
''' given, into Dt. It applies a rate change for one code using the per value. fbUpdaterate turns
''' any exception into False.
''' </summary>
<Serializable()>
Public Class ClassRateUpdate
    Private Srv As ClassServer
    Public Sub New()
        Srv = New ClassServer
    End Sub
    Public Sub GetProducts(ByVal CC As String, ByVal Gc As String, ByVal Sgc As String, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetRateUpdProducts(m_Constring, CC, Gc, Sgc)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally

        End Try
    End Sub
    Public Function fbUpdaterate(ByVal cod As String, ByVal per As Double) As Boolean

        Try
            Return Srv.fbUpdRate(cod, per, m_Constring)

        Catch ex As Exception
            Return False
        End Try
    End Function


End Class
