' Wraps the ClassServer calls for company records, all with m_Constring and one ClassServer per
' instance. Both insert methods serialize a ClassCompany to XML the same way and differ only in
' the service call and what they return. GetComMas fills a caller-supplied ClassCompany from the
' first returned row. DeleteData reports success only on a result of 1, and GETNEWCODE passes on
' the service's code string.
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data
Public Class ClassCompanyFn
    Dim Srv As New ClassServer 'FOR CALLING SERVICE FUNCTIONS
    Public Sub Insertdata(ByVal AilDataObj As ClassCompany)
        Dim bRet As Boolean
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassCompany))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, AilDataObj)
        memStream.Close()
        bRet = Srv.fbADD_COMMAS(memStream.ToString, m_Constring)
        If bRet = False Then MessageBox.Show("not added")
    End Sub
    ''' <summary>
    ''' Produces the same XML as Insertdata, but returns the string from fbAddCOMMASGrct without any
    ''' check, so the caller must interpret it.
    ''' </summary>
    Public Function InsertdataGRCT(ByVal AilDataObj As ClassCompany) As String
        Dim sRet As String
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassCompany))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, AilDataObj)
        memStream.Close()
        sRet = Srv.fbAddCOMMASGrct(memStream.ToString, m_Constring)
        Return sRet
    End Function
    ''' <summary>
    ''' Cucod is ByRef but is only read. CMldata must not be Nothing: the first use inside Try would
    ''' throw, and the Catch would throw again when it sets the flag.
    ''' </summary>
    Public Sub GetComMas(ByRef Cucod As String, ByVal CMldata As ClassCompany)
        Dim dsComMas As New DataSet

        Try
            dsComMas = Srv.fvGetComMas(m_Constring, Cucod)
            If dsComMas.Tables(0).Rows.Count > 0 Then
                CMldata.CCM_COD = RnullS(dsComMas.Tables(0).Rows(0).Item("CM_cod"))
                CMldata.CCM_NM = RnullS(dsComMas.Tables(0).Rows(0).Item("CM_nm"))
                CMldata.CCM_SF = RnullS(dsComMas.Tables(0).Rows(0).Item("CM_sf"))
                CMldata.CCM_RCK = RnullS(dsComMas.Tables(0).Rows(0).Item("CM_rck"))
                CMldata.CCM_LOC = RnullS(dsComMas.Tables(0).Rows(0).Item("CM_loc"))
                CMldata.CCM_EXIST = True
            Else
                CMldata.CCM_EXIST = False
            End If
        Catch ex As Exception
            ' An exception also clears the found flag, so a failed lookup reads the same as a
            ' lookup that found nothing.
            CMldata.CCM_EXIST = False
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

    Public Function DeleteData(ByVal Cucod As String) As Boolean
        Dim iRetValue As Int32
        iRetValue = Srv.fiDeleteCommas(m_Constring, Cucod)
        ' Exactly 1 means deleted; any other result, 0 included, returns False.
        If iRetValue = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GETNEWCODE() As String
        ' Assigns through the function name; the code string comes straight from the service with
        ' no checks.
        GETNEWCODE = Srv.fSGetNewCOMcode(m_Constring)
    End Function
End Class
