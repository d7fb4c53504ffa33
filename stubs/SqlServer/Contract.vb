' SQL Server stand-in (not the real SQL Server): the contract between the TDS front end (Tds*.vb, Program.vb)
' and the T-SQL engine (Engine*.vb), which runs T-SQL by translating it to PostgreSQL.

''' <summary>One column of a result set. DataType is one of Int32, Int64, Int16, Byte, Double, Decimal, Boolean, DateTime, String, Byte().</summary>
Public Class SqlColumn
    Public Name As String
    Public DataType As Type
    Public Sub New(name As String, dataType As Type)
        Me.Name = name : Me.DataType = dataType
    End Sub
End Class

Public Class SqlResultSet
    Public Columns As New List(Of SqlColumn)
    ''' <summary>Values in column order; DBNull.Value for NULL.</summary>
    Public Rows As New List(Of Object())
End Class

''' <summary>A parameter of an RPC call, or an output parameter handed back. Name keeps its leading @.</summary>
Public Class SqlParam
    Public Name As String
    Public Value As Object
    Public DataType As Type
    Public IsOutput As Boolean
End Class

Public Enum SqlOutputKind
    ResultSet     ' a result set (COLMETADATA + ROWs + DONE with count)
    RowCount      ' a statement that affected rows (DONE/DONEINPROC with count); INSERT/UPDATE/DELETE
    ReturnStatus  ' RETURNSTATUS of a procedure called by RPC
    OutputParam   ' RETURNVALUE of an OUTPUT parameter of an RPC call
    Message       ' PRINT or an informational message (INFO token)
    [Error]       ' an error (ERROR token); the batch stops after it unless caught by TRY/CATCH
End Enum

Public Class SqlOutput
    Public Kind As SqlOutputKind
    Public ResultSet As SqlResultSet
    Public RowCount As Long
    Public ReturnStatus As Integer
    Public Param As SqlParam
    Public Message As String
    Public ErrorNumber As Integer = 50000
    Public Severity As Byte = 16
    Public State As Byte = 1
End Class

''' <summary>One client connection's state: current database, variables of the batch, #temp tables, open transaction.</summary>
Public Interface ISqlSession
    ReadOnly Property Database As String
    ''' <summary>Runs a SQL batch (one message of type SQLBatch) and returns what it produced, in order.</summary>
    Function ExecuteBatch(sql As String) As List(Of SqlOutput)
    ''' <summary>Runs an RPC: a stored procedure by name (dbo.X, db..X, db.dbo.X or X), or sp_executesql, sp_prepare etc.
    ''' params are in call order; output parameters come back as OutputParam items after the ReturnStatus item.</summary>
    Function ExecuteRpc(procName As String, params As List(Of SqlParam)) As List(Of SqlOutput)
    ''' <summary>Transaction manager requests and RESETCONNECTION.</summary>
    Sub BeginTransaction()
    Sub CommitTransaction()
    Sub RollbackTransaction()
    ''' <summary>RESETCONNECTION (packet status 0x08): roll back an open transaction and drop #temp tables.</summary>
    Sub Reset()
    ReadOnly Property InTransaction As Boolean
    Sub Close()
End Interface
