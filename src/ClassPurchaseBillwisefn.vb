' Fetches purchase report tables through a private ClassServer and returns the first table of each
' result through a ByRef DataTable, showing any exception in a message box. The two billwise
' queries add m_BranchCode to the date range and supplier, while Getrptgrct takes only a number.
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.SqlClient
Public Class ClassPurchaseBillwisefn
    Private Srv As New ClassServer
    Public Sub GetPurchaseBillwise(ByVal DTF As String, ByVal dtt As String, ByVal sup As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurchaseBillwise(m_Constring, DTF, dtt, sup, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the same arguments as GetPurchaseBillwise but calls fvGetPurchaseBillwiseCry, a
    ''' separate server query.
    ''' </summary>
    Public Sub GetPurchaseBillwiseCry(ByVal DTF As String, ByVal dtt As String, ByVal sup As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurchaseBillwiseCry(m_Constring, DTF, dtt, sup, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub Getrptgrct(ByVal Vn As Double, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvRptGrct(m_Constring, Vn)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
End Class
