' Wraps a ClassServer instance for product-master and stock records. Products are serialized to
' XML and sent for insertion, one product row is copied field by field into a ClassProduct, and
' stock details, rates and barcodes are updated or read through direct server calls. Each server
' call takes the shared m_Constring. Outcomes surface as message boxes, raw server strings or
' Booleans, and the loader reports a missing product through CPM_EXIST instead of throwing.
Imports System.IO
Imports System.Xml.Serialization

Public Class ClassProductFn
    Private Srv As New ClassServer

    Public Sub AddProMas(ByVal PrdDataObj As ClassProduct)
        Dim retstr As Boolean
        ' add in serverclient
        Dim XmlString As String
        Dim newdata As New XmlSerializer(GetType(ClassProduct))
        Dim newtextwriter As New StringWriter
        newdata.Serialize(newtextwriter, PrdDataObj)
        newtextwriter.Close()
        XmlString = newtextwriter.ToString
        ' retstr is a Boolean here, so only a False result shows the message, and nothing is
        ' returned to the caller.
        retstr = Srv.fbAddProMas(XmlString, m_Constring)
        If retstr = False Then MessageBox.Show("not added")


    End Sub
    Public Function AddProMasGRCT(ByVal PrdDataObj As ClassProduct) As String
        Dim retstr As String
        ' add in serverclient
        Dim XmlString As String
        Dim newdata As New XmlSerializer(GetType(ClassProduct))
        Dim newtextwriter As New StringWriter
        newdata.Serialize(newtextwriter, PrdDataObj)
        newtextwriter.Close()
        XmlString = newtextwriter.ToString
        ' The server reply is returned as is with no message, leaving its meaning to the caller.
        retstr = Srv.fbAddProMasGrct(XmlString, m_Constring)
        Return retstr


    End Function
    Public Function GETNEWCODE() As String
        Dim sGetnewcode As String
        sGetnewcode = Srv.fSGetNewpmcode(m_Constring)
        Return sGetnewcode

    End Function
    Public Sub EditStomas(ByVal Code As String, ByVal Id As Double, _
                          ByVal God As String, ByVal Srt As Double, ByVal Mrp As Double, _
                          ByVal Tps As Double, ByVal Ptax As Double, ByVal Flg As String, _
                          ByVal Mbarcode As String, ByVal Crt As Double, ByVal Wrt As Double)
        ' Arguments go to fbEditStomas in the server's order, not this method's: God, Srt, Mrp,
        ' Tps, Ptax, Flg, Id, Code, the connection string, Mbarcode, Crt, Wrt. Positions must be
        ' kept matched when either signature changes.
        Dim retstr As Boolean
        ' add in serverclient

        retstr = Srv.fbEditStomas(God, Srt, Mrp, Tps, Ptax, Flg, Id, Code, m_Constring, Mbarcode, Crt, Wrt)

        If retstr = False Then MessageBox.Show("Stock Not Updated:")


    End Sub
    Public Function UpdateStoRate(ByVal Code As String, ByVal Srt As Double, ByVal Mrp As Double, ByVal crt As Double, ByVal wrt As Double) As Boolean

        ' fbUpdSTORate receives Code, Mrp, Srt, crt, wrt, so Mrp precedes Srt, the reverse of this
        ' method's own parameter order.
        Dim retstr As Boolean
        ' add in serverclient

        retstr = Srv.fbUpdSTORate(Code, Mrp, Srt, crt, wrt, m_Constring)

        ' On failure the message is shown and False is still returned, so the caller sees both.
        If retstr = False Then MessageBox.Show("Rate Not Updated:")
        Return retstr

    End Function
    ''' <summary>
    ''' Fills proddata property by property. If a column is missing, Item throws partway through,
    ''' which leaves the earlier properties already set and CPM_EXIST set to False.
    ''' </summary>
    Public Sub GetProMas(ByRef Cucod As String, ByVal proddata As ClassProduct)
        Dim ds As New DataSet
        Try
            ds = Srv.fvGetProMas(m_Constring, Cucod)

            ' Only row 0 is used. DataRow.Item matches column names without regard to case when no
            ' two columns differ only by case, so mixed spellings such as PM_SRT and pm_cod both
            ' resolve.
            If ds.Tables(0).Rows.Count > 0 Then
                proddata.CPM_COD = RnullS(ds.Tables(0).Rows(0).Item("pm_cod"))
                proddata.CPM_NM = RnullS(ds.Tables(0).Rows(0).Item("pm_nm"))

                proddata.CPM_CC = RnullS(ds.Tables(0).Rows(0).Item("pm_cc"))
                proddata.Cpm_Pac = RnullS(ds.Tables(0).Rows(0).Item("pm_pac"))
                proddata.CPM_UN = rnull(ds.Tables(0).Rows(0).Item("pm_un"))
                proddata.CPM_CAT = RnullS(ds.Tables(0).Rows(0).Item("pm_SG"))
                proddata.CPM_LRD = rNullD(ds.Tables(0).Rows(0).Item("pm_lrd"))
                proddata.CPM_LID = rNullD(ds.Tables(0).Rows(0).Item("pm_lid"))
                proddata.CPM_STL = rnull(ds.Tables(0).Rows(0).Item("pm_stl"))
                proddata.CPM_PRT = rnull(ds.Tables(0).Rows(0).Item("pm_prt"))
                proddata.CPM_SRT = rnull(ds.Tables(0).Rows(0).Item("PM_SRT"))
                proddata.Cpm_Crt = rnull(ds.Tables(0).Rows(0).Item("PM_CRT"))
                proddata.Cpm_Wrt = rnull(ds.Tables(0).Rows(0).Item("PM_WRT"))
                ' CInt rounds a fractional value to the nearest integer with halves going to even,
                ' so 2.5 becomes 2 and 3.5 becomes 4. A value beyond Integer range throws
                ' OverflowException, which the Catch handles.
                proddata.CPm_Inv = CInt(rnull(ds.Tables(0).Rows(0).Item("pm_INV")))
                proddata.CPM_RCK = RnullS(ds.Tables(0).Rows(0).Item("pm_rck"))
                proddata.CPM_IG = RnullS(ds.Tables(0).Rows(0).Item("pm_ig"))
                proddata.CPM_MRP = rnull(ds.Tables(0).Rows(0).Item("PM_MRP"))
                proddata.CPM_P1 = RnullS(ds.Tables(0).Rows(0).Item("pm_p1"))
                proddata.CPM_Q1 = rnull(ds.Tables(0).Rows(0).Item("pm_q1"))
                proddata.Cpm_Rm = rnull(ds.Tables(0).Rows(0).Item("pm_rm"))
                proddata.CPM_P2 = RnullS(ds.Tables(0).Rows(0).Item("pm_p2"))
                proddata.CPM_Q2 = rnull(ds.Tables(0).Rows(0).Item("pm_q2"))
                proddata.CPM_LMAR = rnull(ds.Tables(0).Rows(0).Item("pm_lmar"))
                proddata.CPM_FQ = CInt(rnull(ds.Tables(0).Rows(0).Item("pm_fq")))
                proddata.Cpm_Oqty = rnull(ds.Tables(0).Rows(0).Item("pm_OQTY"))
                proddata.Cpm_Dept = RnullS(ds.Tables(0).Rows(0).Item("pm_dept"))
                proddata.CPM_BARCODE = RnullS(ds.Tables(0).Rows(0).Item("pm_barcode"))
                proddata.Cpm_Ptax = rnull(ds.Tables(0).Rows(0).Item("PM_ptax"))
                ' PM_STL is the same column already read into CPM_STL, so CPM_MINL and CPM_STL
                ' receive the same value.
                proddata.CPM_MINL = rnull(ds.Tables(0).Rows(0).Item("PM_STL"))
                proddata.Cpm_Tfrl = rnull(ds.Tables(0).Rows(0).Item("pm_TFRL"))
                proddata.Cpm_Tfrq = rnull(ds.Tables(0).Rows(0).Item("pm_TFRQ"))
                proddata.Cpm_Tps = rnull(ds.Tables(0).Rows(0).Item("pm_tps"))
                proddata.CPM_UNP = RnullS(ds.Tables(0).Rows(0).Item("pm_UOM"))
                proddata.CPM_NRT = rnull(ds.Tables(0).Rows(0).Item("pm_NRT"))
                proddata.Cpm_Hsn = RnullS(ds.Tables(0).Rows(0).Item("pm_hsn"))
                proddata.CPM_ID = rnull(ds.Tables(0).Rows(0).Item("pm_id"))
                proddata.CPM_WEIGHT = rnull(ds.Tables(0).Rows(0).Item("pm_KGS"))
                proddata.Cpm_qtyprompt = CInt(rnull(ds.Tables(0).Rows(0).Item("pm_qtyprompt")))
                proddata.Cess = rnull(ds.Tables(0).Rows(0).Item("pm_cess"))
                proddata.Cess2 = rnull(ds.Tables(0).Rows(0).Item("pm_cess2"))

                ' CPM_EXIST becomes True only after every column above was read without error, so
                ' True means the whole object was filled from the row.
                proddata.CPM_EXIST = True
            Else
                proddata.CPM_EXIST = False

            End If
        Catch e As Exception
            proddata.CPM_EXIST = False
            MessageBox.Show(e.Message & Environment.NewLine)
        End Try
    End Sub
    Public Function DltProdMas(ByVal Cucod As String) As Boolean
        Dim res As Integer
        res = Srv.fiDeleteProdmas(m_Constring, Cucod)
        ' Only a result of exactly 1 counts as deleted, and any other value returns False.
        If res = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function GetBarcode(ByVal code As String, ByRef Stid As Double, Optional ByRef Copt As String = "") As String
        ' Stid and Copt are passed by reference and forwarded unchanged to FsGetBarcode, whose
        ' string result becomes the return value through the function-name assignment.
        GetBarcode = Srv.FsGetBarcode(m_Constring, code, Stid, Copt)

    End Function


End Class
