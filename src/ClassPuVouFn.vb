' Moves purchase vouchers between a ClassPUVou object and ClassServer. AddPuVou turns the object
' into XML and sends it, with the detail string, to the server. GetPuVou copies the first header
' row the server returns into the object and hands the line table back through Dt. Get_Vou asks
' the server for the last voucher number. Every call uses the shared m_AcConstring, and the save
' and load calls also send ComputerName().
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassPuVouFn

    Public Sub AddPuVou(ByVal tblDataObj As ClassPUVou, ByVal Det As String, ByVal Srv As ClassServer)
        Dim bReturnValue As Boolean


        Dim serializer As New XmlSerializer(GetType(ClassPUVou))
        Dim stringWriter = New StringWriter()

        ' StringWriter keeps its text after Close, so ToString below still returns the whole XML.
        ' The element names come from ClassPUVou's public property names, so renaming a property
        ' changes what the server receives.
        serializer.Serialize(stringWriter, tblDataObj)
        stringWriter.Close()
        bReturnValue = Srv.fbAddPUVou(stringWriter.ToString, Det, m_AcConstring, ComputerName())

        ' Only a False result is reported to the user. An exception from serializing or from the
        ' server call is not caught here and goes to the caller.
        If bReturnValue = False Then
            MessageBox.Show("Not Saved")
        End If
    End Sub
    Public Sub GetPuVou(ByRef Vn As Double, ByVal Rctdata As ClassPUVou, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds As New DataSet, Ds2 As DataSet, Supdata As DataSet, DsMail As New DataSet
        Ds2 = New DataSet
        Supdata = New DataSet

        Try
            ' The server fills the header rows into the returned set and the voucher lines into
            ' Ds2. Only row 0 of the header table is read.
            Ds = Srv.fvGetPuVou(m_AcConstring, Vn, Ds2, ComputerName())


            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Accod = RnullS(Ds.Tables(0).Rows(0)("le_cod"))
                Rctdata.Acnm = RnullS(Ds.Tables(0).Rows(0)("ac_nm"))
                Rctdata.LeAmt = rnull(Ds.Tables(0).Rows(0)("le_amt"))
                ' A DataRow lookup falls back to a case-insensitive match, so le_Cdt reads the
                ' same le_cdt column that is tested below.
                Rctdata.Bdt = RnullS(Ds.Tables(0).Rows(0)("le_Cdt"))
                Rctdata.Ledt = CDate(Ds.Tables(0).Rows(0)("le_dt"))
                ' When le_cdt is null, LeCldt copies the voucher date set just above, so both
                ' branches leave LeCldt filled.
                If Not IsDBNull(Ds.Tables(0).Rows(0)("le_cdt")) Then
                    Rctdata.LeCldt = rNullD(CDate(Ds.Tables(0).Rows(0)("le_cdt")))
                Else
                    Rctdata.LeCldt = Rctdata.Ledt
                End If

                Rctdata.Leflg = RnullS(Ds.Tables(0).Rows(0)("le_flg"))
                Rctdata.Brcod = RnullS(Ds.Tables(0).Rows(0)("le_bc"))
                Rctdata.Nar = RnullS(Ds.Tables(0).Rows(0)("na_nar"))
                Rctdata.Brnm = RnullS(Ds.Tables(0).Rows(0)("br_nm"))
                Rctdata.Rc = RnullS(Ds.Tables(0).Rows(0)("le_rc"))
                Rctdata.Lern = RnullS(Ds.Tables(0).Rows(0)("le_rn"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If

            ' This runs whether or not a header row came back, so Dt can hold lines for a voucher
            ' marked as not existing. If Ds2 has no table, the catch shows the error and Dt keeps
            ' its old value.
            Dt = Ds2.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim Vn As Double
        Vn = Srv.fvGetLastPUVou(m_AcConstring)
        Return Vn
    End Function
End Class
