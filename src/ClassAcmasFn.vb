''' <summary>
''' Connects ClassAcmas objects to a ClassServer instance that the constructor creates once and
''' every method shares; each server call passes m_AcConstring. GetAcmas copies the first returned
''' row into a ClassAcmas that the caller supplies, Isparent turns the server's integer into a
''' Boolean, and AddAcmas sends the object as XML. GetAcmas catches errors and shows them in a
''' message box, AddAcmas shows one only when the server reports failure, and Isparent has no
''' handling.
''' </summary>
Public Class ClassAcmasFn
    Dim Srv As ClassServer
    Public Sub New()

        Srv = New ClassServer
    End Sub
    Public Sub GetAcmas(ByRef Accod As String, ByVal Acdata As ClassAcmas)
        Dim Ds As New DataSet
        Try
            ' The result replaces the empty DataSet; if it is Nothing or has no tables, the next
            ' line throws and the catch marks the record missing.
            Ds = Srv.fvGetAcmas(m_AcConstring, Accod)
            If Ds.Tables(0).Rows.Count > 0 Then
                Acdata.Accod = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_cod"))))
                Acdata.AcGc = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_gc"))))
                Acdata.Acinv = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_inv"))))
                Acdata.Acnm = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_nm"))))
                Acdata.Acpl = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_pl"))))
                Acdata.Acseq = rnull((Ds.Tables(0).Rows(0).Item("ac_seq")))
                Acdata.Acsf = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_sf"))))
                Acdata.Actyp = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_typ"))))
                Acdata.Acuntyp = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ac_untyp"))))
                Acdata.Adad1 = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_ad1"))))
                Acdata.Adad2 = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_ad2"))))
                Acdata.Adad3 = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_ad3"))))
                Acdata.AdBank = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_bank"))))
                Acdata.AdBranch = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_branch"))))
                Acdata.Adcod = Trim(RnullS((Ds.Tables(0).Rows(0).Item("ad_cod"))))
                Acdata.Adcrllimit = rnull(Ds.Tables(0).Rows(0).Item("ad_crlimit"))
                ' A value outside Short range makes CShort throw OverflowException; the catch then
                ' sets Acexists False even though the properties above already hold the new row's
                ' values.
                Acdata.Adcrp = CShort(rnull(Ds.Tables(0).Rows(0).Item("ad_crp")))
                Acdata.Adrem = Trim(RnullS(Ds.Tables(0).Rows(0).Item("ad_rem")))
                Acdata.Acexists = True

            Else
                Acdata.Acexists = False
            End If
        Catch ex As Exception
            Acdata.Acexists = False
            MessageBox.Show((ex.Message + System.Environment.NewLine))
        End Try
    End Sub
    Public Function Isparent(ByVal Code1 As String, ByVal Code2 As String) As Boolean
        Dim flg As Integer
        flg = Srv.fiIsParent(m_AcConstring, Code1, Code2)
        ' Only exactly 1 means true; 0, -1 or any other value gives False.
        If flg = 1 Then Return True Else Return False
    End Function
    Public Sub AddAcmas(ByVal Dt As ClassAcmas)
        Dim Stxml As System.IO.StringWriter
        Dim Succ As Boolean
        Dim Ser As System.Xml.Serialization.XmlSerializer
        Ser = New System.Xml.Serialization.XmlSerializer(GetType(ClassAcmas))
        Stxml = New System.IO.StringWriter
        Ser.Serialize(Stxml, Dt)
        ' ToString after Close still returns the XML, because StringWriter keeps its text in a
        ' StringBuilder that Close does not clear.
        Stxml.Close()
        Succ = Srv.fbAddAcmas(m_AcConstring, Stxml.ToString)
        If Succ = False Then
            MessageBox.Show("not added")
        End If
    End Sub
End Class
