' Sends and fetches ClassCLVou records through a ClassServer passed in by the caller, always with
' m_AcConstring. AddCLVou serializes the object to XML and sends it together with a separate Det
' string. GetCLVou copies a few fields from the first row into the object and hands back the whole
' first table. Get_Vou returns whatever number fvGetLastCLVou yields.
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.IO

Public Class ClassCLVouFn

    ''' <summary>
    ''' Det travels both as this argument and inside the XML, because ClassCLVou has its own Det
    ''' property; nothing here makes the two agree.
    ''' </summary>
    Public Sub AddCLVou(ByVal tblDataObj As ClassCLVou, ByVal Det As String, ByVal Srv As ClassServer)
        Dim bRet As Boolean
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassCLVou))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, tblDataObj)
        memStream.Close()
        bRet = Srv.fbAddCLVou(memStream.ToString, Det, m_AcConstring)
        If bRet = False Then MessageBox.Show("Not Saved")
    End Sub
    Public Sub GetCLVou(ByRef Vn As Double, ByVal Rctdata As ClassCLVou, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim DsRct As New DataSet
        Try
            DsRct = Srv.fvGetCLVou(m_AcConstring, Vn)
            If DsRct.Tables(0).Rows.Count > 0 Then
                ' le_dt is assigned without RnullS, so a null date throws here; the Catch then
                ' shows the message and Dt is left unassigned.
                Rctdata.Ledt = DsRct.Tables(0).Rows(0).Item("le_dt")
                Rctdata.Brcod = RnullS(DsRct.Tables(0).Rows(0).Item("le_bc"))
                Rctdata.Brnm = RnullS(DsRct.Tables(0).Rows(0).Item("br_nm"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If
            ' Dt receives the table even when it has no rows, so the caller still gets its
            ' columns; the assignment is skipped only when an earlier line throws.
            Dt = DsRct.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' There is no error handling here, so a failing service call throws straight to the caller.
    ''' </summary>
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim V As Double
        V = Srv.fvGetLastCLVou(m_AcConstring)
        Return V
    End Function
End Class
