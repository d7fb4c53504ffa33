' Saves, loads and deletes tax master records through the ClassServer held in the private Srv
' field, using the module-level m_Constring on each call. Insertdata serializes a ClassPTxmas to
' XML and sends it in one call. GetPTxMas copies the first returned row back into the caller's
' ClassPTxmas and sets Txexists. DeleteData turns the server's integer result into a Boolean.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO



Public Class ClassPTxMasFn

    ''' <summary>
    ''' No Try block here, so serialization or server exceptions go to the caller, and a False
    ''' return only shows a message.
    ''' </summary>
    Public Sub Insertdata(ByVal TxDataObj As ClassPTxmas)

        Dim objXmlSer As New XmlSerializer(GetType(ClassPTxmas))
        'Create the StringWriter object to collect the 
        'serialized XML 
        Dim objSw As New StringWriter
        'Serialize the object into the StringWriter object
        objXmlSer.Serialize(objSw, TxDataObj)
        'Close the string writer
        objSw.Close()


        Dim mb As Boolean
        mb = Srv.fbAddPTxmas(objSw.ToString, m_Constring)
        If mb = False Then
            MessageBox.Show("not added")
        End If

    End Sub
    ''' <summary>
    ''' Txcod is ByRef but is not changed, and TxCod on Txdata is not set from the row. The first
    ''' four account codes are copied as returned, while each GST account field below is also
    ''' trimmed of leading and trailing spaces. With no row, only Txexists changes and the other
    ''' fields keep their earlier values.
    ''' </summary>
    Public Sub GetPTxMas(ByRef Txcod As Double, ByVal Txdata As ClassPTxmas)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetPTxmas(m_Constring, Txcod)
            If ds.Tables(0).Rows.Count > 0 Then
                Txdata.Txnm = RnullS(ds.Tables(0).Rows(0)("tx_des"))
                Txdata.Txper = rnull(ds.Tables(0).Rows(0)("tx_per"))
                Txdata.Txsacod = RnullS(ds.Tables(0).Rows(0)("tx_sac"))
                Txdata.TxSrcod = RnullS(ds.Tables(0).Rows(0)("tx_srac"))
                Txdata.TxPucod = RnullS(ds.Tables(0).Rows(0)("tx_puac"))
                Txdata.TxPrcod = RnullS(ds.Tables(0).Rows(0)("tx_prac"))
                Txdata.Sgstac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_sgstac")))
                Txdata.Cgstac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_cgstac")))
                Txdata.SgstPuac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_sgstpuac")))
                Txdata.CgstPUac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_cgstpuac")))
                Txdata.SgstPrac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_sgstprac")))
                Txdata.CgstPrac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_cgstprac")))
                Txdata.IgstSaAc = Trim(RnullS(ds.Tables(0).Rows(0)("tx_igstsac")))
                Txdata.IgstPUac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_igstpuac")))
                Txdata.Igstsrac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_igstsrac")))
                Txdata.IgstPrAC = Trim(RnullS(ds.Tables(0).Rows(0)("tx_igstprac")))
                Txdata.Igstac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_igstac")))
                Txdata.IgstSrstac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_srigstac")))
                Txdata.IgstPUStac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_puigstac")))
                Txdata.IgstPrStac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_prigstac")))

                Txdata.SgstSrac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_sgstsrac")))
                Txdata.CgstSrac = Trim(RnullS(ds.Tables(0).Rows(0)("tx_cgstsrac")))

                Txdata.Txexists = True
            Else
                Txdata.Txexists = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Although it is declared after the methods, this field initializer runs when each instance is
    ''' created, before any method can be called, so all three methods share one ClassServer.
    ''' </summary>
    Private Srv As New ClassServer
    ''' <summary>
    ''' Returns True only when fiDeletePTxmas returns exactly 1; a result of 0 or 2 both give False.
    ''' </summary>
    Public Function DeleteData(ByVal TxCod As Double) As Boolean

        Dim ld As Integer
        ld = Srv.fiDeletePTxmas(m_Constring, TxCod)
        If ld = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
