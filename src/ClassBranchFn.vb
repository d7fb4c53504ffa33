''' <summary>
''' Moves branch records between a ClassBranch object and a ClassServer created in the constructor.
''' Insertdata serializes the object to XML text and passes it with m_Constring to fbAddBrmas. It
''' shows "not added" on False and has no Try, so errors reach the caller. GetBrmas asks
''' fvGetBranchMas for Cucod and copies the first row's br_* columns into Brdata through RnullS for
''' text and rnull for numbers, then sets Cbrexist True. When no row comes back, or anything throws,
''' Cbrexist becomes False. Brdata is passed ByVal, but it is a reference, so the caller sees every
''' field assigned before an error.
''' </summary>
Public Class ClassBranchFn
    Dim Srv As ClassServer

    Public Sub New()

        Srv = New ClassServer

    End Sub
    Public Sub Insertdata(ByVal BrmasDataObj As ClassBranch)

        Dim xmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(ClassBranch))
        Dim writer As New System.IO.StringWriter()
        Dim blRes As Boolean
        xmlSerializer.Serialize(writer, BrmasDataObj)
        writer.Close()

        blRes = Srv.fbAddBrmas(writer.ToString, m_Constring)
        If blRes = False Then
            MessageBox.Show("not added")
        End If
    End Sub
    Public Sub GetBrmas(ByRef Cucod As String, ByVal Brdata As ClassBranch)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetBranchMas(m_Constring, Cucod)
            If Ds.Tables(0).Rows.Count > 0 Then
                Brdata.CbrCODE = RnullS(Ds.Tables(0).Rows(0).Item("br_cod"))
                Brdata.Cbrname = RnullS(Ds.Tables(0).Rows(0).Item("br_nm"))
                Brdata.Cbradd1 = RnullS(Ds.Tables(0).Rows(0).Item("br_ad1"))
                Brdata.Cbradd2 = RnullS(Ds.Tables(0).Rows(0).Item("br_ad2"))
                Brdata.Cbradd3 = RnullS(Ds.Tables(0).Rows(0).Item("br_ad3"))
                Brdata.Cbradd4 = RnullS(Ds.Tables(0).Rows(0).Item("br_ad4"))
                Brdata.Cbrphone = RnullS(Ds.Tables(0).Rows(0).Item("br_ph"))
                Brdata.Cbrcash = rnull(Ds.Tables(0).Rows(0).Item("br_cash"))
                Brdata.Cbrcr = rnull(Ds.Tables(0).Rows(0).Item("br_cr"))
                Brdata.Cbrins = rnull(Ds.Tables(0).Rows(0).Item("br_ins"))
                Brdata.Cbrper = rnull(Ds.Tables(0).Rows(0).Item("br_per"))
                Brdata.Cbrcomno = rnull(Ds.Tables(0).Rows(0).Item("br_comno"))
                Brdata.Cbrgrn = rnull(Ds.Tables(0).Rows(0).Item("br_grn"))
                Brdata.Cbrdbnt = rnull(Ds.Tables(0).Rows(0).Item("br_dbnt"))
                Brdata.Cbrcrnt = rnull(Ds.Tables(0).Rows(0).Item("br_crnt"))
                Brdata.Cbrdummy = rnull(Ds.Tables(0).Rows(0).Item("br_dummy"))
                Brdata.Cbradjno = rnull(Ds.Tables(0).Rows(0).Item("br_adjno"))
                Brdata.Cbrprv = rnull(Ds.Tables(0).Rows(0).Item("br_prv"))
                Brdata.Cbrprefix = RnullS(Ds.Tables(0).Rows(0).Item("br_prefix"))
                Brdata.Cbrdl1 = RnullS(Ds.Tables(0).Rows(0).Item("br_dl1"))
                Brdata.Cbrdl2 = RnullS(Ds.Tables(0).Rows(0).Item("br_dl2"))
                Brdata.Cbrdl3 = RnullS(Ds.Tables(0).Rows(0).Item("br_dl3"))
                Brdata.Cbrexist = True

            Else
                Brdata.Cbrexist = False
            End If
        Catch ex As Exception
            Brdata.Cbrexist = False
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try
    End Sub
 End Class
