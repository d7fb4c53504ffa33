' Posts period-closing data for the range from DtpFr to DtpTo. UpdateTrn asks UpdataFn for four
' closing strings: cash sales, credit sales, SRPAY and purchase. It stores them with the start
' date on Updata, then sends Updata, the CmdAdd flag and the end date to InsertSalesPosting.
' Posting starts from a confirmed Add click or from a Timer1 tick. Ras is a separate helper that
' blanks punctuation.
Imports System.Data.SqlClient
Public Class AcPost
    ''' <summary>
    ''' Updata carries the start date and the four payloads from UpdateTrn into InsertSalesPosting;
    ''' both objects live as long as the form.
    ''' </summary>
    Dim Updata As ClassAcPost = New ClassAcPost()
    Dim UpdataFn As ClassAcPostFn = New ClassAcPostFn()
    Private Sub SpRct_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With auto-validation off, the form can close even while a control holds input that fails
        ' validation.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub SpRct_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            ' A No answer leaves the form open; other keys do nothing here.
            If MsgBox("Do you want exit  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                Me.Close()
            End If
        Else

        End If


    End Sub

    Private Sub SpRct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Setting KeyChar to Nothing swallows the typed semicolon.
        If e.KeyChar = ";" Then
            e.KeyChar = Nothing
        End If
    End Sub


    Private Sub SpRct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FraCus.Visible = True
        ' The flag starts empty and becomes "Y" only after a confirmed click, so a timer run
        ' before any click sends an empty flag to InsertSalesPosting.
        CmdAdd.Tag = ""
        Dim StrSql As String
        Dim SalesTypeValue As Object
        Dim DS As New DataSet
        m_Date = Date.Today
        Try
            ' 01/01/1900 is treated as an unset date and replaced by today; any failure is
            ' reported and the load carries on.
            If DtpFr.Text = "01/01/1900" Then
                DtpFr.Text = Date.Today
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Cannot proceed further")
        End Try
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click

        ' DefaultButton2 makes No the default, so pressing Enter does not post.
        If MsgBox("Confirm", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            CmdAdd.Tag = "Y"
            UpdateTrn()
        End If

    End Sub

    Private Sub UpdateTrn()
        Dim I As Integer
        Dim tmpUpdat As Boolean = False
        ' The timer is switched off first, so one tick posts once and a later tick needs the timer
        ' enabled again.
        Timer1.Enabled = False
        Dim swStringWriter As New System.IO.StringWriter
        swStringWriter = New System.IO.StringWriter
        Dim Strqry As String = ""
        Dim DtpDate As DateTime
        DtpDate = DtpFr.Value
        '-------------CLOSING DATA-------------
        Updata.Pdt = Format(DtpDate, "yyyy-MM-dd")
        Strqry = UpdataFn.GetCASHSALESCLOSING(Updata.Pdt, Format(DtpTo.Value, "yyyy-MM-dd"))
        ' Every occurrence of the text NewDataSet is replaced, including any inside data values,
        ' not just the root tag.
        Updata.CashSalespost = Replace(Strqry, "NewDataSet", "DocumentElement")
        Strqry = UpdataFn.GetCREDITSALESCLOSING(Updata.Pdt, Format(DtpTo.Value, "yyyy-MM-dd"))
        Updata.CreditsalePOst = Replace(Strqry, "NewDataSet", "DocumentElement")
        Strqry = UpdataFn.GetSRPAYCLOSING(Updata.Pdt, Format(DtpTo.Value, "yyyy-MM-dd"))
        Updata.Srpaypost = Replace(Strqry, "NewDataSet", "DocumentElement")
        Strqry = UpdataFn.GetpurchaseCLOSING(Updata.Pdt, Format(DtpTo.Value, "yyyy-MM-dd"))
        Updata.PurPost = Replace(Strqry, "NewDataSet", "DocumentElement")


        Dim recUpdata As String = UpdataFn.InsertSalesPosting(Updata, CmdAdd.Tag, Format(DtpTo.Value, "yyyy-MM-dd"))

        ' Only "Over" or "0" count as success; any other result, such as "1" or an empty string,
        ' shows Not updated.
        If recUpdata <> "Over" And recUpdata <> "0" Then
            MsgBox("Not updated")
        Else
            MsgBox("OVER")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateTrn()
    End Sub
    ''' <summary>
    ''' Trims the input, then turns each of 21 listed characters into a space, trimming after every
    ''' step, so "(x)" becomes "x" while "A&amp;B" keeps an inner space as "A B".
    ''' </summary>
    Function Ras(ByVal vData As String) As String
        Dim vchar As String
        vchar = Trim(Replace(Trim(vData), "&", " "))
        vchar = Trim(Replace(Trim(vchar), "(", " "))
        vchar = Trim(Replace(Trim(vchar), ")", " "))
        vchar = Trim(Replace(Trim(vchar), "-", " "))
        vchar = Trim(Replace(Trim(vchar), "%", " "))
        vchar = Trim(Replace(Trim(vchar), "@", " "))
        vchar = Trim(Replace(Trim(vchar), "#", " "))
        vchar = Trim(Replace(Trim(vchar), "$", " "))
        vchar = Trim(Replace(Trim(vchar), "^", " "))
        vchar = Trim(Replace(Trim(vchar), "+", " "))
        vchar = Trim(Replace(Trim(vchar), "=", " "))
        vchar = Trim(Replace(Trim(vchar), "{", " "))
        vchar = Trim(Replace(Trim(vchar), "}", " "))
        vchar = Trim(Replace(Trim(vchar), "'", " "))
        vchar = Trim(Replace(Trim(vchar), "[", " "))
        vchar = Trim(Replace(Trim(vchar), "]", " "))
        vchar = Trim(Replace(Trim(vchar), ":", " "))
        vchar = Trim(Replace(Trim(vchar), ";", " "))
        vchar = Trim(Replace(Trim(vchar), "*", " "))
        vchar = Trim(Replace(Trim(vchar), "`", " "))
        vchar = Trim(Replace(Trim(vchar), ".", " "))
        Ras = vchar
    End Function

    Private Sub FraCus_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FraCus.Enter

    End Sub

    Private Sub DtpFr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpFr.ValueChanged

    End Sub
End Class
