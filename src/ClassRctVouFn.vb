' Service calls for receipt vouchers and their linked bill adjustment lines. Each method takes the
' ClassServer to use and the shared m_AcConstring. AddRctVou sends a ClassRctVou as XML. GetRctVou
' loads a header into a ClassRctVou and the lines into Dt. Get_Vou returns the last voucher
' number. The Hashcol and bill methods add, delete and list adjustment rows keyed by voucher type,
' voucher number and serial. Several of them also pass ComputerName(), so the server can keep rows
' for each machine. Every lookup reports exceptions in a message box instead of raising them.
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassRctVouFn

    Public Sub AddRctVou(ByVal tblDataObj As ClassRctVou, ByVal Det As String, ByVal Srv As ClassServer)
        Dim bReturnValue As Boolean


        Dim serializer As New XmlSerializer(GetType(ClassRctVou))
        Dim stringWriter = New StringWriter()

        ' The element names come from ClassRctVou's public property names. StringWriter keeps its
        ' text after Close, so the ToString call that follows still returns the full XML.
        serializer.Serialize(stringWriter, tblDataObj)
        stringWriter.Close()
        bReturnValue = Srv.fbAddRctVou(stringWriter.ToString, Det, m_AcConstring, ComputerName())

        ' Only a False return is shown. An exception here propagates to the caller.
        If bReturnValue = False Then
            MessageBox.Show("Not Saved")
        End If
    End Sub
    Public Sub GetRctVou(ByRef Vn As Double, ByVal Rctdata As ClassRctVou, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds As New DataSet, Ds2 As DataSet, Supdata As DataSet, DsMail As New DataSet
        Ds2 = New DataSet
        Supdata = New DataSet

        Try
            Ds = Srv.fvGetRctVou(m_AcConstring, Vn, Ds2, ComputerName())


            If Ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Accod = RnullS(Ds.Tables(0).Rows(0)("le_cod"))
                Rctdata.Acnm = RnullS(Ds.Tables(0).Rows(0)("ac_nm"))
                Rctdata.LeAmt = rnull(Ds.Tables(0).Rows(0)("le_amt"))
                Rctdata.Remark = RnullS(Ds.Tables(0).Rows(0)("le_rem"))
                ' le_cdt is converted directly. A null there ends in the catch, with VouExists
                ' left as it was and Dt not assigned.
                Rctdata.LeCldt = CDate(Ds.Tables(0).Rows(0)("le_cdt"))
                Rctdata.Leflg = RnullS(Ds.Tables(0).Rows(0)("le_flg"))
                Rctdata.Brcod = RnullS(Ds.Tables(0).Rows(0)("le_bc"))
                Rctdata.Nar = RnullS(Ds.Tables(0).Rows(0)("na_nar"))
                Rctdata.Ledt = CDate(Ds.Tables(0).Rows(0)("le_dt"))
                Rctdata.Brnm = RnullS(Ds.Tables(0).Rows(0)("br_nm"))
                Rctdata.Rc = RnullS(Ds.Tables(0).Rows(0)("le_rc"))
                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If

            ' Set even when no header row matched. If Ds2 has no table, the catch shows the error
            ' and Dt is unchanged.
            Dt = Ds2.Tables(0)


        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Sub AddHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, ByVal Srv As ClassServer)

        Try
            Dim bReturnValue As Boolean
            ' The fixed "1" is the last argument passed to the server. The Boolean result is kept
            ' but not examined, so only an exception reaches the user.
            bReturnValue = Srv.fbAddHashcol(Vtyp, m_AcConstring, Vn, Comp, Sn, Bno, Bdate, Amt, Dis, Dc, Dr, Cod, "1")

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally

        End Try
    End Sub
    Public Sub DelHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Sn As Integer, ByVal Srv As ClassServer)

        Try
            Dim bReturnValue As Boolean
            ' Removes the row identified by voucher type, number, serial and this machine's name.
            ' As in AddHashcol, only an exception is shown.
            bReturnValue = Srv.fbDeleteHashcol(m_AcConstring, Vtyp, Vn, ComputerName(), Sn)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally

        End Try
    End Sub
    Public Sub GetHashAdj(ByRef Vn As Double, ByVal Code As String, ByVal Bno As String, ByVal bdt As String, ByVal comp As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds As New DataSet
        Try
            ' bdt travels as a string, unlike the Date that AddHashcol sends. Dt gets the first
            ' table of the result.
            Ds = Srv.fvGetHASHADJ(m_AcConstring, Vn, Code, Bno, Vtyp, bdt, comp)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally

        End Try
    End Sub

    Public Sub GetPbillshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds As DataSet
        Ds = New DataSet
        Try
            Ds = Srv.fvGetPBillshow(m_AcConstring, Vn, Code, Bc, Vtyp)
            ' If the server returns no table, the catch shows the error and Dt keeps its earlier
            ' contents.
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Sub GetHashcolgrid(ByRef Vn As Double, ByVal Sno As Integer, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim Ds As DataSet
        Ds = New DataSet
        Try

            ' Sends ComputerName(), matching the machine value used by DelHashcol, so the grid
            ' lists the rows kept for this computer.
            Ds = Srv.fvGetHashColgrid(m_AcConstring, Vn, Vtyp, ComputerName(), Sno)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        Finally
        End Try

    End Sub
    Public Function Get_Vou(ByVal Srv As ClassServer) As Double
        Dim Vn As Double
        Vn = Srv.fvGetLastRctVou(m_AcConstring)
        Return Vn
    End Function

End Class
