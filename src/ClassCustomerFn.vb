' Wraps the ClassServer calls for customer records, all with m_Constring and one ClassServer per
' instance. Insertdata serializes a ClassCustomer to XML for fbAddCusmas. GetCusmas looks a
' customer up either by Mob or by code and type, then copies the first row into a caller-supplied
' ClassCustomer. DeleteData reports success only on a result of 1. The remaining methods pass
' their arguments to the service and return its answer, and RPT_Redeem turns any failure into
' Nothing.
Imports System.Xml.Serialization
Imports System.IO

Public Class ClassCustomerFn
    Dim Srv As New ClassServer 'FOR CALLING SERVICE FUNCTIONS
    Public Sub Insertdata(ByVal CusmasDataObj As ClassCustomer)
        Dim bRet As Boolean
        Dim xmlSer As XmlSerializer = New XmlSerializer(GetType(ClassCustomer))
        Dim memStream As StringWriter = New StringWriter()
        xmlSer.Serialize(memStream, CusmasDataObj)
        memStream.Close()
        bRet = Srv.fbAddCusmas(memStream.ToString, m_Constring)
        ' A False result only shows a message; exceptions from serialization or from the service
        ' call go to the caller.
        If bRet = False Then MessageBox.Show("not added")
    End Sub
    Public Function GETNEWCODE() As String
        GETNEWCODE = Srv.fSGetNewCUcode(m_Constring)
    End Function
    ''' <summary>
    ''' Both optional filters default to empty, and a non-empty Mob takes priority. With Mob set to
    ''' "123" and Cucod set to "C1", the search uses only "123", and Cucod and Type are ignored.
    ''' Cucod is ByRef but is only read.
    ''' </summary>
    Public Sub GetCusmas(ByRef Cucod As String, ByVal Cusdata As ClassCustomer, Optional ByVal Type As String = "", Optional ByVal Mob As String = "")
        Dim DsCusMas As New DataSet
        Try
            If Mob <> "" Then
                DsCusMas = Srv.fvGetCusmasMob(m_Constring, Mob)
            Else

                DsCusMas = Srv.fvGetCusmas(m_Constring, Cucod, Type)
            End If
            If DsCusMas.Tables(0).Rows.Count > 0 Then

                ' Only the first row is read, and each string column is passed through RnullS and
                ' then trimmed.
                Cusdata.Cucode = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_code")))

                ' If rnull yields a fractional number, CInt rounds half to even, so 2.5 becomes 2
                ' and 3.5 becomes 4; CuType and Ftyp therefore always hold whole numbers.
                Cusdata.CuType = CInt(rnull(DsCusMas.Tables(0).Rows(0).Item("cu_Btyp")))
                Cusdata.CuNM = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_name")))
                Cusdata.CuAD3 = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_ad3")))
                Cusdata.CuAd1 = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_ad1")))
                Cusdata.Cuad2 = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_ad2")))
                Cusdata.CuIdno = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_idno")))
                Cusdata.CuFax = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_fax")))
                Cusdata.CuTin = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_tin")))
                Cusdata.CuEMAIL = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_email")))
                Cusdata.CuPHONE = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_ph")))
                Cusdata.CuMob = Trim(RnullS(DsCusMas.Tables(0).Rows(0).Item("cu_mobile")))
                Cusdata.CuInvLimit = rnull(DsCusMas.Tables(0).Rows(0).Item("Cu_Lim"))
                Cusdata.CuPoint = rnull(DsCusMas.Tables(0).Rows(0).Item("Cu_point"))
                Cusdata.Ftyp = CInt(rnull(DsCusMas.Tables(0).Rows(0).Item("Cu_ftyp")))
                Cusdata.Cuexists = True
            Else
                ' When no row comes back, every other field of Cusdata keeps its previous value.
                Cusdata.Cuexists = False
            End If
        Catch ex As Exception
            ' A Nothing Cusdata is itself one way to land in this Catch, and the check stops the
            ' Catch from throwing a second time.
            If Cusdata IsNot Nothing Then Cusdata.Cuexists = False
            MessageBox.Show(ex.Message & Environment.NewLine)
        End Try
    End Sub

    Public Function DeleteData(ByVal Cucod As String) As Boolean
        Dim iRetValue As Int32
        iRetValue = Srv.fiDeleteCusmas(m_Constring, Cucod)
        If iRetValue = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GetBarcode(ByVal code As String) As String
        Return Srv.FsGetCusBarcode(m_Constring, code)
    End Function
    ''' <summary>
    ''' The arguments are reordered for the service: the user from m_LogedinUser comes first, then
    ''' Code, Amt, Point and Opt. This call and the method's own signature must be kept in step.
    ''' </summary>
    Public Function UpdateRedeem(ByVal Point As Double, ByVal Opt As Integer, ByVal Amt As Double, ByVal Code As String) As Double
        Return Srv.fsUpdateRedeem(m_Constring, m_LogedinUser, Code, Amt, Point, Opt)
    End Function
    ''' <summary>
    ''' Any exception, a missing table included, yields Nothing with no message, so callers must
    ''' test for Nothing before using the result.
    ''' </summary>
    Public Function RPT_Redeem(ByVal Billno As String, ByVal Brcod As String, ByVal Typ As Integer) As DataTable
        Dim ds As New DataSet
        Try
            ds = Srv.fvRptRedeem(m_Constring, Billno, Brcod, Typ)
            Return ds.Tables(0)
        Catch ex As Exception
            Return Nothing

        End Try
    End Function
End Class
