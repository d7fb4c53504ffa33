''' <summary>
''' Sends salesman records to the server and reads or deletes them by code, using a ClassServer made
''' in the constructor and m_Constring. Insertdata serializes a ClassSalesMan to XML for the add
''' call, and GetRepMas copies the first matching row into an object the caller supplies.
''' </summary>
Public Class ClassSalesManFn
    Dim Srv As ClassServer
    Sub New()
        Srv = New ClassServer
    End Sub
    Public Sub Insertdata(ByVal RMlDataObj As ClassSalesMan)
        Dim Bol_out As Boolean
        Dim writer As System.IO.StringWriter
        Dim xmlserl As New System.Xml.Serialization.XmlSerializer(GetType(ClassSalesMan))
        writer = New System.IO.StringWriter
        xmlserl.Serialize(writer, RMlDataObj)
        writer.Close()
        Bol_out = Srv.fbAddSalesMan(writer.ToString(), m_Constring)
        ' A failure is only reported with a message box; nothing is thrown or returned to the
        ' caller.
        If Bol_out = False Then
            MessageBox.Show("not added")
        End If
    End Sub
    ''' <summary>
    ''' Only the first row is read. If the call throws, CRM_EXIST is set to False.
    ''' </summary>
    Public Sub GetRepMas(ByRef Cucod As String, ByVal RMldata As ClassSalesMan)
        Dim Dst As New DataSet
        Try
            Dst = Srv.fvGetSalesManMas(m_Constring, Cucod)
            If Dst.Tables(0).Rows.Count > 0 Then
                RMldata.CRM_COD = RnullS(Dst.Tables(0).Rows(0).Item("RM_cod"))
                RMldata.CRM_NM = RnullS(Dst.Tables(0).Rows(0).Item("RM_nm"))
                RMldata.CRM_SF = RnullS(Dst.Tables(0).Rows(0).Item("RM_sf"))
                RMldata.CRM_EXIST = True
            Else
                RMldata.CRM_EXIST = False
            End If
        Catch ex As Exception
            RMldata.CRM_EXIST = False
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    Public Function DeleteData(ByVal Cucod As String) As Boolean
        Dim Out As Integer
        Out = Srv.fiDeleteSalesManMas(m_Constring, Cucod)
        ' Only a result of exactly 1 counts as success, so a result of 0 or 2 returns False.
        If Out = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
