''' <summary>
''' Opens modal lookup dialogs. Each public Sub builds a SELECT over one table or a join, a
''' pipe-separated header and an array of result column names, then hands them to a new Search_Frm
''' together with the control it was given. The sequence does not vary: create the form, set
''' RtnControl (and RtnControl2 in one case) to the caller's control, call SearchData with the query
''' and that control's current text, then ShowDialog, which blocks the caller until the dialog
''' closes. The Subs share no state, and every call builds its own form. Each SearchData call takes
''' the same positional list: the search column named twice, the seed text, an integer equal to the
''' SrchItem index of one column, the header, the column array, either the "D" literal or a
''' module-level value, "N" or a column list, and -1 or 8.
''' </summary>
Module ModuleSrch
    Public Sub m_srchState(ByVal Pctrl As Control)
        ' VB array bounds are upper indices, so SrchItem(2) has slots 0 to 2. Adding a column
        ' means staying within that bound or enlarging the Dim.
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' with (nolock) is a SQL Server table hint that reads without taking shared locks, so the
        ' list can show rows from transactions not yet committed. The hint recurs across this
        ' module's queries.
        Dim SqlStr$ = "SELECT sc_name,sc_cod FROM statecode with (nolock)  "
        ' Labels are split by "|" and appear here in the same order as SrchItem: Name matches
        ' sc_name and Code matches sc_cod. The spaces after each label are part of the text handed
        ' to the form.
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "sc_name" : SrchItem(1) = "sc_cod" 
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' The second and third arguments both name sc_name, the first displayed column, and 1 is
        ' the SrchItem index of sc_cod. Pctrl.Text is passed untrimmed, so leading or trailing
        ' spaces reach the form as typed.
        Frm_Obj.SearchData(SqlStr, "sc_name", "sc_name", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub




    ''' <summary>
    ''' Reads the same transport table as m_SrchTransport further down, but passes "D" and the
    ''' untrimmed control text.
    ''' </summary>
    Public Sub m_srchtranssport(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT tr_nm FROM transport with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "tr_nm"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' Only tr_nm is selected and filled, so the integer 0 points at the same column that is
        ' searched.
        Frm_Obj.SearchData(SqlStr, "tr_nm", "tr_nm", Pctrl.Text, 0, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub

    Public Sub m_srchpromasBILL(ByVal Pctrl As Control)
        Dim SrchItem(6) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' Each column is wrapped in max() and aliased back to a short name that SrchItem can use,
        ' e.g. pm_barcode becomes pm_mbcod. str(pm_srt,9,2) turns the number into a right-aligned
        ' 9-character string with 2 decimals, so 12.5 becomes "    12.50". A value needing more
        ' than 9 characters comes back as asterisks.
        Dim SqlStr$ = "SELECT max(pm_nm) pm_nm ,max(cm_nm) cm_nm,max(str(pm_srt,9,2)) pm_srt,max(str(pm_mrp,9,2)) pm_mrp,max(pm_barcode) pm_mbcod, max(pm_cod) pm_cod FROM promas with (nolock) LEFT JOIN commas ON (PM_CC=CM_COD) "
        SrchHead = "Name                                 |Company                             |Se.Rate   |M.R.P     |M.Barcode       |Code        "
        SrchItem(0) = "pm_nm" : SrchItem(1) = "cm_nm" : SrchItem(2) = "pm_srt" : SrchItem(3) = "pm_mrp" : SrchItem(4) = "pm_mbcod" : SrchItem(5) = "pm_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 5 is the SrchItem index of pm_cod. "pm_cod" also fills the slot where most lookups pass
        ' "N".
        Frm_Obj.SearchData(SqlStr, "pm_nm", "pm_nm", Pctrl.Text, 5, SrchHead, SrchItem, "D", "pm_cod", -1) : Frm_Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' Filt is optional; leaving it out gives an unfiltered customer list.
    ''' </summary>
    Public Sub m_CusSrch(ByVal Ctl As Control, Optional ByVal Filt As String = "")
        Dim SrchItem(4) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$
        ' Len(Trim(Filt)) = 0 treats an omitted, empty or all-blank filter alike and selects the
        ' whole table.
        If Len(Trim(Filt)) = 0 Then
            SqlStr = "SELECT cu_name,cu_ad3,cu_mobile,cu_code FROM cusmas with (nolock)"
        Else
            ' Filt is appended verbatim after " where ". The caller must therefore pass a complete
            ' SQL condition over cusmas columns, with any quoting already done.
            SqlStr = "SELECT cu_name,cu_ad3,cu_mobile,cu_code FROM cusmas with (nolock) where " & Filt
        End If
        SrchHead = "Customer                                 |Place                |Mobile No.         |Code        "
        SrchItem(0) = "cu_name" : SrchItem(1) = "cu_ad3" : SrchItem(2) = "cu_mobile" : SrchItem(3) = "cu_code"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' 3 is the index of cu_code. The Place column here comes from cu_ad3, whereas the provider
        ' and payer lookups below read cu_place.
        Frm_Obj.SearchData(SqlStr, "cu_name", "cu_name", Ctl.Text, 3, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_PtxSrch(ByVal Pctrl As Control)
        Dim SrchItem(3) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' This query selects no code column, so the header's third label has no matching SrchItem
        ' entry.
        Dim SqlStr$ = "SELECT tx_des,tx_per FROM txmas with (nolock)  "
        SrchHead = "Description                     |Percentage|Code        "
        SrchItem(0) = "tx_des" : SrchItem(1) = "tx_per"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 points at tx_per, the percentage column.
        Frm_Obj.SearchData(SqlStr, "tx_des", "tx_des", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_GrnSrch(ByVal Ctl As Control)
        Dim SrchItem(4) As String, SrchHead As String, Frm_Obj As Search_Frm
        ' stomas and supmas are joined by listing both tables and matching st_SUP to SU_COD in the
        ' WHERE clause. Only rows whose st_TC equals the literal '25' are kept, and each column is
        ' wrapped in MAX with its bare name as alias.
        Dim SqlStr$ = "SELECT MAX(su_nm) su_nm,max(st_rn) st_rn,max(st_dt) st_dt,max(st_vn) st_vn FROM stomas with (nolock),SUPMAS WITH (NOLOCK) WHERE st_TC='25' AND st_SUP=SU_COD"
        SrchHead = "Supplier                        |Bill No.       |Date         |GRN No.      "
        SrchItem(0) = "su_nm" : SrchItem(1) = "st_rn" : SrchItem(2) = "st_dt" : SrchItem(3) = "st_vn"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' 3 is the index of st_vn. "ST_VN,ST_DT" fills the slot that other lookups give "N" or a
        ' single column.
        Frm_Obj.SearchData(SqlStr, "su_nm", "su_nm", Ctl.Text, 3, SrchHead, SrchItem, "D", "ST_VN,ST_DT", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_RepackSrch(ByVal Ctl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm
        ' Only REPACKHEAD rows whose RH_TC equals the literal '26' are listed.
        Dim SqlStr$ = "SELECT rh_dt,RH_GRN FROM REPACKHEAD with (nolock) WHERE RH_TC='26'"
        SrchHead = "Date         |Repack No.      "
        SrchItem(0) = "rh_dt" : SrchItem(1) = "rh_grn"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' The search column here is rh_grn, the second displayed column, not the first; 1 is also
        ' its SrchItem index.
        Frm_Obj.SearchData(SqlStr, "rh_grn", "rh_grn", Ctl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same filter handling as m_CusSrch: a blank Filt selects everything, and anything else is
    ''' appended after " where ". The last column is cu_eclmproviderid instead of cu_code.
    ''' </summary>
    Public Sub m_SrchProviderID(ByVal Ctl As Control, Optional ByVal Filt As String = "")
        Dim SrchItem(4) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$
        If Len(Trim(Filt)) = 0 Then
            SqlStr = "SELECT cu_name,cu_place,cu_mobile,cu_eclmproviderid FROM cusmas with (nolock)"
        Else
            SqlStr = "SELECT cu_name,cu_place,cu_mobile,cu_eclmproviderid FROM cusmas with (nolock) where " & Filt
        End If
        SrchHead = "Customer                                 |Place                |Mobile No.         |ID             "
        SrchItem(0) = "cu_name" : SrchItem(1) = "cu_place" : SrchItem(2) = "cu_mobile" : SrchItem(3) = "cu_eclmproviderid"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' 3 is the index of cu_eclmproviderid.
        Frm_Obj.SearchData(SqlStr, "cu_name", "cu_name", Ctl.Text, 3, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' Differs from m_SrchProviderID only in the last column, cu_eclmpairid.
    ''' </summary>
    Public Sub m_SrchPayerID(ByVal Ctl As Control, Optional ByVal Filt As String = "")
        Dim SrchItem(4) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$
        If Len(Trim(Filt)) = 0 Then
            SqlStr = "SELECT cu_name,cu_place,cu_mobile,cu_eclmpairid FROM cusmas with (nolock)"
        Else
            SqlStr = "SELECT cu_name,cu_place,cu_mobile,cu_eclmpairid FROM cusmas with (nolock) where " & Filt
        End If
        SrchHead = "Customer                                 |Place                |Mobile No.         |ID             "
        SrchItem(0) = "cu_name" : SrchItem(1) = "cu_place" : SrchItem(2) = "cu_mobile" : SrchItem(3) = "cu_eclmpairid"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' 3 is the index of cu_eclmpairid.
        Frm_Obj.SearchData(SqlStr, "cu_name", "cu_name", Ctl.Text, 3, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same optional-filter pattern as the customer lookups, applied to DDCMAS.
    ''' </summary>
    Public Sub m_DDCSrch(ByVal Ctl As Control, Optional ByVal Filt As String = "")
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$
        If Len(Trim(Filt)) = 0 Then
            SqlStr = "SELECT DDC_TRADENAME,DDC_SCIENTIFICNAME,DDC_CODE FROM DDCMAS with (nolock)"
        Else
            SqlStr = "SELECT DDC_TRADENAME,DDC_SCIENTIFICNAME,DDC_CODE FROM DDCMAS with (nolock) where " & Filt
        End If
        SrchHead = "Trade Name                                            |Scientific Name                                          |Code        "
        SrchItem(0) = "ddc_tradename" : SrchItem(1) = "ddc_Scientificname" : SrchItem(2) = "ddc_code"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' 2 is the index of ddc_code, the last of the three columns.
        Frm_Obj.SearchData(SqlStr, "ddc_tradename", "ddc_tradename", Ctl.Text, 2, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_SrchPROFIT(ByVal Ctl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT PR_NM,PR_COD  FROM profit with (nolock)  "
        SrchHead = "PROFIT                   |Code"
        SrchItem(0) = "PR_NM"
        SrchItem(1) = "PR_COD"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' Passes m_AcConstring where most lookups pass the "D" literal, and trims the control text
        ' before passing it as the seed.
        Frm_Obj.SearchData(SqlStr, "pr_NM", "pr_NM", Trim(Ctl.Text), 1, SrchHead, SrchItem, m_AcConstring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_SrchNARM(ByVal Ctl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT NM_NM,NM_COD  FROM NARM with (nolock)  "
        SrchHead = "NARM                   |Code"
        SrchItem(0) = "NM_NM"
        SrchItem(1) = "NM_COD"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' Same argument pattern as m_SrchPROFIT: m_AcConstring and trimmed seed text, with 1
        ' pointing at NM_COD.
        Frm_Obj.SearchData(SqlStr, "NM_NM", "NM_NM", Trim(Ctl.Text), 1, SrchHead, SrchItem, m_AcConstring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub

    ''' <summary>
    ''' Qr plays the same role as Filt in the customer lookups, but is added by concatenation rather
    ''' than by choosing between two full query strings.
    ''' </summary>
    Public Sub m_ACSrch(ByVal Pctrl As Control, Optional ByVal Qr$ = "")

        Dim SrchItem(3) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT ac_nm,ac_pl,ac_cod FROM acmas with (nolock)  "
        ' Len(Trim(Qr)) is an Integer used directly as the If condition. VB converts any nonzero
        ' length to True, so a blank or whitespace-only Qr leaves the query unfiltered, and
        ' anything else is appended after " where ".
        If Len(Trim(Qr)) Then SqlStr = SqlStr & " where " & Qr
        SrchHead = "Description                     |Place              |Code        "
        SrchItem(0) = "ac_nm" : SrchItem(1) = "ac_pl" : SrchItem(2) = "ac_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 2 is the index of ac_cod. Like m_SrchPROFIT and m_SrchNARM, this passes m_AcConstring
        ' rather than "D".
        Frm_Obj.SearchData(SqlStr, "ac_nm", "ac_nm", Pctrl.Text, 2, SrchHead, SrchItem, m_AcConstring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchGreenRain(ByVal Pctrl As Control)
        Dim SrchItem(6) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' Six columns are selected, and SrchItem holds them in the same order.
        Dim SqlStr$ = "SELECT g_pnm,g_cod,g_dosage,g_pkg,g_Status,g_gennm FROM greenrain with (nolock)  "
        SrchHead = "Name                                 |Code        |<Dosage           |<Pkg    |<Status    |<Generic                  "
        SrchItem(0) = "g_pnm" : SrchItem(1) = "g_cod" : SrchItem(2) = "g_dosage" : SrchItem(3) = "g_pkg" : SrchItem(4) = "g_status" : SrchItem(5) = "g_gennm"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 points at g_cod, the second column, not at the last one. The "<" in front of some
        ' header labels is passed through as part of the label text.
        Frm_Obj.SearchData(SqlStr, "g_pnm", "g_pnm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub

    Public Sub m_srchDxbCode(ByVal Pctrl As Control)
        Dim SrchItem(6) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' DDC_PACKAGEPRICE is formatted with str(...,9,2) and aliased Price, which SrchItem(4)
        ' names in lower case.
        Dim SqlStr$ = "select DDC_TRADENAME,DDC_CODE ,DDC_INGREDIENTSTRENGTH,DDC_DOSAGEFORMPACKAGE,str(DDC_PACKAGEPRICE,9,2) Price,DDC_STATUS from DDCMAS with (nolock) "
        SrchHead = "Name                                 |Code        |Strength            |<Dosage       |Price     |Status              "
        SrchItem(0) = "ddc_tradename" : SrchItem(1) = "ddc_code" : SrchItem(2) = "ddc_ingredientstrength" : SrchItem(3) = "ddc_dosageformpackage" : SrchItem(4) = "price" : SrchItem(5) = "ddc_status"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of ddc_code, the second displayed column.
        Frm_Obj.SearchData(SqlStr, "ddc_tradename", "ddc_tradename", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchDOCMAS(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT do_name,do_code FROM DOCMAS with (nolock)  "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "do_name" : SrchItem(1) = "do_code"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        Frm_Obj.SearchData(SqlStr, "do_name", "do_name", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchpromas(ByVal Pctrl As Control)
        Dim SrchItem(8) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' The aliases are shifted: pm_prt is returned as pm_brt, and pm_nrt as pm_prt. So the
        ' By.Rate column (SrchItem(2) = pm_brt) shows pm_prt, and the Cost column (SrchItem(3) =
        ' pm_prt) shows pm_nrt. Renaming either alias changes which value lands under which
        ' heading.
        Dim SqlStr$ = "SELECT max(pm_nm) pm_nm ,max(cm_nm) cm_nm,max(str(pm_prt,9,2)) pm_brt,max(str(pm_nrt,9,2)) pm_prt,max(str(pm_srt,9,2)) pm_srt,max(str(pm_mrp,9,2)) pm_mrp,max(pm_barcode) pm_mbcod, max(pm_cod) pm_cod FROM promas with (nolock) LEFT JOIN commas ON (PM_CC=CM_COD) "
        SrchHead = "Name                            |Company      |By.Rate   |Cost    |Se.Rate  |M.R.P   |M.Barcode       |Code        "
        SrchItem(0) = "pm_nm" : SrchItem(1) = "cm_nm" : SrchItem(2) = "pm_brt" : SrchItem(3) = "pm_prt" : SrchItem(4) = "pm_srt" : SrchItem(5) = "pm_mrp" : SrchItem(6) = "pm_mbcod" : SrchItem(7) = "pm_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 7 is the index of pm_cod, the last of the eight columns, and "pm_cod" again fills the
        ' slot after the "D" argument.
        Frm_Obj.SearchData(SqlStr, "pm_nm", "pm_nm", Pctrl.Text, 7, SrchHead, SrchItem, "D", "pm_cod", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchpromasstomas(ByVal Pctrl As Control, ByVal Pctrl2 As Control)
        Dim SrchItem(9) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' The LEFT JOIN to stomas on pm_cod=st_cod yields one row per matching stock row of a
        ' product, or a single row with null st_ columns when there is none. isnull turns those
        ' nulls into 0, so str shows 0.00. The net rate uses width 10 where the other rates use 9.
        Dim SqlStr$ = "SELECT pm_nm ,str(isnull(st_prt,0),9,2) pm_prt,str(isnull(st_nrt,0),10,2) pm_nrt,str(isnull(st_srt,0),9,2) pm_srt,str(isnull(st_mrp,0),9,2) pm_mrp,cm_nm,pm_barcode pm_mbcod,  pm_cod ,st_id FROM promas with (nolock) LEFT JOIN commas ON (PM_CC=CM_COD) left join stomas with (nolock) on (pm_cod=st_cod)"
        SrchHead = "Name                                 |By.Rate   |Cost     |Se.Rate   |M.R.P     |Company                             |M.Barcode       |Code        "
        SrchItem(0) = "pm_nm" : SrchItem(1) = "pm_prt" : SrchItem(2) = "pm_nrt" : SrchItem(3) = "pm_srt" : SrchItem(4) = "pm_mrp" : SrchItem(5) = "cm_nm" : SrchItem(6) = "pm_mbcod" : SrchItem(7) = "pm_cod" : SrchItem(8) = "st_id"
        ' This is the only lookup that also sets RtnControl2, using the second control from the
        ' caller.
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl : Frm_Obj.RtnControl2 = Pctrl2
        ' 7 is the index of pm_cod, and the final 8 is the index of st_id, the extra ninth column.
        ' Every other call in the module passes -1 there.
        Frm_Obj.SearchData(SqlStr, "pm_nm", "pm_nm", Pctrl.Text, 7, SrchHead, SrchItem, "D", "N", 8) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_SrchInsuPayers(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT ins_name,ins_code FROM insupayers with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "ins_name" : SrchItem(1) = "ins_code"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of ins_code.
        Frm_Obj.SearchData(SqlStr, "ins_name", "ins_name", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchAilment(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT ai_nm,ai_cod FROM ailment with (nolock)  "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "ai_nm" : SrchItem(1) = "ai_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of ai_cod.
        Frm_Obj.SearchData(SqlStr, "ai_nm", "ai_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchDosage(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' dos_ades is listed under the Arabic heading. All three SrchItem slots are filled here.
        Dim SqlStr$ = "SELECT dos_edes,dos_ades,dos_cod FROM dosage with (nolock)  "
        SrchHead = "Name                                        |Arabic                                    |Code        "
        SrchItem(0) = "dos_edes" : SrchItem(1) = "dos_ades" : SrchItem(2) = "dos_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 2 is the index of dos_cod.
        Frm_Obj.SearchData(SqlStr, "dos_edes", "dos_edes", Pctrl.Text, 2, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchgenmas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT ge_nm,ge_cod FROM genmas with (nolock)  "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "ge_nm" : SrchItem(1) = "ge_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of ge_cod.
        Frm_Obj.SearchData(SqlStr, "ge_nm", "ge_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub


    Public Sub M_SrchGroup(ByVal Ctl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT gr_nm as Area,gr_cod as Code FROM groupmas with (nolock)  "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "gr_nm" : SrchItem(1) = "gr_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' Trims the control text and passes m_AcConstring, as m_SrchBranch does.
        Frm_Obj.SearchData(SqlStr, "gr_nm", "gr_nm", Trim(Ctl.Text), 1, SrchHead, SrchItem, m_AcConstring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchprocat(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT sg_nm,sg_cod FROM sgroup with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "sg_nm" : SrchItem(1) = "sg_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of sg_cod.
        Frm_Obj.SearchData(SqlStr, "sg_nm", "sg_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchComMas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT cm_nm,cm_cod FROM commas with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "cm_nm" : SrchItem(1) = "cm_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of cm_cod.
        Frm_Obj.SearchData(SqlStr, "cm_nm", "cm_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchtxMas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        ' Unlike the other name/code lookups, a third column, pt_per, follows the code.
        Dim SqlStr$ = "SELECT pt_des,pt_cod,pt_per FROM ptxmas with (nolock) "
        SrchHead = "Name                                 |Code                                 |Percentage"
        SrchItem(0) = "pt_des" : SrchItem(1) = "pt_cod" : SrchItem(2) = "pt_per"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 still points at pt_cod, the middle column.
        Frm_Obj.SearchData(SqlStr, "pt_des", "pt_des", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchSupMas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT su_nm,su_cod FROM supmas with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "su_nm" : SrchItem(1) = "su_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of su_cod.
        Frm_Obj.SearchData(SqlStr, "su_nm", "su_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_SrchBranch(ByVal Ctl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT br_Nm as Branch,Br_cod as Code FROM brmas with (nolock)  "
        SrchHead = "Branch                                 |Code"
        SrchItem(0) = "br_nm"
        SrchItem(1) = "Br_Cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' Trimmed seed text and m_AcConstring, unlike m_srchBrMas, which reads the same brmas
        ' table with "D" and untrimmed text.
        Frm_Obj.SearchData(SqlStr, "br_nm", "br_nm", Trim(Ctl.Text), 1, SrchHead, SrchItem, m_AcConstring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_SrchTransport(ByVal Ctl As Control)
        ' SrchItem(1) gives slots 0 and 1; only slot 0 is filled.
        Dim SrchItem(1) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT tr_Nm  FROM transport with (nolock)  "
        SrchHead = "Transpsort                                 "
        SrchItem(0) = "tr_nm"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Ctl
        ' Passes m_Constring, a different variable from both "D" and m_AcConstring. The 0 points
        ' at the single column, tr_nm.
        Frm_Obj.SearchData(SqlStr, "tr_nm", "tr_nm", Trim(Ctl.Text), 0, SrchHead, SrchItem, m_Constring, "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchBrMas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT br_nm,br_cod FROM brmas with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "br_nm" : SrchItem(1) = "br_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of br_cod.
        Frm_Obj.SearchData(SqlStr, "br_nm", "br_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchRepMas(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT rm_nm,rm_cod FROM repmas with (nolock) "
        SrchHead = "Name                                 |Code        "
        SrchItem(0) = "rm_nm" : SrchItem(1) = "rm_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of rm_cod.
        Frm_Obj.SearchData(SqlStr, "rm_nm", "rm_nm", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchScrapMas(ByVal Pctrl As Control)
        Dim SrchItem(3) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT sm_nm,sm_des,sm_cod FROM scrapmas with (nolock) "
        ' The middle label is only spaces, so sm_des appears under a blank heading.
        SrchHead = "Name                                 |                                                                      |Code        "
        SrchItem(0) = "sm_nm" : SrchItem(1) = "sm_des" : SrchItem(2) = "sm_cod"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 2 points at sm_cod, the last column.
        Frm_Obj.SearchData(SqlStr, "sm_nm", "sm_nm", Pctrl.Text, 2, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()
    End Sub
    Public Sub m_srchICD(ByVal Pctrl As Control)
        Dim SrchItem(2) As String, SrchHead As String, Frm_Obj As Search_Frm

        Dim SqlStr$ = "SELECT icd_shortdesc,icd_code FROM icd10mas with (nolock) "
        SrchHead = "Description                                                                 |Code            "
        SrchItem(0) = "icd_shortdesc" : SrchItem(1) = "icd_code"
        Frm_Obj = New Search_Frm() : Frm_Obj.RtnControl = Pctrl
        ' 1 is the index of icd_code. The search runs on icd_shortdesc, whose header label is
        ' padded much wider than the code's.
        Frm_Obj.SearchData(SqlStr, "icd_shortdesc", "icd_shortdesc", Pctrl.Text, 1, SrchHead, SrchItem, "D", "N", -1) : Frm_Obj.ShowDialog()

    End Sub


End Module
