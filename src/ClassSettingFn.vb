' Saves and loads the system settings record held in a ClassSettings object through a ClassServer
' created with each ClassSettingFn, using the global m_Constring. Insertdata serializes the whole
' object to XML and passes it to fbUpdSYSC, showing a message when that returns False. GetSysc
' copies columns from the first row of the settings table into the object, mixes in many fixed
' values that ignore the database, and also sets the global m_Date and Sysc.DiscountinBill. Any
' exception is shown and swallowed, so the object may be left partly filled.
Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.Xml.Serialization

Public Class ClassSettingFn
     Dim Srv As ClassServer = New ClassServer
    Public Sub Insertdata(ByVal SyscmasDataObj As BrideMex.ClassSettings)


        Dim Syscx = New XmlSerializer(GetType(ClassSettings))
        Dim textWriter = New System.IO.StringWriter()
        Syscx.Serialize(textWriter, SyscmasDataObj)
        textWriter.Close()
        Dim b As Boolean = Srv.fbUpdSYSC(textWriter.ToString(), m_Constring)
        If b = False Then MessageBox.Show("not added")
    End Sub
    Public Sub GetSysc(ByVal syscdata As BrideMex.ClassSettings)
        Dim DsSysc As New DataSet
        Try
            DsSysc = Srv.fvGetSysc(m_Constring)
            ' With no rows nothing from the database is copied and only the two flags after this
            ' If are set.
            If DsSysc.Tables(0).Rows.Count > 0 Then
                syscdata.User = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_USER"))
                syscdata.LinesPerPage = rnull(DsSysc.Tables(0).Rows(0).Item("SY_NL"))
                syscdata.PageLength = rnull(DsSysc.Tables(0).Rows(0).Item("SY_PL"))
                syscdata.DoubleLine = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_LS"))
                syscdata.Sy_Vnn = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_VNN"))
                syscdata.Sy_Ps = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_PS"))
                ' A flag counts as set only when the column text is exactly "1"; any other text
                ' gives False.
                syscdata.SkipAfterAc = IIf(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SKA")) = "1", True, False)
                syscdata.TmpDir = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_TMPDIR"))
                syscdata.MultiVoucher = IIf(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_MUL")) = "Y", True, False)
                syscdata.AdHocBilling = IIf(rnull(DsSysc.Tables(0).Rows(0).Item("SY_CS")) = 1, False, False)
                syscdata.AcStartDt = rNullD(DsSysc.Tables(0).Rows(0).Item("SY_ACSD"))
                syscdata.AcEndDt = rNullD(DsSysc.Tables(0).Rows(0).Item("SY_ACED"))
                syscdata.AcEntryStartDt = rNullD(DsSysc.Tables(0).Rows(0).Item("SY_ACLSD"))
                syscdata.SY_CA = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_CA"))
                syscdata.SY_PU = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_PR"))
                syscdata.SY_SA = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SA"))
                ' These properties get fixed values whatever the row contains.
                syscdata.VatEnabled = True
                syscdata.Cset = False
                syscdata.Rops = rnull(DsSysc.Tables(0).Rows(0).Item("SY_SRV"))
                syscdata.NoOfBranches = 1
                syscdata.LinesBackward = rnull(DsSysc.Tables(0).Rows(0).Item("SY_LIB"))
                syscdata.LinesForward = rnull(DsSysc.Tables(0).Rows(0).Item("SY_LIF"))
                syscdata.NoCopies = rnull(DsSysc.Tables(0).Rows(0).Item("SY_NOC"))
                syscdata.tmpPath = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_DIR"))
                syscdata.Noprod = rnull(DsSysc.Tables(0).Rows(0).Item("SY_NOP"))
                syscdata.FixLength = RnullS(DsSysc.Tables(0).Rows(0).Item("SY_FIX"))
                syscdata.BillLength = rnull(DsSysc.Tables(0).Rows(0).Item("SY_BL"))
                syscdata.DiscountinBill = IIf(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_DIS")) = "Y", True, False)


                syscdata.DiscountinJournal = IIf(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_DISJ")) = "Y", True, False)

                ' From here to Wlog, most properties are fixed defaults rather than columns;
                ' CusLoyltyProgPoints, m_Date and BarPrnTyp are the ones read from the row.
                syscdata.ExpInBarcode = False
                syscdata.CurPref = "Rs."
                syscdata.WithoutHash = 0
                syscdata.BARPROFONTSIZE = 10
                syscdata.GrnInBcode = 0
                syscdata.Autodate = 0
                syscdata.SkipRate = "N"
                syscdata.SkipPRate = "N"
                syscdata.ExpSel = 0
                syscdata.GrPrt = "N"
                syscdata.showpr = "N"
                syscdata.BrateInBarcode = "N"
                syscdata.GrCodeInBarcode = "N"
                syscdata.Eclaim = "N"
                syscdata.EclaimReceiverId = ""
                syscdata.EclaimFacilityId = ""
                syscdata.AutoLogOff = False
                syscdata.RateInBill = False
                syscdata.CusLoyaltyProg = True
                syscdata.CusLoyltyProgPoints = rnull(DsSysc.Tables(0).Rows(0).Item("sy_point"))
                ' m_Date is a global, not a settings property; ClassSpAdjFn.Addbatch later formats
                ' it and sends it to fbAddbatch.
                m_Date = rNullD(DsSysc.Tables(0).Rows(0).Item("m_date"))
                syscdata.Wlog = True
                syscdata.BarPrnTyp = rnull(DsSysc.Tables(0).Rows(0).Item("sy_barprntyp"))
                ' These only ever set True: if SY_SKP is not "1", SkipAfterReport keeps whatever
                ' value the object already held.
                If RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SKA")) = "1" Then syscdata.SkipAfterAc = True
                If RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SKP")) = "1" Then syscdata.SkipAfterReport = True
                syscdata.tmpPath = RnullS(DsSysc.Tables(0).Rows(0).Item("sy_dir"))
                If RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SS")) = "1" Then
                    syscdata.SalesSummary = True
                Else
                    syscdata.SalesSummary = False
                End If
                syscdata.Preprinted = False
                syscdata.AcEntryEndDt = rNullD(DsSysc.Tables(0).Rows(0).Item("SY_ACLED"))
                syscdata.SY_PV = rnull(DsSysc.Tables(0).Rows(0).Item("SY_PV"))
                syscdata.SY_JV = 0
                ' Trim removes leading and trailing spaces, so padded column text is stored
                ' without them.
                syscdata.SY_BA = Trim(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_BA")))
                syscdata.SY_CD = Trim(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_CD")))
                syscdata.SY_SD = Trim(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_SD")))
                syscdata.Mar = Trim(RnullS(DsSysc.Tables(0).Rows(0).Item("SY_marcal")))
                syscdata.SY_OP = 0
                syscdata.CashDraw = rnull(DsSysc.Tables(0).Rows(0).Item("sy_draw"))
                ' Taken from the local machine, not from the settings row.
                syscdata.CompName = ComputerName()
                syscdata.MultipleCurrency = False
                ' This branch writes to Sysc, an object held elsewhere, not to syscdata;
                ' syscdata.DiscountinBill already got the same test on SY_DIS above.
                If RnullS(DsSysc.Tables(0).Rows(0).Item("SY_DIS")) = "Y" Then
                    Sysc.DiscountinBill = True
                Else
                    Sysc.DiscountinBill = False
                End If
                If RnullS(DsSysc.Tables(0).Rows(0).Item("SY_DISJ")) = "Y" Then
                    syscdata.DiscountinJournal = True
                Else
                    syscdata.DiscountinJournal = False
                End If
            End If
            ' Set after the row check, so these two hold even when no settings row exists; an
            ' exception earlier skips them.
            syscdata.BwOstanding = True
            syscdata.Nodesett = False
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine)
        End Try
    End Sub
End Class
