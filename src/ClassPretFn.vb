' Handles purchase returns through one ClassServer per instance, passing the module-level
' m_Constring on each call. Insertdata and UpdatePurchaseReurn serialize a ClassPret to XML before
' sending it. GetTRct reads a header row back into a ClassPret and hands out the detail table. The
' remaining methods fetch a report table, stock rows or a voucher number.
Imports System.Xml.Serialization
Public Class ClassPretFn
    ''' <summary>
    ''' Created once per ClassPretFn, so all calls on one instance share this server object.
    ''' </summary>
    Dim Srv As New ClassServer
    Public Sub Insertdata(ByVal SpRctObj As ClassPret)
        Dim Retval As Double

        Dim StringWriter_Renamed As System.IO.StringWriter

        Dim XmlOutST As New System.Xml.Serialization.XmlSerializer(GetType(ClassPret))
        StringWriter_Renamed = New System.IO.StringWriter
        XmlOutST.Serialize(StringWriter_Renamed, SpRctObj)
        StringWriter_Renamed.Close()

        Retval = Srv.fbAddPret(StringWriter_Renamed.ToString, m_Constring)
        ' A return of 0 is treated as failure; any other value is kept as the voucher number and
        ' stored in Trhvn below.
        If Retval = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Trhvn = Retval
    End Sub
    Public Function RPT_BILL(ByVal Billno As String, ByVal Brcod As String) As DataTable
        Dim rpt As New DataSet
        Dim Ds_Rpt As New DataSet
        Dim dt As DataTable
        Try
            Ds_Rpt = Srv.fvRptPurchaseReturnDebitnote(m_Constring, Billno, Brcod, 1)
            dt = Ds_Rpt.Tables(0)

        Catch ex As Exception
            ' On any exception the caller gets Nothing rather than a message, so it must check for
            ' Nothing before using the table.
            dt = Nothing
        End Try
        Return dt
    End Function
    Public Function UpdatePurchaseReurn(ByVal SpRctObj As ClassPret) As String
        Dim Retval As String

        Dim StringWriter_Renamed As System.IO.StringWriter

        Dim XmlOutST As New System.Xml.Serialization.XmlSerializer(GetType(ClassPret))
        StringWriter_Renamed = New System.IO.StringWriter
        XmlOutST.Serialize(StringWriter_Renamed, SpRctObj)
        StringWriter_Renamed.Close()

        ' Sends the XML together with the logged-in user, m_IDecpos and m_Date formatted as
        ' year-month-day with dashes. The server's text is shown as is and also returned.
        Retval = Srv.fsUpdatePurchaseReturn(StringWriter_Renamed.ToString, m_Constring, m_LogedinUser, m_IDecpos, Format(m_Date, "yyyy-MM-dd").ToString)
        MessageBox.Show(Retval)
        Return Retval
    End Function


    Public Function GetVouno() As Double
        Dim Vn As Integer
        ' Vn is an Integer, so the server's value is converted to Integer before widening back to
        ' Double on return; a value outside the Integer range throws, and nothing here catches it.
        Vn = Srv.fDGetTpretVou(m_Constring)
        Return Vn

    End Function
    Public Sub GetStockshow(ByRef Code As String, ByVal Sup As String, ByRef Dt As DataTable)
        Dim Ds1 As New DataSet
        Try
            Ds1 = Srv.fvGetStockforPret(m_Constring, Code, Sup)
            Dt = Ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try
    End Sub
    Public Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassPret, ByRef Dt As DataTable)
        Dim ds11 As New DataSet
        Dim dtSet As New DataSet

        Try
            ' dtSet goes in empty and its first table is handed out as Dt after the header copy,
            ' whether or not a header row was found.
            ds11 = Srv.fvGetTpret(m_Constring, Vn, dtSet)
            If ds11.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(ds11.Tables(0).Rows(0).Item("Trh_brcod"))
                Rctdata.Trhbilldt = CDate(ds11.Tables(0).Rows(0).Item("Trh_bdt"))
                Rctdata.Trhbillno = RnullS(ds11.Tables(0).Rows(0).Item("Trh_rn"))
                Rctdata.Trhsucod = RnullS(ds11.Tables(0).Rows(0).Item("Trh_sup"))
                Rctdata.Trhtyp = CInt(rnull(ds11.Tables(0).Rows(0).Item("Trh_typ")))
                Rctdata.TrhFri = rnull(ds11.Tables(0).Rows(0).Item("Trh_FRI"))
                Rctdata.Odisper = rnull(ds11.Tables(0).Rows(0).Item("Trh_odis"))
                Rctdata.TrhExp = rnull(ds11.Tables(0).Rows(0).Item("Trh_exp"))
                Rctdata.TrhOrdNo = RnullS(ds11.Tables(0).Rows(0).Item("Trh_ordno"))
                Rctdata.Trhvn = rnull(ds11.Tables(0).Rows(0).Item("Trh_Vn"))
                Rctdata.TrhAdd = rnull(ds11.Tables(0).Rows(0).Item("Trh_add"))
                Rctdata.TrhTaxamt = rnull(ds11.Tables(0).Rows(0).Item("Trh_TAXAMT"))
                Rctdata.Trhless = rnull(ds11.Tables(0).Rows(0).Item("Trh_less"))
                Rctdata.TrhBrnm = ""
                Rctdata.TrhSupnm = RnullS(ds11.Tables(0).Rows(0).Item("su_nm"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            Dt = dtSet.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)

        End Try

    End Sub
End Class
