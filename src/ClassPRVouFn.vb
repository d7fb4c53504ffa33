' Wraps ClassServer calls for a voucher and the hash-column rows linked to it. AddPRVou sends the
' voucher as an XML string, and GetPRVou copies the first returned row into a ClassPRVou and hands
' back a detail table. The remaining subs add, delete or fetch rows by voucher type, number and
' serial. Every call passes the module-level m_AcConstring, several also pass ComputerName, and
' the caller supplies the ClassServer each time rather than this class holding one. Failures
' appear as message boxes, except in AddPRVou and Get_Vou, where exceptions reach the caller.
Imports System.Data
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Public Class ClassPRVouFn
    ''' <summary>
    ''' Serializes the whole ClassPRVou with XmlSerializer, so each public read/write property
    ''' becomes an element of the string sent to fbAddPRVou along with Det. With no Try block,
    ''' serializer or server exceptions go to the caller, and only a False return is reported here.
    ''' </summary>
    Sub AddPRVou(ByVal tblDataObj As ClassPRVou, ByVal Det As String, ByVal Srv As ClassServer)

        Dim objXmlSer As New XmlSerializer(GetType(ClassPRVou))
        'Create the StringWriter object to collect the 
        'serialized XML 
        Dim objSw As New StringWriter
        'Serialize the object into the StringWriter object
        objXmlSer.Serialize(objSw, tblDataObj)
        'Close the string writer
        objSw.Close()


        Dim mb As Boolean
        mb = Srv.fbAddPRVou(objSw.ToString, Det, m_AcConstring, ComputerName)
        If mb = False Then
            MessageBox.Show("Not Saved")
        End If
    End Sub
    ''' <summary>
    ''' Fills Rctdata in place from the first row returned by fvGetPRVou. Dt is set to the first
    ''' table of ds1, the dataset passed into that call, so the detail rows come from ds1 and not
    ''' from ds. Dt is assigned whether or not a row was found. With no row, only VouExists changes
    ''' to False, and the other fields keep whatever Rctdata already held.
    ''' </summary>
    Sub GetPRVou(ByRef Vn As Double, ByVal Rctdata As ClassPRVou, _
ByRef Dt As DataTable, ByVal Srv As ClassServer)

        Dim ds As New DataSet
        Dim ds1 As New DataSet
        Dim dt1 As New DataSet
        Dim dr As DataRow
        Dim dss As New DataSet
        Try
            ds = Srv.fvGetPRVou(m_AcConstring, Vn, ds1, ComputerName)
            If ds.Tables(0).Rows.Count > 0 Then
                Rctdata.Accod = RnullS(ds.Tables(0).Rows(0)("le_cod"))
                Rctdata.Acnm = RnullS(ds.Tables(0).Rows(0)("ac_nm"))
                Rctdata.LeAmt = rnull(ds.Tables(0).Rows(0)("le_amt"))
                ' Bdt and LeCldt both come from le_cdt: Bdt through RnullS as text, and LeCldt as
                ' a date.
                Rctdata.Bdt = RnullS(ds.Tables(0).Rows(0)("le_cdt"))
                Rctdata.Ledt = ds.Tables(0).Rows(0)("le_dt")
                ' When le_cdt is null, LeCldt takes the le_dt value just stored in Ledt, so it is
                ' always given a value for a found row.
                If Not IsDBNull(ds.Tables(0).Rows(0)("le_cdt")) Then
                    Rctdata.LeCldt = rNullD(CDate(ds.Tables(0).Rows(0)("le_cdt")))
                Else
                    Rctdata.LeCldt = Rctdata.Ledt
                End If
                Rctdata.Leflg = RnullS(ds.Tables(0).Rows(0)("le_flg"))
                Rctdata.Brcod = RnullS(ds.Tables(0).Rows(0)("le_bc"))
                Rctdata.Nar = RnullS(ds.Tables(0).Rows(0)("na_nar"))
                Rctdata.Brnm = RnullS(ds.Tables(0).Rows(0)("br_nm"))
                Rctdata.Rc = RnullS(ds.Tables(0).Rows(0)("le_rc"))
                Rctdata.Lern = RnullS(ds.Tables(0).Rows(0)("le_rn"))

                Rctdata.VouExists = True
            Else
                Rctdata.VouExists = False
            End If
            Dt = ds1.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards one line to fbAddHashcol with a constant "2" as the last argument. Exceptions are
    ''' shown in a message box and the sub returns normally, so a caller cannot tell failure from
    ''' success.
    ''' </summary>
    Sub AddHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Comp As String, ByVal Sn As Integer, ByVal Bno As String, ByVal Bdate As Date, _
                   ByVal Amt As Double, ByVal Dis As Double, ByVal Dc As Double, ByVal Dr As Double, ByVal Cod As String, _
                   ByVal Srv As ClassServer)

        Try
            Dim mb As Boolean
            mb = Srv.fbAddHashcol(Vtyp, m_AcConstring, Vn, Comp, Sn, Bno, Bdate, Amt, Dis, Dc, Dr, Cod, "2")

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Identifies the row by voucher type, number and serial Sn, and passes ComputerName as well.
    ''' </summary>
    Sub DelHashcol(ByVal Vtyp As String, ByVal Vn As Double, ByVal Sn As Integer, ByVal Srv As ClassServer)

        Try
            Dim mb As Boolean
            mb = Srv.fbDeleteHashcol(m_AcConstring, Vtyp, Vn, ComputerName, Sn)

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' If the server call throws, Dt keeps the table the caller passed in, because it is assigned
    ''' only after the call succeeds.
    ''' </summary>
    Sub GetPbillshow(ByRef Vn As Double, ByVal Code As String, ByVal Bc As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetPPAYshow(m_AcConstring, Vn, Code, Bc, Vtyp)

            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Vtyp is passed before bdt and comp, in a different order from this sub's own parameter list.
    ''' </summary>
    Sub GetHashAdj(ByRef Vn As Double, ByVal Code As String, ByVal Bno As String, ByVal bdt As String, ByVal comp As String, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetHASHADJ(m_AcConstring, Vn, Code, Bno, Vtyp, bdt, comp)

            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    Sub GetHashcolgrid(ByRef Vn As Double, ByVal Sno As Integer, ByVal Vtyp As String, ByRef Dt As DataTable, ByVal Srv As ClassServer)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetHashColgrid(m_AcConstring, Vn, Vtyp, ComputerName, Sno)

            Dt = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the server's last voucher number as a Double. Unlike the subs above it has no Try
    ''' block, so a server error reaches the caller.
    ''' </summary>
    Function Get_Vou(ByVal Srv As ClassServer) As Double
        Get_Vou = Srv.fvGetLastPRVou(m_AcConstring)

    End Function

End Class
