' Wraps the stock report queries of ClassServer. Each method returns the first table of the
' DataSet it gets back, through a ByRef DataTable. Date parameters are turned into year-month-day
' text before the call. The branch in m_BranchCode goes to every query except GetList. On any
' exception a message box appears and the caller's table is left as it was.
Option Explicit On

Imports System.Data.SqlClient
Imports System

''' <summary>
''' Has no members; all the querying is done by ClassStockReportfn below.
''' </summary>
<Serializable()> Public Class ClassStockReport

End Class
Public Class ClassStockReportfn

	Private Srv As New ClassServer
	Public Sub GetList(ByVal Opt As String, ByRef Dttbl As DataTable)
		Dim dsdata As New DataSet

		Try
			dsdata = Srv.fvGetRPTLIST(m_Constring, Opt)
			Dttbl = dsdata.Tables(0)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub
	Public Sub GetReport(ByVal Dtf As Date, ByVal Opt As String, ByVal List As String, ByRef Dttbl As DataTable)
		Dim dsdata As New DataSet

		Try
			' Upper-case MM is the month in Format (lower-case would be minutes), so month 3 is
			' sent as 03 and the text always has the same width.
			dsdata = Srv.fvGetBatchStock(m_Constring, Format(Dtf, "yyyy-MM-dd"), Opt, List, m_BranchCode)
			Dttbl = dsdata.Tables(0)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub

	Public Sub GetStockStatement(ByVal Dt As Date, ByVal Dtf As Date, ByVal Dtt As Date, ByVal Opt As String, ByVal List As String, ByRef Dttbl As DataTable)
		Dim dsdata As New DataSet

		Try
			' Three dates go out in the same format, and their order here has to match the
			' parameter order of fvGetStockstatement.
			dsdata = Srv.fvGetStockstatement(m_Constring, Format(Dt, "yyyy-MM-dd"), Format(Dtf, "yyyy-MM-dd"), Format(Dtt, "yyyy-MM-dd"), Opt, List, m_BranchCode)
			Dttbl = dsdata.Tables(0)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub
	Public Sub GetStockSum(ByVal Dtf As Date, ByVal Opt As String, ByVal List As String, ByRef Dttbl As DataTable)
		Dim dsdata As New DataSet

		Try
			dsdata = Srv.fvGetStockSum(m_Constring, Format(Dtf, "yyyy-MM-dd"), Opt, List, m_BranchCode)
			Dttbl = dsdata.Tables(0)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub
	Public Sub GetProdMovement(ByVal Dtf As String, ByVal Dtt As String, ByVal Opt As Integer, ByVal List As String, ByRef Dttbl As DataTable)
		Dim dsdata As New DataSet

		Try
			' Unlike the other reports, the dates arrive as text and are passed on unformatted,
			' and the branch code goes before Opt and List in the argument list.
			dsdata = Srv.fvGetProdmovement(m_Constring, Dtf, Dtt, m_BranchCode, Opt, List)
			Dttbl = dsdata.Tables(0)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(ex.Message() & System.Environment.NewLine)
		End Try
	End Sub

End Class
