' Connects ClassGeneric records to the ClassServer calls for the generic master, and every call
' uses m_Constring. Saves serialize the record to an XML string and pass that string to the
' server. The lookup copies the first returned row into an object the caller supplies. Deletes and
' new-code requests pass straight through.
Imports System.IO
Imports System.Xml.Serialization
Public Class ClassGenericFn
    Private Srv As ClassServer = New ClassServer
    Sub Insertdata(ByVal GenDataObj As ClassGeneric)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGeneric))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, GenDataObj)
        ' Closing the StringWriter keeps its buffer, so ToString below still returns the whole
        ' XML.
        xmlString.Close()

        Dim Success As Boolean
        Success = Srv.fbAddGenmas(xmlString.ToString, m_Constring)
        If Success = False Then
            MessageBox.Show("not added")
        End If
    End Sub

    ''' <summary>
    ''' This serializes the record the same way as Insertdata but saves through fbAddGenmasGrct. It
    ''' shows no message and returns the server's string unchanged.
    ''' </summary>
    Function Insertdatagrct(ByVal GenDataObj As ClassGeneric) As String
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGeneric))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, GenDataObj)
        xmlString.Close()

        Dim Success As String
        Success = Srv.fbAddGenmasGrct(xmlString.ToString, m_Constring)
        Return Success
    End Function

    ''' <summary>
    ''' Cucod is ByRef but is never assigned here. Only the first row is read.
    ''' </summary>
    Sub GetGenMas(ByRef Cucod As String, ByVal gendata As ClassGeneric)
        Dim Ds1 As New DataSet

        Try
            Ds1 = Srv.fvGetGenmas(m_Constring, Cucod)
            If Ds1.Tables(0).Rows.Count > 0 Then
                gendata.cge_cod = RnullS(Ds1.Tables(0).Rows(0).Item("ge_cod"))
                gendata.cge_nm = RnullS(Ds1.Tables(0).Rows(0).Item("ge_nm"))
                gendata.cge_ol = rnull(Ds1.Tables(0).Rows(0).Item("ge_ol"))
                gendata.cge_exist = True
            Else
                gendata.cge_exist = False
            End If
            
        Catch ex As Exception
            ' Both the no-row path and the error path set cge_exist, so its value is current after
            ' every call.
            gendata.cge_exist = False
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Function GETNEWCODE() As String
        GETNEWCODE = Srv.fSGetNewgmcode(m_Constring)
    End Function
    Function DeleteData(ByVal Cucod As String) As Boolean
        Dim Willback As Integer
        Willback = Srv.fiDeleteGenmas(m_Constring, Cucod)
        ' Only a count of exactly 1 means success. A count of 0, or 2, returns False.
        If Willback = 1 Then
            DeleteData = True
        Else
            DeleteData = False
        End If
    End Function

End Class
