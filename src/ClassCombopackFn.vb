' Saves and loads ClassCompopack records through a ClassServer created with each ClassCombopackFn
' instance, using m_Constring. Insertdata serializes the object to XML for fbAddCombopack.
' Getcombopack asks fvGetCOMBOPACK for a header DataSet and fills a second DataSet. It copies the
' header's first row into the object and returns the second DataSet's first table as Dt.
Imports Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data

Public Class ClassCombopackFn
    ''' <summary>
    ''' One ClassServer is created per ClassCombopackFn, and both methods share it.
    ''' </summary>
    Dim Srv As New ClassServer
    Public Sub Insertdata(ByVal SpRctObj As ClassCompopack)
        Dim MyRet As Double
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassCompopack))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, SpRctObj)
        memStream.Close()
        MyRet = Srv.fbAddCombopack(memStream.ToString, m_Constring)
        ' The result is kept in a Double and only a value of 0 counts as failure; any non-zero
        ' value, negatives included, passes without a message.
        If MyRet = 0 Then

            MessageBox.Show("not added")
        End If
    End Sub
    ''' <summary>
    ''' Pmcod is ByRef but is only read. Rctdata must already exist, and it keeps its old values
    ''' when no row is found.
    ''' </summary>
    Public Sub Getcombopack(ByRef Pmcod As String, ByVal Rctdata As ClassCompopack, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Dim Ds2 As New DataSet

        Try
            ' Ds2 is handed to the service as a second DataSet to fill, and Dt comes from Ds2, not
            ' from Ds.
            Ds = Srv.fvGetCOMBOPACK(m_Constring, Pmcod, Ds2)

            If Ds.Tables(0).Rows.Count > 0 Then

                Rctdata.TrhPmcod = RnullS(Ds.Tables(0).Rows(0).Item("co_pmcod"))
                ' Both dates are assigned raw, so a null value throws and skips the Dt assignment
                ' below.
                Rctdata.TrhDtf = Ds.Tables(0).Rows(0).Item("co_dtf")
                Rctdata.TrhDtt = Ds.Tables(0).Rows(0).Item("co_dtt")
                Rctdata.TrhNrt = rnull(Ds.Tables(0).Rows(0).Item("co_nrt"))
                Rctdata.TrhSrt = rnull(Ds.Tables(0).Rows(0).Item("co_srt"))
                Rctdata.TrhMrp = rnull(Ds.Tables(0).Rows(0).Item("co_mrp"))
                Rctdata.TrhPmnm = RnullS(Ds.Tables(0).Rows(0).Item("pm_nm"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            ' If the service leaves Ds2 without tables, Tables(0) throws here and the Catch shows
            ' the message.
            Dt = Ds2.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
End Class
