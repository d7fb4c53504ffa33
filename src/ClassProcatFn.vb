' Wraps a ClassServer instance for category-master records: it serializes ClassProcat objects to
' XML for insertion, loads one record back into a ClassProcat, deletes records, updates the four
' rate percentages and fetches the group list. Each server call here takes the shared m_Constring.
' Results reach the caller as raw server values, as Booleans derived from them, or through filled
' objects and ByRef tables. Some failures are reported only in message boxes.
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassProcatFn
    Private Srv As New ClassServer

    Public Sub Insertdata(ByVal PrdDataObj As ClassProcat)
        Dim retstr As String
        ' add in serverclient
        Dim XmlString As String
        Dim newdata As New XmlSerializer(GetType(ClassProcat))
        Dim newtextwriter As New StringWriter
        newdata.Serialize(newtextwriter, PrdDataObj)
        newtextwriter.Close()
        ' XmlString is read after Close, which still works because StringWriter keeps its text, so
        ' ToString returns the full XML document.
        XmlString = newtextwriter.ToString
        retstr = Srv.fbAddProCatmas(XmlString, m_Constring)
        ' Success is signalled only by the exact string "1". Any other reply, such as "0", shows
        ' the message, and the caller gets no result either way.
        If retstr <> "1" Then MessageBox.Show("not added")


    End Sub
    Public Function InsertdataGRCT(ByVal PrdDataObj As ClassProcat) As String
        Dim retstr As String
        ' add in serverclient
        Dim XmlString As String
        Dim newdata As New XmlSerializer(GetType(ClassProcat))
        Dim newtextwriter As New StringWriter
        newdata.Serialize(newtextwriter, PrdDataObj)
        newtextwriter.Close()
        XmlString = newtextwriter.ToString
        ' Unlike Insertdata, the server reply is returned unchanged and nothing is shown, so the
        ' caller must interpret it.
        retstr = Srv.fbAddSGMASGrct(XmlString, m_Constring)
        Return retstr


    End Function
    Public Function GETNEWCODE() As String
        Return Srv.fSGetNewSGcode(m_Constring)

    End Function
    ''' <summary>
    ''' Fills proddata in place and sets cCAT_exist so callers can tell found from not found. If an
    ''' exception is raised, the message is shown and cCAT_exist is set to False.
    ''' </summary>
    Public Sub GetProCatMas(ByRef Cucod As String, ByVal proddata As ClassProcat)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetProCatmas(m_Constring, Cucod)

            ' Only row 0 is read and any further rows are ignored. A DataSet with no tables makes
            ' Tables(0) throw, and the Catch turns that into a not-found result.
            If ds.Tables(0).Rows.Count > 0 Then
                proddata.cCAT_cod = RnullS(ds.Tables(0).Rows(0).Item("sg_cod"))
                proddata.cCAT_nm = RnullS(ds.Tables(0).Rows(0).Item("sg_nm"))
                proddata.CCAT_RPER = rnull(ds.Tables(0).Rows(0).Item("sg_RPER"))
                proddata.CCAT_WPER = rnull(ds.Tables(0).Rows(0).Item("sg_WPER"))
                proddata.CCAT_CPER = rnull(ds.Tables(0).Rows(0).Item("sg_CPER"))
                proddata.CCAT_NPER = rnull(ds.Tables(0).Rows(0).Item("sg_NPER"))


                proddata.cCAT_exist = True
            Else
                proddata.cCAT_exist = False

            End If
        Catch e As Exception
            proddata.cCAT_exist = False
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try
    End Sub
    Public Function DeleteData(ByVal Cucod As String) As Boolean
        Dim res As Integer
        res = Srv.fiDeletePromas(m_Constring, Cucod)
        ' Only a result of exactly 1 counts as deleted, so 0 or 2 both give False.
        If res = 1 Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function UpdateRate(ByVal Cucod As String, ByVal Rper As Double, ByVal Wper As Double, ByVal Cper As Double, ByVal Nper As Double) As Integer
        Dim res As Integer
        ' The four rates go to the server in the same order as the parameters, and its integer
        ' result is returned without interpretation.
        res = Srv.fiUPdatGrprates(m_Constring, Cucod, Rper, Wper, Cper, Nper)
        Return res


    End Function
    Public Sub GetGrpList(ByRef Dttbl As System.Data.DataTable)

        Dim ds As New DataSet
        Try
            ds = Srv.fvGetSubgroupLIst(m_Constring)

            ' Dttbl is replaced only on success. On an exception, the caller's table is left as it
            ' was passed in.
            Dttbl = ds.Tables(0)
        Catch e As Exception
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try

    End Sub


End Class
