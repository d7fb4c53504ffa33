' Saves and loads group master records (ClassGrmas) against the accounts connection m_AcConstring.
' AddGrmas serializes the record to XML and sends it through a ClassServer supplied by the caller.
' GetGrmas uses the class's own Srv and copies the first returned row into the object it is given,
' trimming the text columns.
Imports System.IO
Imports System.Xml.Serialization
Public Class ClassGrmasFn
#Region "Group master"
    Private Srv As ClassServer = New ClassServer

    ''' <summary>
    ''' The Srv parameter shadows the field of the same name, so this save goes through the caller's
    ''' server object.
    ''' </summary>
    Sub AddGrmas(ByVal tblDataObj As ClassGrmas, ByVal Srv As ClassServer)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGrmas))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, tblDataObj)
        xmlString.Close()

        Dim Success As Boolean
        Success = Srv.fbAddGroupmas(xmlString.ToString, m_AcConstring)
        If Success = False Then
            MessageBox.Show("not added")
        End If
    End Sub
    Sub GetGrmas(ByRef Grcod As String, ByVal Grdata As ClassGrmas)
        Dim Ds1 As New DataSet

        Try
            Ds1 = Srv.fvGetGrmas(m_AcConstring, Grcod)
            If Ds1.Tables(0).Rows.Count > 0 Then
                Grdata.Grcod = Trim(RnullS(Ds1.Tables(0).Rows(0).Item("gr_cod")))
                Grdata.Grnm = Trim(RnullS(Ds1.Tables(0).Rows(0).Item("gr_nm")))
                Grdata.Grund = Trim(RnullS(Ds1.Tables(0).Rows(0).Item("gr_und")))
                ' gr_sn and gr_typ pass through rnull and then CInt, so a fractional value is
                ' rounded to a whole number.
                Grdata.Grsn = CInt(rnull(Ds1.Tables(0).Rows(0).Item("gr_sn")))
                Grdata.Grtyp = CInt(rnull(Ds1.Tables(0).Rows(0).Item("gr_typ")))
                Grdata.Grsf = Trim(RnullS(Ds1.Tables(0).Rows(0).Item("gr_sf")))
                Grdata.GrExists = True
            Else
                Grdata.GrExists = False
            End If

        Catch ex As Exception
            ' GrExists is not touched on this path, so after an exception it keeps the value it
            ' had before the call.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Function DeleteGrmas(ByVal Cod As String) As Boolean
        Dim Willback As Integer
        If Willback = 1 Then
            DeleteGrmas = True
        Else
            DeleteGrmas = False
        End If
    End Function
#End Region
    
End Class
