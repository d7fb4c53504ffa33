' Composes and sends one email over SMTP from this form. A caller can prefill the sender,
' password, recipients, subject, body and first attachment through Sendmail, and Load fills the
' sender from the stored account only when Sendmail has not already done so. File paths for up to
' four attachments are kept in control Tags: TxtBody.Tag holds the first, and LinkLblA2, LinkLblA3
' and LinkLbl4 hold the other three. MailSend reads all of these, sends the message, and clears
' the attachment slots only after a successful send.
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Convert
Imports Newtonsoft.Json
Imports System.Net.WebClient
Imports System.Net
Imports QRCoder
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Color

Public Class Mail_Frm
    Dim m_RtnCol As Int16
    Dim m_FilterFld As String
    Dim m_SortFld As String
    Dim m_Qry As String
    Dim m_Heading As String
    Dim m_Datatable As New DataTable
    Dim m_SetHeading As Boolean
    Dim m_ColDetails As Array
    Dim m_ColSelected As Integer
    Dim rowToSelect As DataGridViewRow
    Dim Cusdata As New ClassCustomer
    Dim CusdataFn As New ClassCustomerFn
    ''' <summary>
    ''' Set by Sendmail so that Load does not overwrite a caller-supplied sender account and
    ''' password.
    ''' </summary>
    Dim m_FromSet As Boolean

    Private Sub Search_Frm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so the form returns to normal size even after being minimised
        ' or maximised.
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub Search_Frm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Search_Frm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape, so pressing Escape closes the form.
        If e.KeyCode = 27 Then
            Me.Close()
        End If
    End Sub

    Private Sub Search_Frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    Private Sub Search_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_SetHeading = False
        ' Load runs when the form is first shown, so it fills in the stored account and password
        ' only when none were set earlier through Sendmail.
        If Not m_FromSet Then
            Me.LblFrom.Text = m_Gmailac
            Me.LblFrom.Tag = m_GmailPwd
        End If
    End Sub
    ''' <summary>
    ''' The password travels in LblFrom.Tag rather than in the label text, and Fil becomes the first
    ''' attachment path in TxtBody.Tag. No return value is assigned.
    ''' </summary>
    Public Function Sendmail(ByVal Gmailacc As String, ByVal Gpwd As String, ByVal Subject As String, ByVal Fil As String, ByVal Toad As String, ByVal Cpy As String, ByVal Body As String) As Boolean
        LblFrom.Text = Gmailacc
        m_FromSet = True
        TxtTo.Text = Toad
        TxtCC.Text = Cpy
        LblFrom.Tag = Gpwd
        TxtBody.Text = Body
        TxtSub.Text = Subject
        TxtBody.Tag = Fil
    End Function

    Public Sub MailSend()
        Try
            Dim Mailcli As New System.Net.Mail.SmtpClient
            Dim mailmsg As New System.Net.Mail.MailMessage
            Dim attachment As System.Net.Mail.Attachment

            Mailcli.UseDefaultCredentials = False
            ' The sender label doubles as the SMTP user name, so the login account and the From
            ' address are always the same.
            Mailcli.Credentials = New System.Net.NetworkCredential(Me.LblFrom.Text, CStr(Me.LblFrom.Tag))
            ' Port 587 with EnableSsl makes SmtpClient connect in plain text and then upgrade
            ' through STARTTLS. The MailServer setting (host,port,SSL) names another server.
            Dim Smtp() As String = Split(If(System.Configuration.ConfigurationManager.AppSettings("MailServer"), "smtp.gmail.com,587,True"), ",")
            ' The setting must have at least three comma-separated parts; for example,
            ' "host,25,False" gives Host "host", Port 25 and EnableSsl False through implicit
            ' string conversion. A shorter value throws, and the outer Catch reports it.
            Mailcli.Port = Smtp(1)
            Mailcli.Host = Smtp(0)
            Mailcli.EnableSsl = Smtp(2)
            Mailcli.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
            mailmsg = New System.Net.Mail.MailMessage
            mailmsg.From = New System.Net.Mail.MailAddress(Me.LblFrom.Text)
            ' MailAddressCollection.Add parses a comma-separated list, so several recipients can
            ' be typed in one box. A malformed address throws and is reported by the outer Catch.
            mailmsg.To.Add(Trim(Me.TxtTo.Text))
            If Len(Trim(Trim(Me.TxtCC.Text))) <> 0 Then mailmsg.CC.Add(Me.TxtCC.Text)
            If Len(Trim(Me.TxtBcc.Text)) <> 0 Then mailmsg.Bcc.Add(Trim(Me.TxtBcc.Text))
            mailmsg.Subject = Me.TxtSub.Text
            mailmsg.Body = Me.TxtBody.Text
            ' A Tag that was never set is Nothing, which VB's Trim turns into an empty string, so
            ' it counts as no attachment.
            If Len(Trim(Me.TxtBody.Tag)) <> 0 Then
                attachment = New System.Net.Mail.Attachment(Trim(Me.TxtBody.Tag))
                mailmsg.Attachments.Add(attachment)
            End If
            If Len(Trim(Me.LinkLblA2.Tag)) <> 0 Then
                attachment = New System.Net.Mail.Attachment(Trim(Me.LinkLblA2.Tag))
                mailmsg.Attachments.Add(attachment)
            End If
            If Len(Trim(Me.LinkLblA3.Tag)) <> 0 Then
                attachment = New System.Net.Mail.Attachment(Trim(Me.LinkLblA3.Tag))
                mailmsg.Attachments.Add(attachment)
            End If
            If Len(Trim(Me.LinkLbl4.Tag)) <> 0 Then
                attachment = New System.Net.Mail.Attachment(Trim(Me.LinkLbl4.Tag))
                mailmsg.Attachments.Add(attachment)
            End If
            Try
                Mailcli.Send(mailmsg)
            Finally
                ' Attachment(path) opens the file, and disposing the collection releases those
                ' file handles whether Send succeeds or throws.
                mailmsg.Attachments.Dispose()
            End Try
            ' The reset below runs only after Send returns, so on failure every field and
            ' attachment stays in place for a retry.
            MsgBox("Mail Sent")
            Me.TxtBody.Tag = ""
            Me.LinkLblA1.Text = "Attachment 1"
            Me.LinkLblA2.Text = "Attachment 2"
            Me.LinkLblA3.Text = "Attachment 3"
            Me.LinkLbl4.Text = "Attachment 4"
            Me.LinkLblA2.Tag = ""
            Me.LinkLblA3.Tag = ""
            Me.LinkLbl4.Tag = ""
        Catch
            ' Any failure in building or sending the message ends up here, including bad
            ' addresses, missing attachment files and SMTP errors.
            MsgBox(Err.Description)
        End Try
    End Sub


    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click
        MailSend()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAttach.Click
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.TxtFilename.Text = Me.OpenFileDialog1.FileName
        ' Only the full path in TxtBody.Tag is used for sending. Because it shares the first
        ' attachment slot with LinkLblA1, whichever of the two was picked last is the one that
        ' gets sent.
        Me.TxtFilename.Tag = Me.OpenFileDialog1.SafeFileName
        Me.TxtBody.Tag = Me.OpenFileDialog1.FileName
    End Sub
    Private Sub Get_Details()
        Dim mDs As New DataSet
        Dim mdt1 As New DataTable
        Dim mdt2 As New DataTable
        mDs.Clear()
        If mDs.Tables(0).Rows.Count > 0 Then
            TxtTo.Text = RnullS(mDs.Tables(0).Rows(0).Item("su_email"))
        End If
        mdt1 = mDs.Tables(0)
        TxtCC.Text = ""
        For Each mRow1 As DataRow In mdt1.Rows
            mdt2 = mDs.Tables(0)
            For Each mRow2 As DataRow In mdt2.Rows
                If Len(Trim(RnullS(mRow2.Item("ce_mail")))) <> 0 Then
                    ' A comma is added only when the CC box already holds text, so values "A" and
                    ' then "B" give "A,B" with no leading comma.
                    TxtCC.Text = TxtCC.Text + IIf(Len(Trim(TxtCC.Text)) = 0, Trim(RnullS(mRow2.Item("ce_mail"))), "," + Trim(RnullS(mRow2.Item("ce_mail"))))
                End If
            Next
        Next
    End Sub
    Private Sub CmdSrch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSrch.Click
        ' OptSup chooses between the supplier lookup in Get_Details and the customer search
        ' m_CusSrch, which receives the code box. Each branch acts further only if the code box
        ' holds text afterwards.
        If OptSup.Checked = True Then
            Txtcod.Text = ""
            If Len(Trim(Txtcod.Text)) <> 0 Then Get_Details()
        Else
            Txtcod.Text = ""
            m_CusSrch(Txtcod, "")
            If Len(Trim(Me.Txtcod.Text)) <> 0 Then
                If Me.Cusdata.Cuexists Then
                End If
            End If
        End If
    End Sub
    Private Sub LinkLblA1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblA1.LinkClicked
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.LinkLblA1.Text = Me.OpenFileDialog1.FileName
        ' The first link label writes its path to TxtBody.Tag rather than to its own Tag, because
        ' that is where MailSend reads the first attachment.
        Me.TxtBody.Tag = Me.OpenFileDialog1.FileName
    End Sub

    Private Sub LinkLblA2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblA2.LinkClicked
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.LinkLblA2.Text = Me.OpenFileDialog1.FileName
        ' The other link labels keep their own path in Tag, and MailSend attaches each one that is
        ' non-empty.
        Me.LinkLblA2.Tag = Me.OpenFileDialog1.FileName
    End Sub

    Private Sub LinkLblA3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblA3.LinkClicked
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.LinkLblA3.Text = Me.OpenFileDialog1.FileName
        Me.LinkLblA3.Tag = Me.OpenFileDialog1.FileName
    End Sub

    Private Sub LinkLbl4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLbl4.LinkClicked
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Me.LinkLbl4.Text = Me.OpenFileDialog1.FileName
        Me.LinkLbl4.Tag = Me.OpenFileDialog1.FileName
    End Sub
End Class
