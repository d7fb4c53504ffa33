' Serializes a ClassExchange to XML and sends it to the server along with the connection string
' and the logged-in user. It then writes the returned string into Barcode, and a blank reply also
' shows "not added".
Imports System.IO
Imports System.Xml.Serialization
Public Class ClassExchangeFn
    Private Srv As ClassServer = New ClassServer

    Sub Insertdata(ByVal SpRctObj As ClassExchange)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassExchange))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()

        Dim Willback As String
        Willback = Srv.fbAddExchange(xmlString.ToString, m_Constring, m_LogedinUser)
        If Len(Trim(Willback)) = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Barcode = Willback
    End Sub
End Class
