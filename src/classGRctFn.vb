' Moves ClassGRct purchase records between this client and ClassServer, using m_Constring. Saves
' and updates all follow one path: serialize the record with XmlSerializer, send the XML with
' context such as the logged-in user, m_IDecpos or a date, and act on the reply. The reply is
' either a new voucher number written back into Trhvn, or a status string that is shown and then
' returned. Lookups fill a ClassGRct from the first header row, set TrhExists, and return the
' detail rows through a ByRef DataTable. Errors inside lookups become message boxes rather than
' exceptions.
Imports System.IO
Imports System.Xml.Serialization
Imports Excel = Microsoft.Office.Interop.Excel
Public Class ClassGRctFn
    Private Srv As ClassServer = New ClassServer

    ''' <summary>
    ''' AcctempDs is passed to the server, and its first table is returned through Dt whether or not
    ''' a header row was found. If that dataset has no table, the indexing throws, the catch shows
    ''' the message, and Dt is left unchanged.
    ''' </summary>
    Sub GetTOp(ByRef Vn As Double, ByVal Rctdata As ClassGRct, ByRef Dt As DataTable)
        Dim Ds1, AcctempDs As New DataSet

        Try
            Ds1 = Srv.fvGetTOp(m_Constring, Vn, AcctempDs)
            If Ds1.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds1.Tables(0).Rows(0).Item("Trh_brcod"))
                Rctdata.TrhBrnm = ""
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            Dt = AcctempDs.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Function UpdateOP(ByVal SpRctObj As ClassGRct) As String
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGRct))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()
        Dim str As String
        ' m_Date is sent as text in yyyy-MM-dd form. The server's reply is both shown to the user
        ' and returned.
        str = Srv.fsUpdateOp(xmlString.ToString, m_Constring, m_LogedinUser, Format(m_Date, "yyyy-MM-dd").ToString)
        MessageBox.Show(str)
        Return str
    End Function

    Sub InsertdataOp(ByVal SpRctObj As ClassGRct)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGRct))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()

        ' The server replies with the new voucher number, and 0 means nothing was added. The reply
        ' is copied into Trhvn even when it is 0.
        Dim Willback As Double
        Willback = Srv.fbAddOp(xmlString.ToString, m_Constring)
        If Willback = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Trhvn = Willback
    End Sub

    ''' <summary>
    ''' The reply is converted with CInt before it is returned as a Double, so fractions are rounded
    ''' half to even: 12.5 becomes 12 and 13.5 becomes 14.
    ''' </summary>
    Function GetOpVouno() As Double
        Dim Vn As Integer
        Vn = CInt(Srv.fDGetTOpVou(m_Constring))
        Return Vn
    End Function

    ''' <summary>
    ''' This works the same way as InsertdataOp but saves through fbAddRct.
    ''' </summary>
    Sub Insertdata(ByVal SpRctObj As ClassGRct)
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGRct))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()

        Dim Willback As Double
        Willback = Srv.fbAddRct(xmlString.ToString, m_Constring)
        If Willback = 0 Then
            MessageBox.Show("not added")
        End If
        SpRctObj.Trhvn = Willback
    End Sub
    Sub GetAcctemp(ByRef Vn As Double, ByVal Acbase As String, ByRef Dt As DataTable)
        Dim Ds1, Ds4 As New DataSet

        Try
            ' Only the first table of Ds4 reaches the caller, through Dt.
            Ds1 = Srv.fvGetacctemp(m_Constring, Vn, m_mthbase, Ds4)
            Dt = Ds4.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Function UpdatePurchase(ByVal SpRctObj As ClassGRct) As String
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGRct))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()
        Dim str As String
        ' Two three-part object names are built from m_mthbase. If m_mthbase were "acc", the names
        ' would be "acc.dbo.get_puvou" and "acc.dbo.add_ledger".
        str = Srv.fsUpdatePurchase(xmlString.ToString, m_Constring, m_LogedinUser, m_IDecpos, Format(m_Date, "yyyy-MM-dd").ToString, m_mthbase & ".dbo.get_puvou", _
                                   m_mthbase & ".dbo.add_ledger")
        MessageBox.Show(str)
        Return str
    End Function
    ''' <summary>
    ''' Unlike UpdatePurchase, this takes the date from the caller's Dt string exactly as given, not
    ''' from m_Date, and sends no m_mthbase names.
    ''' </summary>
    Function UpdateDumPurchase(ByVal SpRctObj As ClassGRct, ByVal Dt As String) As String
        Dim Serialiser As XmlSerializer
        Dim xmlString As StringWriter
        Serialiser = New XmlSerializer(GetType(ClassGRct))
        xmlString = New StringWriter
        Serialiser.Serialize(xmlString, SpRctObj)
        xmlString.Close()
        Dim str As String
        str = Srv.fsUpdateDUMPurchase(xmlString.ToString, m_Constring, m_LogedinUser, m_IDecpos, Dt)
        MessageBox.Show(str)
        Return str
    End Function

    Sub UpdateAddadhoctemp(ByVal Vno As Double, ByVal Stid As Double, ByVal Slno As Integer)
        Dim Willback As Boolean
        ' The server receives the arguments in the order Vno, Slno, Stid, which is not the order
        ' of this method's parameters.
        Willback = Srv.fbAddAdhocktemp(m_Constring, Vno, Slno, Stid)
    End Sub

    Function GetVouno() As Double
        Dim Vn As Integer
        ' CInt rounds the reply here in the same way as in GetOpVouno.
        Vn = CInt(Srv.fDGetTRctVou(m_Constring))
        Return Vn
    End Function

    Sub GetTRct(ByRef Vn As Double, ByVal Rctdata As ClassGRct, ByRef Dt As DataTable)
        Dim Ds1, TRctempDs As New DataSet

        Try
            Ds1 = Srv.fvGetTRct(m_Constring, Vn, TRctempDs)
            If Ds1.Tables(0).Rows.Count > 0 Then
                Rctdata.Trhbc = RnullS(Ds1.Tables(0).Rows(0).Item("Trh_brcod"))
                ' Trh_bdt is converted with CDate directly rather than through rnull. A null in
                ' that column throws, and the catch then shows the message after the earlier
                ' fields are set but before TrhExists and Dt are.
                Rctdata.Trhbilldt = CDate(Ds1.Tables(0).Rows(0).Item("Trh_bdt"))
                Rctdata.Trhbillno = RnullS(Ds1.Tables(0).Rows(0).Item("Trh_rn"))
                Rctdata.Trhsucod = RnullS(Ds1.Tables(0).Rows(0).Item("Trh_sup"))
                Rctdata.Trhtyp = CInt(rnull(Ds1.Tables(0).Rows(0).Item("Trh_typ")))
                Rctdata.TrhFri = rnull(Ds1.Tables(0).Rows(0).Item("Trh_FRI"))
                Rctdata.Odisper = rnull(Ds1.Tables(0).Rows(0).Item("Trh_odis"))
                Rctdata.TrhExp = rnull(Ds1.Tables(0).Rows(0).Item("Trh_exp"))
                Rctdata.TrhOrdNo = RnullS(Ds1.Tables(0).Rows(0).Item("Trh_ordno"))
                Rctdata.Trhvn = rnull(Ds1.Tables(0).Rows(0).Item("Trh_Vn"))
                Rctdata.TrhAdd = rnull(Ds1.Tables(0).Rows(0).Item("Trh_add"))
                Rctdata.TrhTaxamt = rnull(Ds1.Tables(0).Rows(0).Item("Trh_TAXAMT"))
                Rctdata.Trhless = rnull(Ds1.Tables(0).Rows(0).Item("Trh_less"))
                Rctdata.TrhBrnm = ""
                Rctdata.TrhSupnm = RnullS(Ds1.Tables(0).Rows(0).Item("su_nm"))
                Rctdata.TrhExists = True
            Else
                Rctdata.TrhExists = False
            End If
            Dt = TRctempDs.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Returns st_vn from the first row that matches the supplier, bill number and bill date, or 0
    ''' when no row matches. Note that the server call takes Bdt before Billno.
    ''' </summary>
    Function CheckDuplicate(ByVal Sup As String, ByVal Billno As String, ByVal Bdt As String) As Double
        Dim Ds1 As New DataSet
        Try
            Ds1 = Srv.fvCHECKDUPPURCHASE(m_Constring, Sup, Bdt, Billno)
            If Ds1.Tables(0).Rows.Count > 0 Then
                CheckDuplicate = rnull(Ds1.Tables(0).Rows(0).Item("st_vn"))
            Else
                CheckDuplicate = 0
            End If
        Catch ex As Exception
            ' The function result is never assigned on this path, so an exception also returns 0,
            ' the same as no duplicate.
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Function
    Sub GetRctAdj(ByRef Vn As Double, ByVal Rctdata As ClassGRct, ByVal Acbase As String, ByRef Dt As DataTable)
        Dim Ds1 As New DataSet

        Try
            ' Acbase goes straight to the server, and only the first table of the reply is
            ' returned through Dt.
            Ds1 = Srv.fvGetRctAdj(m_Constring, Vn, Acbase)
            Dt = Ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub


End Class
