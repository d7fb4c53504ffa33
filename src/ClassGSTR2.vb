' Two stored procedures receive XML through the same pattern. Each method calls
' Srvobj.fsGetXMLData, reads the connection string from Srvobj.getxml, opens the shared con field,
' passes the caller's value as the single @xmll Xml parameter, and reports the outcome as a
' string. The classes above form a nested object graph: RootObject carries B2b and Cdn lists, each
' B2b holds Inv records with numbered Itm entries, and each Cdn holds Nt records whose Itm2
' entries carry ItmDet2 amounts.
Imports System.Data.SqlClient

Public Class Itm
    Public Property num As Integer
    Public Property itm_det As ItmDet
End Class

Public Class Inv
    Public Property val As Double
    Public Property itms As List(Of Itm)
    Public Property inv_typ As String
    Public Property pos As String
    Public Property idt As String
    Public Property rchrg As String
    Public Property inum As String

    Public Property chksum As String
    Public Property updby As String


End Class

Public Class B2b
    Public Property inv As List(Of Inv)
    Public Property cfs As String
    Public Property ctin As String
End Class

Public Class ItmDet2
    Public Property samt As Double
    Public Property csamt As Double
    Public Property rt As Integer
    Public Property txval As Double
    Public Property camt As Double
End Class

Public Class Itm2
    Public Property num As Integer
    Public Property itm_det As ItmDet2
End Class

Public Class Nt
    Public Property val As Double
    Public Property itms As List(Of Itm2)
    Public Property idt As String
    Public Property ntty As String
    Public Property nt_num As String
    Public Property inum As String
    Public Property rsn As String
    Public Property nt_dt As String
    Public Property chksum As String
    Public Property p_gst As String
End Class
Public Class Cdn
    Public Property cfs As String
    Public Property nt As List(Of Nt)
    Public Property ctin As String
End Class
Public Class RootObject
    ''' <summary>
    ''' b2ba and cdna are typed as List(Of Object), so any element type is accepted and none of
    ''' their members are checked.
    ''' </summary>
    Public Property b2ba As List(Of Object)
    Public Property b2b As List(Of B2b)
    Public Property cdna As List(Of Object)
    Public Property fp As String
    Public Property cdn As List(Of Cdn)
    Public Property gstin As String
End Class

Public Class ClassGSTR2
    ''' <summary>
    ''' Both methods share this connection. Setting ConnectionString is only allowed while it is
    ''' closed, so each call depends on the previous call having closed it in Finally.
    ''' </summary>
    Dim con As New SqlConnection
    Dim Srvobj As New ClassServer

    ''' <summary>
    ''' Returns "(1/2)Over first" once ADD_Gstr2Inv finishes without error, and the exception text
    ''' otherwise, so callers must compare the string to tell success from failure.
    ''' </summary>
    Public Function AddGSTR2_details(Xml As Object) As String
        Dim Con_String As String = String.Empty
        Dim RestVal As Boolean
        Srvobj.fsGetXMLData()
        Con_String = Srvobj.getxml
        AddGSTR2_details = ""
        Try
            Dim sqlcmd As New SqlCommand
            con.ConnectionString = Con_String
            sqlcmd.Connection = con
            sqlcmd.CommandType = CommandType.StoredProcedure
            con.Open()
            sqlcmd.Parameters.Clear()
            sqlcmd.CommandText = "ADD_Gstr2Inv"
            sqlcmd.Parameters.Add("@xmll", SqlDbType.Xml).Value = Xml
            RestVal = sqlcmd.ExecuteNonQuery
            RestVal = True
            AddGSTR2_details = "(1/2)Over first"
        Catch ex As Exception
            RestVal = False
            AddGSTR2_details = ex.Message
        Finally
            ' This runs on both success and failure. Closing a connection that never opened does
            ' nothing, so a bad connection string still yields only the error message.
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Follows the same flow against add_Gstr2CdnInv and returns "(2/2)Over second" on success,
    ''' marking the second of the two steps.
    ''' </summary>
    Public Function AddGSTR2_salereturn(Xml As Object) As String
        Dim Con_String As String = String.Empty
        Dim RestVal As Boolean
        Srvobj.fsGetXMLData()
        Con_String = Srvobj.getxml
        AddGSTR2_salereturn = ""
        Try
            Dim sqlcmd As New SqlCommand
            con.ConnectionString = Con_String
            sqlcmd.Connection = con
            sqlcmd.CommandType = CommandType.StoredProcedure
            con.Open()
            sqlcmd.Parameters.Clear()
            sqlcmd.CommandText = "add_Gstr2CdnInv"
            sqlcmd.Parameters.Add("@xmll", SqlDbType.Xml).Value = Xml
            RestVal = sqlcmd.ExecuteNonQuery
            RestVal = True
            AddGSTR2_salereturn = "(2/2)Over second"
        Catch ex As Exception
            RestVal = False
            AddGSTR2_salereturn = ex.Message
        Finally
            con.Close()
        End Try
    End Function

End Class
