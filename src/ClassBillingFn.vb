' Wraps one ClassServer and passes m_Constring to every server call it makes. Lookup methods copy
' the first table of the returned DataSet into a ByRef DataTable, or copy its first row onto a
' ClassBilling, and show a message box when something throws. Update methods serialize a
' ClassBilling to XML text with XmlSerializer and send it with the formatted m_Date and
' m_LogedinUser. They then copy the leading characters of the server's reply into Billno.
' CancelBill and CancelSalesreturn read Salid and BillDate, which GetBillHead and GetSretHead set
' from the head row, so one of those lookups runs first.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassBillingFn


    ''' <summary>
    ''' Created once in the constructor and reused by every method; no method replaces it.
    ''' </summary>
    Dim Srv As ClassServer


    Public Sub New()

        Srv = New ClassServer

    End Sub

    ''' <summary>
    ''' Sets Dt to the first table from fvGetStockforbilling for Code, Opt and id. On any exception
    ''' it shows the message and Dt keeps its previous value. GetDeptHead, GetWritegrid,
    ''' GetWritegridSret, Getexchrate, GetOrdTemp and Getcurrency follow the same pattern with their
    ''' own server calls.
    ''' </summary>
    Public Sub GetStockshow(ByRef Code As String, ByVal Opt As Integer, ByRef Dt As DataTable, ByVal id As Double)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetStockforbilling(m_Constring, Code, Opt, id)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub

    Public Sub GetDeptHead(ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetDeptSales(m_Constring)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub

    Public Sub GetWritegrid(ByRef Code As String, ByVal Stid As Double, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetWritegridbill(m_Constring, Code, Stid)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Same as GetWritegrid, but the rows come from fvGetWritegridsret.
    ''' </summary>
    Public Sub GetWritegridSret(ByRef Code As String, ByVal Stid As Double, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetWritegridsret(m_Constring, Code, Stid)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub
    Public Sub Getexchrate(ByVal Id As Double, ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetExchange(m_Constring, Id)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Returns the server's value unchanged. Only 0 is treated as failure, and that 0 is still
    ''' returned after the message so callers can test it.
    ''' </summary>
    Public Function AddPAYMENT(ByVal No As String, ByVal Amt As Double, ByVal Cod As String, ByVal Usr As String) As Double
        AddPAYMENT = Srv.fbAddPayFROMBILL(No, Amt, m_Constring, Cod, Usr)
        If AddPAYMENT = 0 Then
            MessageBox.Show("Not Added")
        End If
    End Function
    ''' <summary>
    ''' Sends the whole ClassBilling as XML. There is no Try here, so serializer or server
    ''' exceptions reach the caller and ErrMsg is not assigned.
    ''' </summary>
    Public Sub UpdateBill(ByRef SpRctObj As ClassBilling, ByRef ErrMsg As String)

        Dim xmlSerializer As New XmlSerializer(GetType(ClassBilling))
        Dim writer As New StringWriter()
        xmlSerializer.Serialize(writer, SpRctObj)
        writer.Close()

        ' The date goes as text in a fixed year-month-day pattern. The two procedure names are
        ' prefixed with m_mthbase, so they resolve as database.dbo.procedure names.
        ErrMsg = Srv.fsUpdateBill(writer.ToString, m_Constring, Format(m_Date, "yyyy-MM-dd").ToString, m_LogedinUser, m_IDecpos, m_mthbase & ".dbo.get_svvou", m_mthbase & ".dbo.add_ledger")
        ' Billno takes the first 25 characters of the reply without trimming; a reply shorter than
        ' 25 characters is taken whole.
        SpRctObj.Billno = Mid(ErrMsg, 1, 25)

    End Sub
    ''' <summary>
    ''' Returns "OK" or "Not Ok" from the server's Boolean, or Err.Description if serializing or the
    ''' call throws, so callers must compare these exact strings.
    ''' </summary>
    Public Function UpdateHD(ByRef SpRctObj As ClassBilling) As String

        Dim xmlSerializer As New XmlSerializer(GetType(ClassBilling))
        Dim writer As New StringWriter()
        Dim blRes As Boolean
        Try
            xmlSerializer.Serialize(writer, SpRctObj)
            writer.Close()

            blRes = Srv.fsUpdateHD(writer.ToString, m_Constring, Format(m_Date, "yyyy-MM-dd").ToString, m_LogedinUser)
            If blRes Then
                UpdateHD = "OK"
            Else
                UpdateHD = "Not Ok"
            End If

        Catch ex As Exception
            ' Inside a Catch block VB fills the Err object from the caught exception, so this is
            ' the same text as ex.Message.
            UpdateHD = Err.Description
        End Try


    End Function
    Public Sub UpdateSalesreturn(ByRef SpRctObj As ClassBilling, ByRef ErrMsg As String)

        Dim xmlSerializer As New XmlSerializer(GetType(ClassBilling))
        Dim writer As New StringWriter()
        xmlSerializer.Serialize(writer, SpRctObj)
        writer.Close()

        ErrMsg = Srv.fsUpdateSalesreturn(writer.ToString, m_Constring, Format(m_Date, "yyyy-MM-dd").ToString, m_LogedinUser, m_IDecpos)
        ' Unlike UpdateBill, the 25 characters are trimmed, so a short number padded with spaces
        ' comes back as just that number.
        SpRctObj.Billno = Trim(Mid(ErrMsg, 1, 25))

    End Sub
    Public Sub UpdateStoreBill(ByRef SpRctObj As ClassBilling, ByRef ErrMsg As String)

        Dim xmlSerializer As New XmlSerializer(GetType(ClassBilling))
        Dim writer As New StringWriter()
        xmlSerializer.Serialize(writer, SpRctObj)
        writer.Close()

        ErrMsg = Srv.fsUpdateStoreBill(writer.ToString, m_Constring, Format(m_Date, "yyyy-MM-dd").ToString, m_LogedinUser, m_IDecpos)
        ' Val reads only the leading number of the first 10 characters: "0000000045" gives 45, and
        ' text that starts with no digits gives 0.
        SpRctObj.Billno = Val(Mid(ErrMsg, 1, 10))

    End Sub
    Public Sub GetOrdTemp(ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetOrdTemp(m_Constring)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub
    Public Sub Getcurrency(ByRef Dt As DataTable)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetCurrency(m_Constring)
            Dt = Ds.Tables(0)

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)

        End Try
    End Sub

    ''' <summary>
    ''' Writes the number fDGetBillno returns for sep, Typ and Brcod into Billdata.Billno; on error
    ''' Billno is left as it was.
    ''' </summary>
    Public Sub GetBillno(ByVal sep As Integer, ByVal Typ As Integer, ByVal Brcod As String, ByRef Billdata As ClassBilling)
        Try
            Billdata.Billno = Srv.fDGetBillno(m_Constring, sep, Typ, Brcod)
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the server's converted amount for Code and Baseamt into Billdata.Curamt; on error
    ''' Curamt keeps its old value.
    ''' </summary>
    Public Sub CunvertCurrency(ByVal Code As String, ByVal Baseamt As Double, ByRef Billdata As ClassBilling)
        Try
            Billdata.Curamt = Srv.fDGetCurrencyAmt(m_Constring, Code, Baseamt)
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first report table, or Nothing on any exception with no message, so callers must
    ''' check for Nothing. RPT_SALESRETURN and RPT_BILLPAY behave the same way.
    ''' </summary>
    Public Function RPT_BILL(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataTable

        Dim Ds1 As New DataSet
        Dim Ds As New DataSet
        Try
            Ds1 = Srv.fvRptbill(m_Constring, Billno, Brcod, Typ)
            RPT_BILL = Ds1.Tables(0)
        Catch ex As Exception
            RPT_BILL = Nothing
        End Try

    End Function
    Public Function RPT_SALESRETURN(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataTable

        Dim Ds1 As New DataSet
        Dim Ds As New DataSet
        Try
            Ds1 = Srv.fvRptSalesreturn(m_Constring, Billno, Brcod, Typ)
            RPT_SALESRETURN = Ds1.Tables(0)
        Catch ex As Exception
            RPT_SALESRETURN = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns sh_amt from the first row only, or 0 when no row comes back.
    ''' </summary>
    Public Function GET_SALESRETURNFORADJUST(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As Double

        Dim Ds1 As New DataSet
        Dim ln As Double
        ln = 0
        Try
            Ds1 = Srv.fvGetSrtForAdjust(m_Constring, Billno, Brcod, Typ)
            If Ds1.Tables(0).Rows.Count > 0 Then
                ln = rnull(Ds1.Tables(0).Rows(0).Item("sh_amt"))
            Else
                ln = 0
            End If
            GET_SALESRETURNFORADJUST = ln

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
            ' Every statement that can throw runs before ln gets a non-zero value, so this path
            ' returns 0.
            GET_SALESRETURNFORADJUST = ln
        End Try

    End Function
    ''' <summary>
    ''' Same as GET_SALESRETURNFORADJUST, but the amount comes from fvGetREDEEMEDForAdjust.
    ''' </summary>
    Public Function GET_REDEEMEDFORADJUST(ByVal Billno As String, ByVal Brcod As String, ByVal OPt As Integer) As Double

        Dim Ds1 As New DataSet
        Dim ln As Double
        ln = 0
        Try
            Ds1 = Srv.fvGetREDEEMEDForAdjust(m_Constring, Billno, Brcod, OPt)
            If Ds1.Tables(0).Rows.Count > 0 Then
                ln = rnull(Ds1.Tables(0).Rows(0).Item("sh_amt"))
            Else
                ln = 0
            End If
            GET_REDEEMEDFORADJUST = ln

        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
            GET_REDEEMEDFORADJUST = ln
        End Try

    End Function
    Public Function RPT_BILLPAY(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataTable

        Dim Ds1 As New DataSet
        Dim Ds As New DataSet
        Try
            Ds1 = Srv.fvRptbill_Pay(m_Constring, Billno, Brcod, Typ)
            RPT_BILLPAY = Ds1.Tables(0)
        Catch ex As Exception
            RPT_BILLPAY = Nothing
        End Try

    End Function
    ''' <summary>
    ''' The key is the Billno, Billtype and Brcod already set on Billdata, so set them first. Netamt
    ''' is sh_amt - sh_disamt + sh_tax: for example 1000 - 50 + 90 = 1040. On an exception
    ''' BillExists is not changed.
    ''' </summary>
    Public Sub GetBillHead(ByRef Billdata As ClassBilling)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetBillHead(m_Constring, Billdata.Billno, Billdata.Billtype, Billdata.Brcod)
            If Ds.Tables(0).Rows.Count > 0 Then
                Billdata.Netamt = rnull(Ds.Tables(0).Rows(0).Item("sh_amt")) - rnull(Ds.Tables(0).Rows(0).Item("sh_disamt")) + rnull(Ds.Tables(0).Rows(0).Item("sh_tax"))
                Billdata.BillDate = rNullD(Ds.Tables(0).Rows(0).Item("sh_dt"))
                Billdata.Salid = rnull(Ds.Tables(0).Rows(0).Item("sh_id"))
                Billdata.BillExists = True

            Else
                Billdata.BillExists = False

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Same steps and net-amount rule as GetBillHead, but reads the head row from fvGetSretHead.
    ''' </summary>
    Public Sub GetSretHead(ByRef Billdata As ClassBilling)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetSretHead(m_Constring, Billdata.Billno, Billdata.Billtype, Billdata.Brcod)
            If Ds.Tables(0).Rows.Count > 0 Then
                Billdata.Netamt = rnull(Ds.Tables(0).Rows(0).Item("sh_amt")) - rnull(Ds.Tables(0).Rows(0).Item("sh_disamt")) + rnull(Ds.Tables(0).Rows(0).Item("sh_tax"))
                Billdata.BillDate = rNullD(Ds.Tables(0).Rows(0).Item("sh_dt"))
                Billdata.Salid = rnull(Ds.Tables(0).Rows(0).Item("sh_id"))
                Billdata.BillExists = True

            Else
                Billdata.BillExists = False

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Here Netamt is cr_amt taken directly, with no discount or tax applied, and Cuname is filled
    ''' as well.
    ''' </summary>
    Public Sub GetHdBalance(ByVal Billno As String, ByVal Usr As String, ByRef Billdata As ClassBilling)
        Dim Ds As New DataSet
        Try
            Ds = Srv.fvGetHdBalance(m_Constring, Billno, Usr)
            If Ds.Tables(0).Rows.Count > 0 Then
                Billdata.Netamt = rnull(Ds.Tables(0).Rows(0).Item("cr_amt"))
                Billdata.Cuname = RnullS(Ds.Tables(0).Rows(0).Item("sh_name"))
                Billdata.Salid = rnull(Ds.Tables(0).Rows(0).Item("sh_id"))
                Billdata.BillExists = True

            Else
                Billdata.BillExists = False

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Salid and BillDate come from GetBillHead, so call it and check BillExists first. Returns the
    ''' server's text unchanged; there is no Try, so exceptions reach the caller.
    ''' </summary>
    Public Function CancelBill(ByVal Billdata As ClassBilling, ByVal Usr As String) As String

        CancelBill = Srv.fsCancelBill(m_Constring, Billdata.Billno, Billdata.Billtype, Billdata.Brcod, Usr, Billdata.Salid, Format(Billdata.BillDate, "yyyy-MM-dd"), m_mthbase & ".dbo.")

    End Function
    Public Function CancelSalesreturn(ByVal Billdata As ClassBilling, ByVal Usr As String) As String

        ' Unlike CancelBill, no m_mthbase prefix is sent; Salid and BillDate normally come from
        ' GetSretHead.
        CancelSalesreturn = Srv.fsCancelSalesReturn(m_Constring, Billdata.Billno, Billdata.Billtype, Billdata.Brcod, Usr, Billdata.Salid, Format(Billdata.BillDate, "yyyy-MM-dd"))


    End Function
 
    ''' <summary>
    ''' A False result shows "Not added"; an exception shows its message instead.
    ''' </summary>
    Public Sub ADDtask(ByVal Det As String)
        Try
            Dim Blres As Boolean = Srv.fbADDtask(Det, m_Constring)
            If Blres = False Then
                MsgBox("Not added")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine)
        End Try
    End Sub

End Class
