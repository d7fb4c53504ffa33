' Holds the session-wide values that callers share, plus the helpers they call: database-null
' conversion, number and text formatting, language-dependent messages and fonts, barcode label
' jobs, a firm list, grid export to CSV, and a trailing blank line for grids bound to a DataTable.
' Most helpers read or write the public fields directly. PrintBarcode and WriteLine write to the
' oWrite stream, which nothing here opens or closes, so a caller must open it first; PrintBarcode
' and CheckExp take their options from Sysc; M_Transalator reads m_Language and fills the m_Msg
' texts. The grid helpers work as a set: KeepNewLine records a grid's code column in NewLineCols
' and hooks four grid events, whose handlers read that entry and call AddNewLine, while BlankLine
' and FilledLines let a save skip the blank lines those handlers add.
Imports System.Runtime.InteropServices
Imports System.Xml

Module Module1
    Public Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" _
    (ByVal lpBuffer As String, ByRef nSize As Long) As Long

    Public Declare Function OpenUSBpd Lib "usbpd.dll" () As Long
    Public Declare Function CloseUSBpd Lib "usbpd.dll" () As Long
    Public Declare Function WritePD Lib "usbpd.dll" (ByVal data As String, _
                                                     ByVal length As Long _
                                                     ) As Long
    Public Declare Function PdState Lib "usbpd.dll" () As Long
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)
    ''' <summary>
    ''' Binds the same native WritePD export as WritePD, but passes the text by reference,
    ''' marshalled as an ANSI BSTR, rather than as a plain by-value string.
    ''' </summary>
    Public Declare Function WritePD80 Lib "usbpd.dll" Alias "WritePD" (<MarshalAs(UnmanagedType.AnsiBStr)> ByRef data As String, _
                                                     ByVal length As Long _
                                                     ) As Long

    Public m_Stage As String
    Public m_Crprint As String

    ''' <summary>
    ''' In VB.NET a trailing As clause types every name in its list, so both names here are String;
    ''' the same holds for the other multi-name declarations below.
    ''' </summary>
    Public m_Dept0, m_Dept1 As String
    Public m_Globalcode As String
    ''' <summary>
    ''' M_Transalator and M_GrpControls treat "E" as English with Arial 10; any other value, an
    ''' empty one included, selects the other message set and the Arial (Body CS) 12 font.
    ''' </summary>
    Public m_Language As String
    ''' <summary>
    ''' Filled by M_Transalator; each stays Nothing until it has run once.
    ''' </summary>
    Public m_MsgNotFound, m_MsgExit, m_MsgDelete As String
    Public m_MsgCannotSave As String
    Public m_MsgDRCr As String
    Public m_MsgCannotDelete As String
    Public m_Sysc As New Classsetmas
    Public m_SyscFn As New ClasssetmasFn
    Public m_RvRight, m_PvRight, m_SvRight, m_PuRight, m_JvRight, m_PrRight, m_SrRight As Boolean
    Public m_clientId, m_ClientHash As String, m_Gstin As String
    Public m_Eurl As String
    Public m_IP As String
    Public m_Counter As String
    Public m_emailCC As String
    Public m_Gmailac As String
    Public m_GmailPwd As String
    Public StartFrm As Integer
    Public M_Gvouno As Double
    Public m_sServer As String
    Public m_sDatabase As String
    Public m_sUser As String, m_mthbase As String, m_sPwd As String, m_sFirm As String, m_UserTyp As Integer, m_sFirmAdd As String, m_IDecpos As Integer
    Public m_stock As New DataTable
    Public m_oConn As SqlClient.SqlConnection
    Public m_Constring As String
    Public m_AcConstring As String
    ''' <summary>
    ''' CheckExp counts months from this date to the date it is given.
    ''' </summary>
    Public m_Date As Date
    Public m_Cancelrights As Boolean
    Public m_Copyrights As Boolean
    Public m_Editrights As Boolean
    Public m_Menurights As String
    Public m_BranchCode As String, m_BranchAccounting As Boolean, m_LogedinUser As String
    ''' <summary>
    ''' Target of WriteLine and of every PrintBarcode command; nothing in this module opens, flushes
    ''' or closes it, so those calls throw a NullReferenceException until a caller assigns it.
    ''' </summary>
    Public oWrite As System.IO.StreamWriter
    Public m_Outlet As String
    Public m_IQtypos As Integer
    Public m_WsPort As String
    Public m_UsbPort As Boolean
    ''' <summary>
    ''' The settings PrintBarcode and CheckExp read: BarPrnTyp picks the label layout, ExpSel the
    ''' expiry rule, and WithoutHash, GrnInBcode and BARPROFONTSIZE shape the label content.
    ''' </summary>
    Public Sysc As New ClassSettings
    Public SyscFn As New ClassSettingFn
    Public m_Computername, m_Firmcode, m_Remoteserver, m_RemotePwd, m_Yearcode, m_Remotedatabase, m_RemoteAcdatabase, m_RemoteConstring, m_Unit As String


    ''' <summary>
    ''' Null becomes "", each comma becomes a space, and the text is trimmed before and after; for "
    ''' a,b ," the inner Trim gives "a,b ,", the Replace gives "a b  " and the outer Trim gives "a
    ''' b".
    ''' </summary>
    Public Function Rqs(ByVal vData As Object) As String
        Return Trim(Replace(Trim(RnullS(vData)), ",", " "))
    End Function
    ''' <summary>
    ''' Lowercases the text, then upper-cases the first character and each character that follows a
    ''' space or a period; every rebuild keeps the length unchanged, so the loop bound stays valid.
    ''' "gREEN tea.co" becomes "Green Tea.Co". No return type is declared, so the result is an
    ''' Object.
    ''' </summary>
    Public Function Proper(ByVal PropString As String)
        PropString = LCase(PropString)
        PropString = UCase(Left(PropString, 1)) & Mid(PropString, 2)
        Dim PropChar As String
        Dim i As Integer
        'scan for spaces 
        For i = 1 To Len(PropString)
            PropChar = Mid(PropString, i, 1)
            If PropChar = "" Or PropChar = " " Then
                PropString = Left(PropString, i - 1) & " " & UCase(Mid(PropString, i + 1, 1)) & Mid(PropString, i + 2)
            ElseIf PropChar = "." Then
                PropString = Left(PropString, i - 1) & "." & UCase(Mid(PropString, i + 1, 1)) & Mid(PropString, i + 2)
            End If
        Next
        Proper = PropString
        On Error GoTo L1
        Exit Function
L1:
        Proper = PropString
    End Function
    ''' <summary>
    ''' Sets the font of the labels and text boxes that sit directly in Grp, by the same language
    ''' rule as M_Transalator; controls inside containers nested in the group are not reached.
    ''' </summary>
    Public Sub M_GrpControls(ByVal Fname As Form, ByVal Grp As GroupBox)
        For Each ctrl As Control In Grp.Controls
            If m_Language = "E" Then
                If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Then
                    ctrl.Font = New Font("Arial", 10)
                End If
            Else
                If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Then
                    ctrl.Font = New Font("Arial (Body CS)", 12)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills the shared m_Msg texts for the current m_Language and restyles only the form's
    ''' top-level labels and text boxes; those inside a group box keep their font unless
    ''' M_GrpControls is called for that group.
    ''' </summary>
    Public Sub M_Transalator(ByVal Fname As Form)
        If m_Language = "E" Then
            m_MsgNotFound = "Not Found"
            m_MsgExit = "Do you want to exit"
            m_MsgDelete = "This Record will be deleted"
            m_MsgDRCr = "Debit/Credit not tallied"
            m_MsgCannotDelete = "Transaction Exist . Cannot Deletce"
            m_MsgCannotSave = "Invalid entry. Cannot Save"
            For Each ctrl As Control In Fname.Controls
                If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Then
                    ctrl.Font = New Font("Arial", 10)
                End If
            Next
        Else
            m_MsgNotFound = "غير موجود"
            m_MsgExit = "هل تريد إغلاق"
            m_MsgDelete = "سيتم حذف هذا السجل"
            m_MsgDRCr = "الخصم والائتمان لا أحصت"
            m_MsgCannotDelete = "موجود الصفقة. لا يمكن حذف"
            m_MsgCannotSave = "إدخال غير صالح. لا يمكن حفظ"
            For Each ctrl As Control In Fname.Controls
                If TypeOf ctrl Is Label Or TypeOf ctrl Is TextBox Then
                    ctrl.Font = New Font("Arial (Body CS)", 12)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' The result is Environment.MachineName; Left over the name's own length returns it whole, as
    ''' an Object, since no return type is declared.
    ''' </summary>
    Public Function ComputerName()
        Dim lpbuff As String, lsize As Long

        lsize = 128
        lpbuff = Space(lsize)

        lpbuff = Environment.MachineName : lsize = Len(lpbuff)
        ComputerName = Left(lpbuff, lsize)
    End Function
    ''' <summary>
    ''' Looks the card value up through UserdataFn.GetCARDUser, passing it as the second argument
    ''' with the other two empty, and returns whatever that call leaves in Userdata.UsrExists;
    ''' Userdata is ByRef, so the caller also sees the filled user record.
    ''' </summary>
    Public Function Check_cardlogin(ByVal sNm As String, ByRef Userdata As ClassUser, ByVal UserdataFn As ClassUserFn) As Boolean
        Dim UsrExists As Boolean = False
        Dim sCode As String, Code2 As String, Code3 As String
        sCode = sNm
        Code2 = ""
        Code3 = ""
        UserdataFn.GetCARDUser(Code2, sCode, Code3, Userdata)
        UsrExists = Userdata.UsrExists
        Return UsrExists
    End Function
    ''' <summary>
    ''' DateDiff with "M" counts the month boundaries crossed from m_Date to dt, not whole months.
    ''' With ExpSel 0, a dt in the same month as m_Date or earlier is expired: the 15th and the 31st
    ''' of one month give 0, which is below 1. With any other ExpSel only an earlier month expires:
    ''' those same days give 0, which is not below 0, while a dt in the month before gives -1 and
    ''' expires under either rule.
    ''' </summary>
    Public Function CheckExp(ByVal dt As Date) As Boolean
        Dim Expiry As Boolean = False
        If Sysc.ExpSel = 0 Then
            If DateDiff("M", m_Date, dt) < 1 Then Expiry = True
        Else
            If DateDiff("M", m_Date, dt) < 0 Then Expiry = True
        End If

        Return Expiry

    End Function
    Public Sub WriteLine(ByVal Txt As String)
        oWrite.WriteLine(Txt)
    End Sub
    ''' <summary>
    ''' Writes one label job to oWrite in the command language chosen by Sysc.BarPrnTyp; a value
    ''' with no branch writes nothing. LineB1 to LineB4 go into the first numeric field of each text
    ''' or barcode command, NoOfLbls into the job's quantity command, and GrNo only into layout 0.
    ''' Types 10, 9 and 6 are tested in separate Ifs before ProdNm loses its double quotes, so only
    ''' types 5, 4, 0, 1, 2 and 3 receive the cleaned name.
    ''' </summary>
    Public Sub PrintBarcode(ByVal LineB1 As Integer, ByVal LineB2 As Integer, ByVal LineB3 As Integer, ByVal LineB4 As Integer, _
                                 ByVal Phno As String, ByVal FrmNm As String, _
                                 ByVal ProdCod As String, ByVal SellingRt As String, _
                                 ByVal ProdNm As String, ByVal NoOfLbls As Integer, ByVal Skipfirm As Integer, ByVal SkipPrice As Integer, Optional ByVal Seccod As String = "", Optional ByVal GrNo As String = "")

        ' Skipfirm = 1 blanks the firm name; in layout 0 this also sends a label whose Phno is
        ' three characters or fewer to the form without a firm line.
        If Skipfirm = 1 Then FrmNm = ""
        ' Types 10 and 9 write the same job apart from the case of the letter on their first line;
        ' each control line starts with ChrW(2), and the barcode line carries a ChrW(13) inside
        ' its data.
        If Sysc.BarPrnTyp = 10 Then
            oWrite.WriteLine(ChrW(2) & "M")
            oWrite.WriteLine(ChrW(2) & "L")
            oWrite.WriteLine(ChrW(2) & "@0")
            oWrite.WriteLine(ChrW(2) & "c0000")
            oWrite.WriteLine(ChrW(2) & "O0220")
            oWrite.WriteLine(ChrW(2) & "f220")
            oWrite.WriteLine(ChrW(2) & "KI7" & ChrW(1))
            oWrite.WriteLine(ChrW(2) & "V0")
            oWrite.WriteLine("H12")
            oWrite.WriteLine("D11;")
            oWrite.WriteLine("191000102100022" & FrmNm)
            oWrite.WriteLine("1E6210000800020C;" & ProdCod & ";" & ChrW(13) & ";")
            oWrite.WriteLine("191100100500050 " & SellingRt)
            oWrite.WriteLine("191100100200020" & ProdNm)
            oWrite.WriteLine("^02")
            oWrite.WriteLine("Q" & NoOfLbls)
            oWrite.WriteLine("E;" & ChrW(13))
        End If

        If Sysc.BarPrnTyp = 9 Then
            oWrite.WriteLine(ChrW(2) & "m")
            oWrite.WriteLine(ChrW(2) & "L")
            oWrite.WriteLine(ChrW(2) & "@0")
            oWrite.WriteLine(ChrW(2) & "c0000")
            oWrite.WriteLine(ChrW(2) & "O0220")
            oWrite.WriteLine(ChrW(2) & "f220")
            oWrite.WriteLine(ChrW(2) & "KI7" & ChrW(1))
            oWrite.WriteLine(ChrW(2) & "V0")
            oWrite.WriteLine("H12")
            oWrite.WriteLine("D11;")
            oWrite.WriteLine("191000102100022" & FrmNm)
            oWrite.WriteLine("1E6210000800020C;" & ProdCod & ";" & ChrW(13) & ";")
            oWrite.WriteLine("191100100500050 " & SellingRt)
            oWrite.WriteLine("191100100200020" & ProdNm)
            oWrite.WriteLine("^02")
            oWrite.WriteLine("Q" & NoOfLbls)
            oWrite.WriteLine("E;" & ChrW(13))
        End If

        ' Layout 6 trims the product name first and later pads or cuts it to exactly 30
        ' characters.
        If Sysc.BarPrnTyp = 6 Then
            ProdNm = Trim(ProdNm)
            oWrite.WriteLine("^Q25,1")
            oWrite.WriteLine("^W50")
            oWrite.WriteLine("^H36")
            oWrite.WriteLine("^P" & NoOfLbls)
            oWrite.WriteLine("^S4")
            oWrite.WriteLine("^AT")
            oWrite.WriteLine("^C1")
            oWrite.WriteLine("^R38")
            oWrite.WriteLine("~Q+0")
            oWrite.WriteLine("^O0")
            oWrite.WriteLine("^D0")
            oWrite.WriteLine("^E12")
            oWrite.WriteLine("^L")
            oWrite.WriteLine("Dy2 -Me - dd")
            oWrite.WriteLine("Th: m: s")
            oWrite.WriteLine("AB," & LineB1 & ",10,1,1,1,0," & FrmNm)
            oWrite.WriteLine("AA," & LineB2 & ",35,1,1,1,0," & Trim(Phno))
            oWrite.WriteLine("AA," & LineB3 & ",60,1,1,1,0," & SellingRt)
            ' With WithoutHash = "1", a code containing '#' keeps the text before the '#' plus its
            ' last four characters: in "AB12#0007" the '#' is at 5, so Left gives "AB12", Right
            ' gives "0007", and "AB120007" is printed. Otherwise the code is printed as given; all
            ' three branches write the same command.
            If InStr(1, Trim(ProdCod), "#") > 0 Then
                If Sysc.WithoutHash = "1" Then
                    ProdCod = Left(ProdCod, InStr(1, Trim(ProdCod), "#") - 1) & Right(ProdCod, 4)
                    oWrite.WriteLine("BQa," & LineB4 & ",90,1,7,50,0,1," & ProdCod)
                Else
                    oWrite.WriteLine("BQa," & LineB4 & ",90,1,7,50,0,1," & ProdCod)
                End If
            Else
                oWrite.WriteLine("BQa," & LineB4 & ",90,1,7,50,0,1," & ProdCod)
            End If
            oWrite.WriteLine("AA," & LineB3 & ",170,1," & Sysc.BARPROFONTSIZE & ",1,0," & Left(ProdNm & Space(30), 30))
            oWrite.WriteLine("E")
        End If
        ' Layouts 4 and 0 wrap text fields in double quotes, so a quote inside the name is turned
        ' into an apostrophe; this runs after types 10, 9 and 6 have already been written.
        If InStr(1, Trim(ProdNm), Chr(34)) > 0 Then ProdNm = Replace(ProdNm, Chr(34), "'")
        ProdNm = Trim(ProdNm)
        ' Layout 5 prints the code both as a barcode and as text, uses a different bar setting for
        ' codes that contain '#', and pads or cuts the name to 20 characters.
        If Sysc.BarPrnTyp = 5 Then
            oWrite.WriteLine("^XA")
            oWrite.WriteLine("^A0N,24,24^FO" & LineB1 & ",9^CI0^FD" & FrmNm & "^FS")
            oWrite.WriteLine("^A0N,18,20^FO" & LineB2 & ",37^CI0^FD" & Trim(Phno) & " " & SellingRt & "^FS")
            If InStr(1, Trim(ProdCod), "#") > 0 Then
                oWrite.WriteLine("^BY.5^FO" & LineB3 & ",64^BC,68,Y,N^FD" & ProdCod & "^FS")
            Else
                oWrite.WriteLine("^BY1^FO" & LineB3 & ",64^BC,68,Y,N^FD" & ProdCod & "^FS")
            End If
            oWrite.WriteLine("^A0N,24,24^FO" & LineB3 & ",153^CI0^FD" & ProdCod & "^FS")
            oWrite.WriteLine("^A0N,20,22^FO" & LineB4 & ",180^CI0^FD" & Left(ProdNm & Space(20), 20) & " ^ fs; """)
            oWrite.WriteLine("^PQ" & NoOfLbls)
            oWrite.WriteLine("^XZ")
        ElseIf Sysc.BarPrnTyp = 4 Then
            oWrite.WriteLine("")
            oWrite.WriteLine("N")
            oWrite.WriteLine("A" & LineB1 & ",15,0,1,1,1,N,""" & FrmNm & """")
            oWrite.WriteLine("A" & LineB2 & ",35,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Left(ProdNm & Space(20), 20) & """")
            oWrite.WriteLine("A" & LineB3 & ",55,0,2,1,1,N,"" " & SellingRt & """")
            If InStr(1, Trim(ProdCod), "#") > 0 Then
                oWrite.WriteLine("B" & LineB4 & ",75,0,1,1,3,30,B,""" & ProdCod & """")
            Else
                oWrite.WriteLine("B" & LineB4 & ",75,0,1,2,3,30,B,""" & ProdCod & """")
            End If
            oWrite.WriteLine("P" & NoOfLbls)

        ElseIf Sysc.BarPrnTyp = 0 Then
            If Len(Trim(Phno)) > 3 Then
                oWrite.WriteLine("")
                oWrite.WriteLine("N")
                oWrite.WriteLine("A" & LineB1 & ",15,0,3,1,1,N,""" & FrmNm & """")
                oWrite.WriteLine("A" & LineB1 & ",35,0,3,1,1,N,""" & Phno & """")
                If InStr(1, Trim(ProdCod), "#") > 0 Then
                    If Sysc.WithoutHash = "1" Then
                        ProdCod = Left(ProdCod, InStr(1, Trim(ProdCod), "#") - 1) & Right(ProdCod, 4)
                        oWrite.WriteLine("B" & LineB2 & ",60,0,1,2,3,40,B,""" & ProdCod & """")
                    Else
                        oWrite.WriteLine("B" & LineB2 & ",60,0,1,1,3,40,B,""" & ProdCod & """")
                    End If
                Else
                    oWrite.WriteLine("B" & LineB2 & ",60,0,1,2,3,40,B,""" & ProdCod & """")
                End If

                ' The GrNo line is printed only when Sysc.GrnInBcode is 1 and GrNo is not blank;
                ' the same test repeats in each form of layout 0.
                If Sysc.GrnInBcode = 1 Then
                    If Len(Trim(GrNo)) > 0 Then
                        oWrite.WriteLine("A" & LineB1 + 275 & ",55,1,2,1,1,N,""" & GrNo & """")
                    End If
                End If
                oWrite.WriteLine("A" & LineB3 & ",133,0,4,1,1,N,"" " & SellingRt & """")
                oWrite.WriteLine("A" & LineB4 & ",160,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & ProdNm & """")
                oWrite.WriteLine("P" & NoOfLbls)
            ElseIf Len(Trim(FrmNm)) = 0 Then
                oWrite.WriteLine("")
                oWrite.WriteLine("N")
                If InStr(1, Trim(ProdCod), "#") > 0 Then
                    If Sysc.WithoutHash = "1" Then
                        ProdCod = Left(ProdCod, InStr(1, Trim(ProdCod), "#") - 1) & Right(ProdCod, 4)
                        oWrite.WriteLine("B" & LineB2 & ",60,0,1,2,3,40,B,""" & ProdCod & """")
                    Else
                        oWrite.WriteLine("B" & LineB2 & ",25,0,1,1,3,40,B,""" & ProdCod & """")
                    End If
                Else
                    oWrite.WriteLine("B" & LineB2 & ",25,0,1,2,3,40,B,""" & ProdCod & """")
                End If

                If Sysc.GrnInBcode = 1 Then
                    If Len(Trim(GrNo)) > 0 Then
                        oWrite.WriteLine("A" & LineB1 + 275 & ",55,1,2,1,1,N,""" & GrNo & """")
                    End If
                End If
                oWrite.WriteLine("A" & LineB3 & ",110,0,4,1,1,N,"" " & SellingRt & """")
                oWrite.WriteLine("A" & LineB4 & ",140,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Left(ProdNm, 21) & """")
                oWrite.WriteLine("A" & LineB4 & ",170,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Mid(ProdNm, 22) & """")
                oWrite.WriteLine("P" & NoOfLbls)

            Else
                oWrite.WriteLine("")
                oWrite.WriteLine("N")
                If InStr(1, Trim(ProdCod), "#") > 0 Then
                    oWrite.WriteLine("A" & LineB1 & ",15,0,3,1,1,N,""" & FrmNm & """")
                    If Sysc.WithoutHash = "1" Then
                        If InStr(1, Trim(ProdCod), "#") > 0 Then
                            ProdCod = Left(ProdCod, InStr(1, Trim(ProdCod), "#") - 1) & Right(ProdCod, 4)
                        Else
                            ProdCod = Trim(ProdCod)
                        End If
                        oWrite.WriteLine("B" & LineB2 & ",50,0,1,2,3,40,B,""" & ProdCod & """")
                    Else
                        oWrite.WriteLine("B" & LineB2 & ",35,0,1,1,3,60,B,""" & ProdCod & """")
                    End If
                    If Sysc.GrnInBcode = 1 Then
                        If Len(Trim(GrNo)) > 0 Then
                            oWrite.WriteLine("A" & LineB1 + 275 & ",55,1,2,1,1,N,""" & GrNo & """")
                        End If
                    End If
                    oWrite.WriteLine("A" & LineB3 & ",125,0,4,1,1,N,"" " & SellingRt & """")
                    oWrite.WriteLine("A" & LineB4 & ",150,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Left(ProdNm, 21) & """")
                    oWrite.WriteLine("A" & LineB4 & ",170,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Mid(ProdNm, 22) & """")
                Else
                    oWrite.WriteLine("A" & LineB1 & ",15,0,3,1,1,N,""" & FrmNm & """")
                    If Sysc.WithoutHash = "1" Then
                        ' Here the code has no '#', so with WithoutHash = "1" it is only trimmed.
                        If InStr(1, Trim(ProdCod), "#") > 0 Then
                            ProdCod = Left(ProdCod, InStr(1, Trim(ProdCod), "#") - 1) & Right(ProdCod, 4)
                        Else
                            ProdCod = Trim(ProdCod)
                        End If
                        oWrite.WriteLine("B" & LineB2 & ",50,0,1,2,3,40,B,""" & ProdCod & """")
                    Else
                        oWrite.WriteLine("B" & LineB2 & ",35,0,1,2,3,60,B,""" & ProdCod & """")
                    End If
                    If Sysc.GrnInBcode = 1 Then
                        If Len(Trim(GrNo)) > 0 Then
                            oWrite.WriteLine("A" & LineB1 + 275 & ",55,1,2,1,1,N,""" & GrNo & """")
                        End If
                    End If
                    oWrite.WriteLine("A" & LineB3 & ",125,0,4,1,1,N,"" " & SellingRt & """")
                    oWrite.WriteLine("A" & LineB4 & ",150,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Left(ProdNm, 21) & """")
                    oWrite.WriteLine("A" & LineB4 & ",170,0," & Sysc.BARPROFONTSIZE & ",1,1,N,""" & Mid(ProdNm, 22) & """")
                End If
                oWrite.WriteLine("P" & NoOfLbls)
                oWrite.WriteLine("")
            End If
        ElseIf Sysc.BarPrnTyp = 1 Then
            ' Layout 1 sets a fixed 60 by 50 mm label and prints the name uncut.
            oWrite.WriteLine("SIZE 60 mm,50 mm")
            oWrite.WriteLine("DENSITY 8")
            oWrite.WriteLine("SPEED 3")
            oWrite.WriteLine("REFERENCE 10,0")
            oWrite.WriteLine("SET CUTTER OFF")
            oWrite.WriteLine("SET PEEL OFF")
            oWrite.WriteLine("CLS")
            oWrite.WriteLine("TEXT " & LineB1 & ",0,""" & "2" & """,0,1,1,""" & FrmNm & """""")
            oWrite.WriteLine("BARCODE " & LineB2 & ",30,""" & "128" & """,50,1,1,2,5,""" & ProdCod & """""")
            oWrite.WriteLine("TEXT " & LineB3 & ",110,""" & "2" & """,0,1,1,"" " & SellingRt & """")
            oWrite.WriteLine("TEXT " & LineB4 & ",140,""" & "2" & """,0,1,1,""" & ProdNm & """""")
            oWrite.WriteLine("PRINT " & NoOfLbls)
        ElseIf Sysc.BarPrnTyp = 2 Then
            ' Layout 2 prints the firm, code, price and name, but not the phone number.
            oWrite.WriteLine(ChrW(2) & "@0")
            oWrite.WriteLine(ChrW(2) & "c0000")
            oWrite.WriteLine(ChrW(2) & "O0220")
            oWrite.WriteLine(ChrW(2) & "f220")
            oWrite.WriteLine(ChrW(2) & "KI7" & ChrW(1))
            oWrite.WriteLine(ChrW(2) & "V0")
            oWrite.WriteLine("" & ChrW(2) & "L")
            oWrite.WriteLine("H09")
            oWrite.WriteLine("PC")
            oWrite.WriteLine("D11;")
            oWrite.WriteLine("191100103100020" & FrmNm)
            oWrite.WriteLine("1E4202502750020C" & ProdCod)
            oWrite.WriteLine("111100102600020 " & SellingRt)
            oWrite.WriteLine("191100102400020" & ProdNm)
            oWrite.WriteLine("^02")
            oWrite.WriteLine("Q" & NoOfLbls)
            oWrite.WriteLine("E")
        ElseIf Sysc.BarPrnTyp = 3 Then
            ' Layout 3 prints the price after a fixed text prefix and puts Sysc.BARPROFONTSIZE
            ' into the name's command.
            oWrite.WriteLine("^Q50,3")
            oWrite.WriteLine("^W170")
            oWrite.WriteLine("^H10")
            oWrite.WriteLine("^P" & NoOfLbls)
            oWrite.WriteLine("^S4")
            oWrite.WriteLine("^AT")
            oWrite.WriteLine("^C1")
            oWrite.WriteLine("^R0")
            oWrite.WriteLine("~Q+0")
            oWrite.WriteLine("^O0")
            oWrite.WriteLine("^D0")
            oWrite.WriteLine("^E10")
            oWrite.WriteLine("~R200")
            oWrite.WriteLine("^L")
            oWrite.WriteLine("Dy2-me-dd")
            oWrite.WriteLine("Th:m:s")
            oWrite.WriteLine("AB," & LineB2 & ",218,1,1,0,0," & FrmNm)
            oWrite.WriteLine("AB," & LineB1 & ",242,1,1,0,0," & Phno)
            oWrite.WriteLine("BQ," & LineB1 & ",268,2,5,50,0,3," & ProdCod)
            oWrite.WriteLine("AC," & LineB3 & ",342,1,1,0,0,A.E.D " & SellingRt)
            oWrite.WriteLine("AB," & LineB4 & ",368,1," & Sysc.BARPROFONTSIZE & ",0,0," & ProdNm)
            oWrite.WriteLine("E")
        End If
    End Sub
    ''' <summary>
    ''' Clears the combo box and fills it from the first table that ClassServer.fvGetfirm returns
    ''' for m_Constring. Each item is the trimmed firm name padded or cut to 50 characters, then a
    ''' space, then the code, so the code always starts at character 52: firm "ABC" with code "F01"
    ''' gives "ABC", 48 spaces and "F01". Null fields read as "".
    ''' </summary>
    Public Sub GetFirm(ByRef cmbfirm As ComboBox)
        Dim Clientfun As ClassServer = New ClassServer()
        Dim Dss As DataSet = New DataSet
        Dim Clientdata As DataTable = New DataTable
        Dss = Clientfun.fvGetfirm(m_Constring)
        Clientdata = Dss.Tables(0)
        cmbfirm.Items.Clear()
        For Each Rw As DataRow In Clientdata.Rows
            cmbfirm.Items.Add(Mid(Trim(RnullS(Rw.Item("fm_nm"))) & Space(50), 1, 50) & " " & RnullS(Rw.Item("fm_cod")))
        Next
    End Sub
    ''' <summary>
    ''' Drops the fraction by cutting the number's text at its '.', which truncates toward zero:
    ''' 12.75 gives 12 and -3.9 gives -3. Str always uses '.', whatever the culture, and omits a
    ''' leading zero, so 0.5 becomes ".5"; the '.' is then at 1, and Val of the empty prefix returns
    ''' 0.
    ''' </summary>
    Public Function ConInt(ByVal Amt As Double) As Double
        Dim s As String
        s = LTrim(Str(Amt))
        Dim NeedToConvert As Integer
        NeedToConvert = InStr(1, s, ".")
        If NeedToConvert = 0 Then
            Return Amt
        Else
            Return Val(Mid(s, 1, NeedToConvert - 1))
        End If

    End Function

    ''' <summary>
    ''' Primary screen size in pixels as "width X height", such as "1920 X 1080".
    ''' </summary>
    Public Function ScreenResolution() As String
        Dim w As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim h As Integer = Screen.PrimaryScreen.Bounds.Height

        ScreenResolution = w & " X " & h
    End Function
    Public Sub Centre(ByRef fname As Form)
    End Sub
    ''' <summary>
    ''' Formats Amt right-aligned in exactly Ln characters; null or non-numeric input reads as 0
    ''' through rnull. With Dec &gt; 0 the pattern is Ln - (Dec + 2) '#' signs, then "0.", then Dec
    ''' zeros, so Ln must be at least Dec + 2 or StrDup throws; Ln 10 with Dec 2 gives "######0.00",
    ''' and 3.5 prints as six spaces and "3.50". coma = "Y" with Ln over 3 puts a comma after the
    ''' first '#', which turns on digit grouping.
    ''' </summary>
    Public Function TransformN(ByVal Amt As Object, ByVal Ln As Integer, Optional ByVal Dec As Integer = 0, Optional ByVal Zero As Boolean = False, Optional ByVal coma As String = "") As String
        Dim Nm As Double
        Dim Wk, Res As String
        Nm = Val(rnull(Amt))
        If Dec = 0 Then
            If Zero Then
                Wk = StrDup(Ln, "#")
                If Ln > 3 And coma = "Y" Then Wk = Mid(Wk, 1, 1) & "," & Mid(Wk, 2, Ln - 1)
                Res = Space(Ln) & Format(Nm, Wk)
            Else
                ' Without Zero the last placeholder is '0', so zero prints as "0": Ln 6 gives
                ' "#####0", and 42 prints as four spaces and "42".
                Wk = StrDup(Ln - 1, "#") & "0"
                If Ln > 3 And coma = "Y" Then Wk = Mid(Wk, 1, 1) & "," & Mid(Wk, 2, Ln - 1)
                Res = Format(Nm, Wk)
            End If

        Else
            If Zero Then
                If Nm <> 0 Then
                    Wk = StrDup(Ln - (Dec + 2), "#") & "0." & StrDup(Dec, "0")
                    If Ln > 3 And coma = "Y" Then Wk = Mid(Wk, 1, 1) & "," & Mid(Wk, 2, Ln - 1)
                    Res = Format(Nm, Wk)
                Else
                    Wk = StrDup(Ln, "#")
                    If Ln > 3 And coma = "Y" Then Wk = Mid(Wk, 1, 1) & "," & Mid(Wk, 2, Ln - 1)
                    Res = Format(Nm, Wk)
                End If
            Else
                Wk = StrDup(Ln - (Dec + 2), "#") & "0." & StrDup(Dec, "0")
                If Ln > 3 And coma = "Y" Then Wk = Mid(Wk, 1, 1) & "," & Mid(Wk, 2, Ln - 1)
                Res = Format(Nm, Wk)
            End If

        End If

        ' Zero blanks a zero result here, whatever pattern formatted it; the padding below then
        ' keeps it Ln wide.
        If Nm = 0 Then
            If Zero Then Res = Space(Len(Res))
        End If
        ' Padding on the left and keeping the rightmost Ln characters right-aligns the text; a
        ' longer result keeps only its last Ln characters.
        Res = Microsoft.VisualBasic.Right(Space(Ln) & Res, Ln)
        Return Res

    End Function

    ''' <summary>
    ''' Closes the shared connection and returns the same object, as an Object, since no return type
    ''' is declared.
    ''' </summary>
    Public Function m_fvCloseConnection()
        m_oConn.Close()
        Return m_oConn
    End Function
    ''' <summary>
    ''' Database null becomes the date parsed from the fixed text below; any other value is
    ''' converted to Date implicitly.
    ''' </summary>
    Public Function rNullD(ByVal vData As Object) As Date
        If IsDBNull(vData) Then
            rNullD = "1 jan 1900"
        Else
            rNullD = vData
        End If
    End Function

    ''' <summary>
    ''' Database null becomes 0; anything else goes through Val, which reads leading digits and
    ''' ignores the rest, so "12abc" gives 12 and "abc" gives 0.
    ''' </summary>
    Public Function rnull(ByVal RData As Object) As Double
        If IsDBNull(RData) Then
            rnull = 0
        Else
            rnull = Val(RData)
        End If
        Return rnull
    End Function
    ''' <summary>
    ''' DoEvents lets pending messages finish, so that the selection is not lost. Not while a mouse
    ''' button is down: under Mono the box is focused by the click before it takes the mouse, so the
    ''' release would run first and the box would keep the mouse, and every later click goes to it.
    ''' </summary>
    Public Sub SelectAll(ByVal Ctl As TextBox)
        ' Any error while selecting jumps to L0, whose Resume Next continues with the statement
        ' after the one that failed.
        On Error GoTo L0
        Ctl.SelectionStart = 0
        Ctl.SelectionLength = Len(Ctl.Text)
        If Control.MouseButtons = MouseButtons.None Then System.Windows.Forms.Application.DoEvents()
        Exit Sub
