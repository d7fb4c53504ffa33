' Returns purchase and sales report tables, one ClassServer call per method through the private
' Srv. Each method hands back the result's first table through a ByRef DataTable and shows any
' exception in a message box. Register queries take string date bounds plus m_BranchCode, the
' detail queries take a single Double id, and the two sales methods take Date values.
Imports System.Xml.Serialization
Imports System.Data
Imports System.Data.SqlClient
Public Class ClassPurchaseReportfn
    Private Srv As New ClassServer
    ''' <summary>
    ''' If the server call throws, Dttbl keeps the table the caller passed in, because it is
    ''' assigned only after the call succeeds.
    ''' </summary>
    Public Sub GetPurchasereg(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurgchagereg(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetPurchaseRetreg(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurchaseRetreg(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Detail queries pass only the id, with no date range or branch.
    ''' </summary>
    Public Sub GetPurchaseretregdet(ByVal shid As Double, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurchaseretregdet(m_Constring, shid)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetvatPurhead(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatPurreghead(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetvatPurchasereg(ByVal Dtf As String, ByVal Dtt As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetVatPurreg(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

    Public Sub GetPurchaseregdet(ByVal shid As Double, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetPurgchageregdet(m_Constring, shid)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub


    ''' <summary>
    ''' Dtf and Dtt go to the server as Date values, unconverted, along with m_BranchCode.
    ''' </summary>
    Public Sub GetSalesManWise(ByVal Dtf As Date, ByVal Dtt As Date, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetSalesManWise(m_Constring, Dtf, Dtt, m_BranchCode)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike GetSalesManWise, this sends dates as yyyy-MM-dd text, with month and day padded to
    ''' two digits, and passes Usr in place of m_BranchCode.
    ''' </summary>
    Public Sub GetSalesSummary(ByVal Dtf As Date, ByVal Dtt As Date, ByVal Usr As String, ByRef Dttbl As DataTable)
        Dim Dtst As New DataSet
        Try
            Dtst = Srv.fvGetSalesSummary(m_Constring, Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Usr)
            Dttbl = Dtst.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
End Class
