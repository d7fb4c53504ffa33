' Saves and reads the single firm record over m_Constring. Insertdata serializes a Classfirm to
' XML and passes the string to the server. Getfirm sends no key, and when the server returns a row
' it copies the first one into the object it is given, then sets Cbrexist.
Imports System.IO
Imports System.Xml.Serialization
Public Class ClassfirmFn
    Private Srv As ClassServer = New ClassServer
#Region "Firm master"
    Sub Insertdata(ByVal BrmasDataObj As Classfirm)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(Classfirm))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, BrmasDataObj)
        xmlString.Close()

        Dim Success As Boolean
        Success = Srv.fbAddfirm(xmlString.ToString, m_Constring)
        If Success = False Then
            MessageBox.Show("not added")
        End If
    End Sub

    ''' <summary>
    ''' Only eight properties are loaded here. Every other property of Brdata keeps its previous
    ''' value.
    ''' </summary>
    Sub Getfirm(ByVal Brdata As Classfirm)
        Dim Ds1 As New DataSet

        Try
            Ds1 = Srv.fvGetfirm(m_Constring)
            If Ds1.Tables(0).Rows.Count > 0 Then
                Brdata.CbrCODE = RnullS(Ds1.Tables(0).Rows(0).Item("f_cod"))
                Brdata.Cbrname = RnullS(Ds1.Tables(0).Rows(0).Item("f_nm"))
                Brdata.Cbradd1 = RnullS(Ds1.Tables(0).Rows(0).Item("f_ad1"))
                Brdata.Cbradd2 = RnullS(Ds1.Tables(0).Rows(0).Item("f_ad2"))
                Brdata.Cbradd3 = RnullS(Ds1.Tables(0).Rows(0).Item("f_ad3"))
                Brdata.Cbrphone = RnullS(Ds1.Tables(0).Rows(0).Item("f_phone"))
                Brdata.Cbrdl1 = RnullS(Ds1.Tables(0).Rows(0).Item("f_stn"))
                Brdata.Cbrdl2 = RnullS(Ds1.Tables(0).Rows(0).Item("f_cstn"))
                Brdata.Cbrexist = True
            Else
                Brdata.Cbrexist = False
            End If
        Catch ex As Exception
            ' Cbrexist is not reset here, so after an exception it keeps its earlier value.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
#End Region
   
End Class