L0:
        Resume Next
    End Sub
    Public Function RnullS(ByVal RData As Object) As String
        ' Database null becomes ""; anything else is converted to String implicitly. If that
        ' conversion fails, On Error Resume Next skips the assignment and the function returns
        ' Nothing; a Nothing input also comes back as Nothing.
        On Error Resume Next
        If IsDBNull(RData) Then
            RnullS = ""
        Else
            RnullS = RData
        End If

    End Function
    Public Function LastDayInMonth(ByVal dtmDate As Date) As Date
        ' Day 0 of the next month is the last day of this one; DateSerial rolls month 13 into
        ' January of the next year, so any December date gives the 31st, and February in a leap
        ' year gives the 29th.
        LastDayInMonth = DateSerial(Year(dtmDate), Month(dtmDate) + 1, 0)
    End Function
    ''' <summary>
    ''' Counts non-overlapping occurrences: after each match, i jumps past the matched text. Str is
    ''' lowercased and Substr is not, so only lowercase letters in Substr can match. For "Abab" and
    ''' "ab", the first search finds "ab" at 1 and i becomes 2; the second finds it at 1 of "ab" and
    ''' i becomes 4, giving 2. "aaa" with "aa" gives 1.
    ''' </summary>
    Public Function Occurancecountofsubstring(ByVal Str As String, ByVal Substr As String) As Integer
        Dim i, Pos As Integer
        Dim stTxt As String
        Occurancecountofsubstring = 0
        i = 0
        Do While (i < Str.Length)
            stTxt = Mid(LCase(Str), i + 1, Len(Str) - (i))
            Pos = InStr(stTxt, Substr)
            If Pos > 0 Then
                Occurancecountofsubstring = Occurancecountofsubstring + 1
                i = i + (Pos + Len(Substr) - 1)
            Else
                i = Str.Length
            End If
        Loop
    End Function
    ''' <summary>
    ''' Loads the whole file, throwing if it is missing or not well-formed XML, and returns the
    ''' inner text of the first node that the XPath expression Node selects from the root element;
    ''' "A" finds a child named A of the root. With the resolver turned off, references to outside
    ''' resources are not fetched.
    ''' </summary>
    Public Function SplitXml(ByVal Filname As String, ByVal Node As String) As String
        Dim xmld As XmlDocument
        xmld = New XmlDocument()
        xmld.XmlResolver = Nothing
        xmld.Load(Filname)
        Dim x As System.Xml.XmlNode = xmld.DocumentElement
        ' An empty or missing element reads as "".
        SplitXml = x.SelectSingleNode(Node)?.InnerText

    End Function

    ''' <summary>
    ''' Writes a report grid's first Cols columns, headings first, to StartupPath/CSV/Name.csv with
    ''' each value quoted, and says where. The grid's blank new row is left out.
    ''' </summary>
    Public Sub WriteGridCsv(ByVal Grid As DataGridView, ByVal Cols As Integer, ByVal Name As String)
        Dim Fl As String = Application.StartupPath & "/CSV/" & Name & ".csv"
        Dim Ln As String
        System.IO.Directory.CreateDirectory(Application.StartupPath & "/CSV")
        ' The StreamWriter replaces any earlier file of that name, and Using closes it before the
        ' message box appears.
        Using Sw As New System.IO.StreamWriter(Fl)
            ' Index -1 writes the heading row ahead of the data rows, so one loop serves both.
            For i As Integer = -1 To Grid.RowCount - 1
                If i >= 0 AndAlso Grid.Rows(i).IsNewRow Then Exit For
                Ln = ""
                ' Cols must not exceed the grid's column count, or the indexer throws. Each value
                ' is wrapped in quotes, and a quote inside it is doubled, so He said "hi" is
                ' written as "He said ""hi""".
                For j As Integer = 0 To Cols - 1
                    Ln = Ln & If(j = 0, "", ",") & """" & Replace(Trim(RnullS(If(i < 0, Grid.Columns(j).HeaderText, Grid.Rows(i).Cells(j).Value))), """", """""") & """"
                Next
                Sw.WriteLine(Ln)
            Next
        End Using
        MsgBox("Saved to " & Fl)
    End Sub

    ''' <summary>
    ''' Under Mono a bound grid's own new row loses the lines typed into it. The entry grids call this
    ''' where they bind or clear their table: the grid's new row is turned off and the table keeps one
    ''' blank line at its end; when an edit ends and the last line has a value in the code column
    ''' CodeCol, the next blank line is added; it is also added when an edit begins on the last line,
    ''' so that Enter there moves down as it does into a grid's own new row (the screens' queued Up and
    ''' Right keys count on that). BlankLine tells such a line, which a save leaves out.
    ''' Mono also takes away the focused editing control when an edit ends, and its form then makes its
    ''' first control active (on the entry screens the voucher box, whose GotFocus and Validating clear
    ''' or reload the grid) and goes back to the grid; so the grid takes the focus first, once the cell
    ''' is validated.
    ''' </summary>
    Public Sub KeepNewLine(ByVal Grid As DataGridView, Optional ByVal CodeCol As Integer = 1)
        Grid.AllowUserToAddRows = False
        ' The code column is stored before AddNewLine and the handlers run, because each of them
        ' reads it from NewLineCols.
        NewLineCols(Grid) = CodeCol
        ' Each handler is removed before it is added, so calling KeepNewLine again for the same
        ' grid, on every bind or clear, leaves one copy of each handler attached.
        RemoveHandler Grid.CellEndEdit, AddressOf NewLine_CellEndEdit
        AddHandler Grid.CellEndEdit, AddressOf NewLine_CellEndEdit
        RemoveHandler Grid.CellValidated, AddressOf NewLine_CellValidated
        AddHandler Grid.CellValidated, AddressOf NewLine_CellValidated
        RemoveHandler Grid.CellBeginEdit, AddressOf NewLine_CellBeginEdit
        AddHandler Grid.CellBeginEdit, AddressOf NewLine_CellBeginEdit
        RemoveHandler Grid.Enter, AddressOf NewLine_Enter
        AddHandler Grid.Enter, AddressOf NewLine_Enter
        AddNewLine(Grid)
    End Sub

    ''' <summary>
    ''' Code column per grid, set by KeepNewLine before it attaches the handlers, so their lookups
    ''' always find the grid's entry.
    ''' </summary>
    Private NewLineCols As New Dictionary(Of DataGridView, Integer)

    Private Sub NewLine_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        Dim Grid As DataGridView = sender
        ' Mono begins an edit on any key, the Alt of a button's Alt+letter too; that edit is refused.
        If (Control.ModifierKeys And Keys.Alt) <> 0 Then e.Cancel = True
        ' The blank line is added only when the grid's own new row is off, the edit starts on the
        ' grid's last row, and the grid is bound directly to a DataTable; the row being edited
        ' then stops being the last one.
        If Not e.Cancel AndAlso Not Grid.AllowUserToAddRows AndAlso e.RowIndex = Grid.Rows.Count - 1 AndAlso TypeOf Grid.DataSource Is DataTable Then CType(Grid.DataSource, DataTable).Rows.Add()
    End Sub

    ' .NET makes a cell current when a grid without one gets the focus, Mono does not: such a grid
    ' (reached by Tab, or bound anew) takes its last line's code cell, where the next item is typed.
    Private Sub NewLine_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim Grid As DataGridView = sender
        ' This handler is attached only by KeepNewLine, so NewLineCols(Grid) has an entry.
        If Grid.CurrentCell Is Nothing AndAlso Grid.Rows.Count > 0 Then Grid.CurrentCell = Grid(NewLineCols(Grid), Grid.Rows.Count - 1)
    End Sub

    Private Sub NewLine_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim Grid As DataGridView = sender
        ' Acts only when the editing control itself holds the focus; otherwise the focus is left
        ' where it is.
        If Grid.EditingControl IsNot Nothing AndAlso Grid.EditingControl.Focused Then Grid.Focus()
    End Sub

    Private Sub NewLine_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        ' A screen that turns the grid's own new row back on stops both this handler and
        ' NewLine_CellBeginEdit from adding lines.
        If Not CType(sender, DataGridView).AllowUserToAddRows Then AddNewLine(sender)
    End Sub

    Private Sub AddNewLine(ByVal Grid As DataGridView)
        Dim Dt As DataTable = TryCast(Grid.DataSource, DataTable)
        If Dt Is Nothing Then Exit Sub
        ' Select() with no filter returns only the current rows, so a deleted last row is passed
        ' over and the check looks at the last live line. An empty table, or one whose last line
        ' has a code, gets a blank line: [A1] becomes [A1, blank], and a second call adds nothing.
        Dim Rs() As DataRow = Dt.Select()
        If Rs.Length = 0 OrElse Not BlankLine(Rs(Rs.Length - 1), NewLineCols(Grid)) Then Dt.Rows.Add()
    End Sub

    Public Function BlankLine(ByVal Row As DataRow, Optional ByVal CodeCol As Integer = 1) As Boolean
        ' A deleted row counts as blank, and OrElse stops there, because reading a field of a
        ' deleted row throws; otherwise a code that is null or only spaces makes the line blank.
        Return Row.RowState = DataRowState.Deleted OrElse Trim(RnullS(Row(CodeCol))) = ""
    End Function

    ''' <summary>A copy of the table without its blank lines (BlankLine), which a save writes as XML.
    ''' ItemArray takes a line's values as shown, an edit still pending in it included.</summary>
    Public Function FilledLines(ByVal Dt As DataTable, Optional ByVal CodeCol As Integer = 1) As DataTable
        ' Clone copies the columns and constraints but no rows. Each kept line is added anew, so
        ' every row in the copy is Added and separate from Dt; Dt.Rows still holds deleted rows,
        ' which BlankLine drops.
        FilledLines = Dt.Clone()
        For Each R As DataRow In Dt.Rows
            If Not BlankLine(R, CodeCol) Then FilledLines.Rows.Add(R.ItemArray)
        Next
    End Function
End Module
