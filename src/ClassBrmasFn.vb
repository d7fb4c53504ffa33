' Moves branch records between a ClassBrmas object and the server through a ClassServer that the
' caller passes in, always with m_AcConstring. AddBrmas turns the object into XML text and hands
' it to fbAddBranch. GetBrmas copies the first returned row into a ClassBrmas the caller supplies
' and sets its BrExists flag. DeleteBrmas reports whether the delete call returned exactly 1. Add
' and get failures show up only as message boxes, while DeleteBrmas answers with a Boolean.
Imports System.Xml.Serialization
Imports System.IO

Public Class ClassBrmasFn

    Public Sub AddBrmas(ByVal tblDataObj As ClassBrmas, ByVal Srv As ClassServer)
        Dim bRet As Boolean
        ' The serializer writes the object's public read/write properties as XML elements, so
        ' renaming a property changes the text the server receives.
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassBrmas))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, tblDataObj)
        ' StringWriter keeps its buffer after Close, so ToString on the next line still returns
        ' the full XML.
        memStream.Close()
        bRet = Srv.fbAddBranch(memStream.ToString, m_AcConstring)
        ' A False result only shows a message box and nothing goes back to the caller; exceptions
        ' from serialization or the service call are not caught here and pass straight up.
        If bRet = False Then MessageBox.Show("not added")
    End Sub
    ''' <summary>
    ''' Brcod is passed ByRef but is only read. Brdata must be an existing object, and its fields
    ''' are overwritten only when a row comes back.
    ''' </summary>
    Public Sub GetBrmas(ByRef Brcod As String, ByVal Brdata As ClassBrmas, ByVal Srv As ClassServer)
        Dim DsBrmas As New DataSet
        Try
            DsBrmas = Srv.fvGetBrmas(m_AcConstring, Brcod)
            ' Only the first row is used and any further rows are ignored; if the DataSet has no
            ' table, Tables(0) throws and the Catch turns that into a message.
            If DsBrmas.Tables(0).Rows.Count > 0 Then
                Brdata.Brad1 = Trim(RnullS(DsBrmas.Tables(0).Rows(0).Item("br_ad1")))
                Brdata.Brad2 = Trim(RnullS(DsBrmas.Tables(0).Rows(0).Item("br_ad2")))
                Brdata.Brcod = Trim(RnullS(DsBrmas.Tables(0).Rows(0).Item("br_cod")))
                Brdata.Brnm = Trim(RnullS(DsBrmas.Tables(0).Rows(0).Item("br_nm")))
                Brdata.Brpl = Trim(RnullS(DsBrmas.Tables(0).Rows(0).Item("br_pl")))
                Brdata.BrExists = True
            Else
                ' With no rows, the address, code, name and place fields keep whatever values
                ' Brdata already held, so the caller must check this flag before trusting them.
                Brdata.BrExists = False
            End If

        Catch ex As Exception
            ' On an exception BrExists is not assigned, so it keeps the value it had before the
            ' call.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Function DeleteBrmas(ByVal Cod As String, ByVal Srv As ClassServer) As Boolean
        Dim iRetValue As Int32
        iRetValue = Srv.fiDeleteBrmas(m_AcConstring, Cod)
        ' Only a return of exactly 1 means success; 0, 2 or -1 all give False.
        If iRetValue = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
