' Saves, loads and deletes scrap master records through a ClassServer instance and the shared
' m_Constring connection string. Insertdata serializes a ClassScrap to XML text and passes it to
' the server, while GetSCRAPMas copies one returned row into the caller's object.
Imports System.Xml.Serialization

Public Class ClassScrapFn
    Dim Srv As New ClassServer

    Public Sub Insertdata(ByVal RMlDataObj As ClassScrap)
        Dim xmlSr As XmlSerializer
        xmlSr = New XmlSerializer(GetType(ClassScrap))
        Dim sw As New System.IO.StringWriter
        xmlSr.Serialize(sw, RMlDataObj)
        sw.Close()
        Dim Blvaue As Boolean
        Blvaue = Srv.fbAddScrap(sw.ToString, m_Constring)
        If Blvaue = False Then MessageBox.Show("not added")
    End Sub

    Public Sub GetSCRAPMas(ByRef Cucod As String, ByVal RMldata As ClassScrap)
        Dim DsItm As New Data.DataSet
        Try
            DsItm = Srv.fvGetSCRAP(m_Constring, Cucod)
            ' Only the first row is read and any further rows are ignored; ScEXIST is false when
            ' no row comes back or when any error is caught.
            If DsItm.Tables(0).Rows.Count > 0 Then
                RMldata.ScCOD = RnullS(DsItm.Tables(0).Rows(0).Item("SM_cod"))
                RMldata.ScNM = RnullS(DsItm.Tables(0).Rows(0).Item("SM_nm"))
                RMldata.ScDes = RnullS(DsItm.Tables(0).Rows(0).Item("SM_DES"))
                RMldata.ScRate = rnull(DsItm.Tables(0).Rows(0).Item("SM_RATE"))
                RMldata.ScEXIST = True
            Else
                RMldata.ScEXIST = False
            End If
        Catch ex As Exception
            RMldata.ScEXIST = False
            MessageBox.Show(ex.Message & Environment.NewLine)
            Exit Sub
        End Try
    End Sub

    Public Function DeleteData(ByVal Cucod As String) As Boolean
        Dim Ss As Integer = Srv.fiDeleteScrapMas(m_Constring, Cucod)
        ' True (1) means the scrap is on an exchange and was kept, as the other masters' DeleteData.
        If Ss = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
