Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing.PrinterSettings
Imports System.Data.SqlClient
''' <summary>
''' Login screen that loads connection settings on open, checks a user's password and then opens
''' Mainform with session globals filled in. Load splits a pipe-delimited string from
''' Srv.fsGetXMLData into module globals and builds both connection strings, so it must run before
''' login, which queries through m_Constring. Login then sets user and branch globals, reads the
''' firm's e-invoice fields and the settings row, shows Mainform and closes this form. A separate
''' key box accepts only values derived from Lslno and passes a match to Srv.
''' </summary>
Public Class frmLogin
    Dim Srv As New ClassServer
    Private Lslno As Double


    Private Userdata As New ClassUser
    Private UserdataFn As New ClassUserFn
    Private Lstring As String

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' While the form is active, a failed Validating keeps focus in that control; leaving the
        ' form turns validation off again.
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
    End Sub
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears any cancel left by a failed validation, so the form can still close.
        e.Cancel = False
    End Sub
    Private Sub Form_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
    End Sub

    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click

        ' The ID is upper-cased before lookup, so "abc" is looked up and stored as "ABC".
        txtUserID.Text = UCase(txtUserID.Text)
        UserdataFn.GetUser(Trim(txtUserID.Text), Userdata)
        ' Or evaluates both sides; RnullS covers a null stored password, and trimming ignores
        ' trailing spaces. An unknown user and a wrong password get the same message.
        If Not Userdata.UsrExists Or Trim(txtPassword.Text) <> Trim(RnullS(Userdata.UsrPwd)) Then
            MessageBox.Show("Invalid Password")
            Exit Sub
        End If

        ' Without branch accounting the branch is always "001".
        If m_BranchAccounting = False Then
            m_BranchCode = "001"
        End If
        m_UserTyp = 0
        m_LogedinUser = Trim(txtUserID.Text)

        ' From here any error, such as no FIRM row making Rows(0) throw, is skipped and Mainform
        ' still opens.
        On Error Resume Next
        ' The e-invoice service, and the firm's client id, hash and GSTIN the e-invoice screens default to.
        m_Eurl = System.Configuration.ConfigurationManager.AppSettings("EInvoiceUrl")
        Dim Fm As New DataTable
        Dim FmDa As New SqlDataAdapter("select FM_CLIENTID,FM_CLIENTHASH,FM_ST FROM FIRM with (nolock) where FM_NM=@nm", m_Constring)
        FmDa.SelectCommand.Parameters.AddWithValue("@nm", m_sFirm)
        FmDa.Fill(Fm)
        m_clientId = RnullS(Fm.Rows(0)("FM_CLIENTID")) : m_ClientHash = RnullS(Fm.Rows(0)("FM_CLIENTHASH")) : m_Gstin = RnullS(Fm.Rows(0)("FM_ST"))
        ' The settings row, with the working date m_Date, read once here so that every screen has it.
        SyscFn.GetSysc(Sysc)

        Dim fnObj As New Mainform
        fnObj.Show()
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        End
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Lstr As String
        Lstr = ScreenResolution()
        ' Only exact strings match; any other resolution uses the last branch.
        If Lstr = "800 X 600" Then
            pnlLogin.Top = 140
            pnlLogin.Left = 500
            pnlLogin.Visible = True
        ElseIf Lstr = "1024 X 768" Then
            pnlLogin.Top = 225
            pnlLogin.Left = 700
            pnlLogin.Visible = True
        ElseIf Lstr = "1280 X 768" Then
            pnlLogin.Top = 225
            pnlLogin.Left = 800
            pnlLogin.Visible = True
        Else
            pnlLogin.Top = 225
            pnlLogin.Left = 800
            pnlLogin.Visible = True
        End If
        Dim Data As Object
        Dim Lver As String
        Lver = Srv.fsGetXMLData
        ' Fields are positional, index 0 server through 12 computer name; fewer than 13 fields
        ' throws.
        Data = Split(Lver, "|", , vbBinaryCompare)
        m_sServer = Data(0)
        m_sDatabase = Data(1)
        m_sUser = Data(2)
        m_sPwd = Data(3)
        ' Val gives 0 for non-numeric text.
        m_IDecpos = Val(Data(4))
        m_sFirm = Data(5)
        m_sFirmAdd = Data(6)
        m_mthbase = Data(7)
        m_WsPort = Data(8)
        m_Gmailac = Data(9)
        m_GmailPwd = Data(10)
        m_emailCC = Data(11)
        m_Computername = Data(12)
        m_IQtypos = 3

        ' SQL authentication; the second string differs only in using m_mthbase as the catalog.
        m_Constring = "Server=" & m_sServer & ";Initial Catalog=" & m_sDatabase & ";User Id=" & m_sUser & ";Pwd=" & m_sPwd & ""
        m_AcConstring = "Server=" & m_sServer & ";Initial Catalog=" & m_mthbase & ";User Id=" & m_sUser & ";Pwd=" & m_sPwd & ""
    End Sub

    Private Sub pnlLogin_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLogin.Paint

    End Sub


    Private Sub TxtKey_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtKey.Validating

        ' Either derived value passes; with Lslno = 45300 they are Int(454) = 454 and Int(580.97)
        ' = 580.
        If Val(TxtKey.Text) <> Int(Lslno / 453 + 354) And Val(TxtKey.Text) <> Int(Lslno / 354 + 453) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLock.Click
        ' Same two-value test as validation; only a match reaches Srv.fbAddLmaster.
        If Val(TxtKey.Text) = Int(Lslno / 453 + 354) Or Val(TxtKey.Text) = Int(Lslno / 354 + 453) Then
            Srv.fbAddLmaster(Val(TxtKey.Text), Val(TxtNod.Text), Lstring)
        End If
    End Sub
End Class
