' Sends stock adjustment work to a ClassServer that each instance creates, using the global
' m_Constring except where a connection string is passed in. Addbatch and Insertdata serialize a
' ClassSpAdj to XML; the lookup methods return the first table of a DataSet or a single number;
' UpdateSpAdj takes a voucher number and returns the bill number through the passed object. Most
' errors are shown in a message box and swallowed, and the report functions then return Nothing.
Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.Xml.Serialization

Public Class ClassSpAdjFn
    Dim Srv As New ClassServer
    Public Sub Addbatch(ByVal SpRctObj As BrideMex.ClassSpAdj)


        Dim SpRctx = New XmlSerializer(GetType(ClassSpAdj))
        Dim textWriter = New System.IO.StringWriter()
        SpRctx.Serialize(textWriter, SpRctObj)
        textWriter.Close()
        ' m_Date, loaded by ClassSettingFn.GetSysc, goes to the server as yyyy-MM-dd text rather
        ' than a Date.
        Dim b As Boolean = Srv.fbAddbatch(textWriter.ToString(), m_Constring, Format(m_Date, "yyyy-MM-dd").ToString)
        If b = False Then MessageBox.Show("Not Added")
    End Sub
    Public Sub Insertdata(ByVal SpRctObj As BrideMex.ClassSpAdj)


        Dim SpRctx = New XmlSerializer(GetType(ClassSpAdj))
        Dim textWriter = New System.IO.StringWriter()
        SpRctx.Serialize(textWriter, SpRctObj)
        textWriter.Close()
        ' The server returns a number, with 0 meaning failure; it is written to Sbhvn even then,
        ' so Sbhvn reads 0 after a failed insert.
        Dim b As Double = Srv.fbAddSpAdjdet(textWriter.ToString(), m_Constring, SpRctObj.Spdet)
        If b = 0 Then MessageBox.Show("not added")
       SpRctObj.Sbhvn = b

    End Sub
    Public Function GetVouno() As Double

        Dim b As Double = Srv.fdGetSpAdjVou(m_Constring)
        Return b

    End Function
    Public Sub Get_Spstock(ByVal Spcod As String, ByVal Brcod As String, ByRef DT As DataTable)

        Dim DsTemp As New DataSet
        Try

            DsTemp = Srv.fvGetStockforADJ(m_Constring, Spcod, Brcod)
            DT = DsTemp.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' No Try in this function or in GetVouno, so server errors reach the caller.
    ''' </summary>
    Public Function Get_stockid(ByVal Spcod As String, ByVal Brcod As String, ByVal Id As Double) As Double


        Dim b As Double = Srv.fdGetStockID(m_Constring, Spcod, Brcod, Id)
        Return b

    End Function
    Public Sub GetSpAdjDet(ByRef Vn As Double, ByVal Rctdata As ClassSpAdj, ByRef Dt As DataTable)
        Dim Dsvan As New DataSet
        Dim DsTemp As New DataSet
        Try
            ' Dt below comes from DsTemp, the set handed to fvGetSpAdjTemp, not from the returned
            ' Dsvan, which supplies only the header row. If DsTemp has no table, Tables(0) throws
            ' and the catch shows the message.
            Dsvan = Srv.fvGetSpAdjTemp(m_Constring, Vn, DsTemp)


            If Dsvan.Tables(0).Rows.Count > 0 Then

                Rctdata.Sbhvn = rnull(Dsvan.Tables(0).Rows(0).Item("ah_vn"))
                Rctdata.Sbdt = Dsvan.Tables(0).Rows(0).Item("ah_dt")
                Rctdata.Sbhbc = RnullS(Dsvan.Tables(0).Rows(0).Item("ah_brcod"))
                Rctdata.SbhExists = True
            Else

                Rctdata.SbhExists = False
            End If
            Dt = DsTemp.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try


    End Sub
    Public Sub UpdateSpAdj(ByVal Vn As Double, ByVal Brcod As String, ByVal sCons As String, ByVal sUser As String, ByVal Billdata As ClassSpAdj, ByVal Autodate As Integer)

        Dim FnRetVan As String
        ' Uses the sCons argument rather than m_Constring, plus the global m_IDecpos; a result of
        ' "0" means failure.
        FnRetVan = Srv.fDUpdSpAdj(Vn, Brcod, sCons, sUser, m_IDecpos)
        If FnRetVan = "0" Then
            MessageBox.Show("Not Updated")
            Billdata.Billno = ""
        Else
            Billdata.Billno = LTrim(FnRetVan)

        End If
    End Sub
    Public Function RPT_SPAdj(ByVal Billno As String, ByVal Brcod As String) As DataTable
        Dim FnRtmpRct As New DataSet
        Try
            FnRtmpRct = Srv.fvRptSpAdj(m_Constring, Billno, Brcod)
            RPT_SPAdj = FnRtmpRct.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
            RPT_SPAdj = Nothing
        End Try


    End Function
    Public Function Get_SPAdjcopy(ByVal Brcod As String) As DataTable
        Dim FnRtmpRct As New DataSet
        Try
            FnRtmpRct = Srv.fvGETSpAdjCOPY(m_Constring, Brcod)
            Get_SPAdjcopy = FnRtmpRct.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
            Get_SPAdjcopy = Nothing
        End Try


    End Function
End Class
