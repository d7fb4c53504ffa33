' Bridges ClassVegGRct objects and the ClassServer data layer. Writes turn the object into an XML
' string with XmlSerializer and send it with m_Constring. Reads take DataSets back and either copy
' the first row into a ClassVegGRct or hand a table to the caller through ByRef parameters.
' Failures show as message boxes rather than exceptions, so callers must check return values,
' TrhExists, or whether Dt was assigned.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Public Class ClassVegGRctFn
    ''' <summary>
    ''' Each ClassVegGRctFn holds one ClassServer instance, which all of its methods share.
    ''' </summary>
    Dim Srv As ClassServer = New ClassServer

    Public Sub Insertdata(ByVal SpRctObj As ClassVegGRct)
        Dim Vno As Double

        Dim wri As New System.Xml.Serialization.XmlSerializer(GetType(ClassVegGRct))
        Dim serObjstr As New System.IO.StringWriter

        wri.Serialize(serObjstr, SpRctObj)
        ' Closing a StringWriter keeps its buffer, so ToString still returns the serialized XML
        ' afterwards.
        serObjstr.Close()

        Vno = Srv.fbAddVEGRct(serObjstr.ToString, m_Constring)

        ' A returned number of 0 counts as failure; the message is shown, but 0 is still written
        ' to Trhvn below.
        If Vno = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Trhvn = Vno
    End Sub
    Public Function UpdatePurchase(SpRctObj As ClassVegGRct) As String
        Dim msg As String
        Dim wri As New System.Xml.Serialization.XmlSerializer(GetType(ClassVegGRct))
        Dim serObjstr As New System.IO.StringWriter
        wri.Serialize(serObjstr, SpRctObj)
        serObjstr.Close()

        ' Along with the XML, the update sends the logged-in user, m_IDecpos and m_Date formatted
        ' as yyyy-MM-dd; the server's message is both shown and returned.
        msg = Srv.fsUpdateVegPurchase(serObjstr.ToString, m_Constring, m_LogedinUser, m_IDecpos, Format(m_Date, "yyyy-MM-dd").ToString)

        MessageBox.Show(msg)
        Return msg

    End Function
    Public Sub UpdateAddadhoctemp(ByVal Vno As Double, ByVal Stid As Double, ByVal Slno As Integer)


        Dim Add2 As Boolean

        ' The Boolean result is assigned but never passed back to the caller.
        Add2 = Srv.fbAddAdhocktemp(m_Constring, Vno, Slno, Stid)

    End Sub
    Public Function RPT_TVEGRCT(ByVal Billno As Double) As DataTable
        Dim Dt As DataTable
        Dim Ds As New DataSet
        Dim Ds2 As New DataSet
        Try
            Ds = Srv.fvRptTVEGRCT(m_Constring, Billno)
            Dt = Ds.Tables(0)
        Catch ex As Exception
            ' Any failure, including a DataSet with no table 0, yields Nothing, so callers must
            ' test the result.
            Dt = Nothing
        End Try
        Return Dt
    End Function
    Public Function GetVouno() As Double
        Dim vu As Integer
        vu = Srv.fDGetTVEGRctVou(m_Constring)
        Return vu
    End Function

    Public Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassVegGRct, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Dim Ds2 As New DataSet
        Try
            ' Ds2 is passed in for the server call to fill; its first table becomes Dt, while Ds
            ' supplies the header row.
            Ds = Srv.fvGetTVEGRct(m_Constring, Vn, Ds2)
            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds.Tables(0).Rows(0)("Trh_brcod"))
                Rctdata.Trhbillno = RnullS(Ds.Tables(0).Rows(0)("Trh_rn"))
                Rctdata.Trhsucod = RnullS(Ds.Tables(0).Rows(0)("Trh_sup"))
                Rctdata.Trhvn = rnull(Ds.Tables(0).Rows(0)("Trh_Vn"))
                ' TrhBrnm is set to an empty string rather than read, unlike TrhSupnm, which comes
                ' from su_nm.
                Rctdata.TrhBrnm = ""
                Rctdata.TrhSupnm = RnullS(Ds.Tables(0).Rows(0)("su_nm"))
                Rctdata.TrhAdd = rnull(Ds.Tables(0).Rows(0)("Trh_ADD"))
                ' TrhExists tells the caller whether Vn matched a header row; when it is False,
                ' the other fields keep their earlier values.
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            Dt = Ds2.Tables(0)
        Catch ex As Exception
            ' On error, Dt keeps whatever the caller passed in.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Public Sub GetRctAdj(ByRef Vn As Double, ByVal Rctdata As ClassVegGRct, ByVal Acbase As String, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetRctAdj(m_Constring, Vn, Acbase)
            ' Only the first table is handed back; Rctdata is not filled by this method.
            Dt = Ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

End Class
