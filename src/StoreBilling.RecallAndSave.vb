' Handles the store billing form's scale reading, copying a past sales bill, user checks, XML item
' import and final save. Get_Weight reads one frame from a serial scale and turns its digits into
' a weight. The copy panel checks a bill number first and only then loads that bill. The user ID
' check fills Userdata, which the password check then compares against. BtnFinal_Click saves the
' bill, shows it again and resets the form.
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class StoreBilling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Retries by jumping back to L1. If no usable frame arrives after five tries, or an exception
    ''' occurs, the function returns its default of 0.
    ''' </summary>
    Public Function Get_Weight() As Double

        Dim I As Integer = 0
        ' Tries is declared above L1, so GoTo L1 does not reset it and the five-try limit holds.
        Dim Tries As Integer = 0
        Try
L1:
            ' A SerialPort's PortName cannot be changed while it is open, so the port is closed
            ' before it is reassigned.
            If Mscomm1.IsOpen Then Mscomm1.Close()
            Mscomm1.PortName = "COM" & m_WsPort
            Mscomm1.Open()

            Mscomm1.BaudRate = 2400
            Mscomm1.Parity = System.IO.Ports.Parity.None
            Mscomm1.DataBits = 8
            Mscomm1.ReceivedBytesThreshold = 1
            Mscomm1.RtsEnable = True
            Mscomm1.DtrEnable = True
            Mscomm1.BreakState = True 'rtseable dtr enable  company - Digiweigh 
            Mscomm1.ReadTimeout = 2000
            ' Clearing the buffers makes ReadLine wait for a fresh frame instead of returning
            ' stale bytes.
            Mscomm1.DiscardInBuffer()
            Mscomm1.DiscardNull = False
            Mscomm1.DiscardOutBuffer()

            Dim Tmp As String
            ' With ReadTimeout at 2000, a silent scale makes ReadLine throw after two seconds.
            ' That goes to Catch, not to the retry loop.
            Tmp = Replace(Mscomm1.ReadLine(), Chr(10), "")
            Tmp = Replace(Tmp, "/", "")

            ' These three loops strip every character except 0, 12, 13 (carriage return), '.' and
            ' the digits 48 to 57.
            For I = 1 To 11
                Tmp = Replace(Tmp, Chr(I), "")
            Next

            For I = 14 To 45 ' changed to 45
                Tmp = Replace(Tmp, Chr(I), "")
            Next

            For I = 58 To 255
                Tmp = Replace(Tmp, Chr(I), "")
            Next

            ' A frame is accepted only if it still holds a carriage return and at least seven
            ' characters.
            I = InStr(1, Tmp, vbCr)

            ' Each retry closes, reopens and reads the port again. After five failed frames the
            ' port is closed and 0 is returned.
            If I = 0 Or Len(Tmp) < 7 Then
                Tries = Tries + 1
                If Tries >= 5 Then
                    Mscomm1.Close()
                    Exit Function
                End If
                GoTo L1
            End If
            ' Takes the six characters that end just before the last one. For example, "0012.5"
            ' plus CR has length 7, so Mid(1, 6) gives "0012.5", and Val gives 12.5.
            Tmp = Mid(Tmp, Len(Tmp) - 6, 6)
            ' A zero reading is replaced by 1.
            If Val(Tmp) = 0 Then Tmp = "1"
            Get_Weight = Val(TransformN(Val(Tmp), 10, 3))
            Mscomm1.Dispose()
            Mscomm1.Close()

        Catch ex As Exception
            ' Err.Description holds the caught exception's message. No value is assigned, so 0 is
            ' returned.
            MsgBox(Err.Description)
            GoTo L2

        End Try
L2:

        Exit Function

    End Function

    Private Sub DgvItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvItem.LostFocus
    End Sub

    Private Sub TxtCno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCno.TextChanged

    End Sub

    Private Sub TxtCno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCno.Validating

        ' Validation is skipped when the user moves to BtnCopyExit or the copy panel is hidden, so
        ' they can leave without a valid number.
        If Me.ActiveControl.Name = "BtnCopyExit" Or GrpCopy.Visible = False Then
            Exit Sub
        End If
        Billdata.Billno = Trim(TxtCno.Text)
        Billdata.Billtype = 1		' 0 - Return 1 - Sales 
        BilldataFn.GetBillHead(Billdata)
        If Billdata.BillExists Then
            LblCopyAmt.Text = TransformN((Billdata.Netamt), 12, m_IDecpos)
            LblCopydate.Text = Format(Billdata.BillDate, "dd/MM/yyyy")
        Else
            ' An unknown bill number cancels validation, which keeps focus in the box.
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub BtnCopyOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopyOk.Click
        GrpCopy.Visible = False
        ' Relies on TxtCno_Validating having accepted the number before OK is reached.
        View_Bill(Trim(TxtCno.Text), m_BranchCode, 1) '1 storebill
        TxtPc.Focus()
    End Sub


    Private Sub txtUserID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUserID.Validating
        ' Fills Userdata, and the later password check reads UsrPwd from it, so this must run
        ' first.
        UserdataFn.GetUser(Trim(txtUserID.Text), Userdata)
        If Not Userdata.UsrExists Then
            e.Cancel = True
            Return
        End If
    End Sub
    Private Sub txtPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPassword.Validating
        If Len(Trim(txtPassword.Text)) = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        If Trim(txtPassword.Text) <> Userdata.UsrPwd Then
            e.Cancel = True
            Exit Sub
        Else
        End If
    End Sub
    Private Sub ChkWeight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkWeight.CheckedChanged
        ' In weight mode the manual quantity box is hidden.
        If ChkWeight.Checked Then
            TxtQty.Visible = False
        Else
            TxtQty.Visible = True
        End If
    End Sub

    Private Sub BtnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdate.Click
        ' Import runs only into an empty grid.
        If DgvItem.Rows.Count > 0 Then
            MsgBox("Product Exis in Grid")

            Exit Sub
        End If
        Dim Filename As String
        Dim Itemlist As System.Xml.XmlNodeList
        Dim Itemno As System.Xml.XmlNode
        Dim xmlDoc As New System.Xml.XmlDocument
        Filename = InputBox("Filename")

        If Len(Trim(Filename)) = 0 Then
            Exit Sub
        End If

        ' With no resolver, the document does not fetch external DTDs or entities.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(Filename & ".XML")

        Itemlist = xmlDoc.DocumentElement.SelectNodes("/DocumentElement/Table")

        ' Each Table node's product is looked up. Known products go to QtyEdit with the grid's
        ' current row count, and a False result reports no stock.
        For Each Itemno In Itemlist
            TxtPc.Text = Trim(RnullS(Itemno.SelectSingleNode("TRD_PC").InnerText))
            lblpc.Text = Trim(RnullS(Itemno.SelectSingleNode("PM_NM").InnerText))
            Qty = rnull(Itemno.SelectSingleNode("TRD_QTY").InnerText)
            Stid = rnull(Itemno.SelectSingleNode("TRD_STID").InnerText)
            ProDataFn.GetProMas(TxtPc.Text, ProData)
            If ProData.CPM_EXIST Then
                If QtyEdit(Stid, Qty, ProData.CPm_Inv <> 0, DgvItem.Rows.Count) = False Then
                    MsgBox("No Stock FOR ITEM " & lblpc.Text)
                End If

            End If

        Next


    End Sub

    Private Sub DgvItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellEndEdit

        ' Only edits to column 3 recalculate the totals.
        If e.ColumnIndex = 3 Then

            Calc_Total()
        End If
    End Sub

    Private Sub DgvItem_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvItem.CellContentClick

    End Sub

    Private Sub DgStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgStock.KeyDown

        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub BtnFinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFinal.Click
        Dim X As String = ""
        TxtPc.Enabled = True
        AltTop.Enabled = True
        Altbot.Enabled = True
        AltGrid.Enabled = True
        If Setdata() = True Then
            ' UpdateStoreBill sets Billno. A value of 0 means the save failed, and the reason is
            ' in X.
            BilldataFn.UpdateStoreBill(Billdata, X)
            If Billdata.Billno = 0 Then
                MsgBox(X)
                Exit Sub
            End If
            View_Bill(LTrim(Str(Billdata.Billno)), m_BranchCode, 1)
            ClearAll()
            ClearFlex()
            ClearItems()
            TxtPc.Focus()

            ' Each half is padded and cut to 20 characters, giving two 20-character lines for the
            ' pole display.
            PoleDisplay(Mid("        NEXT" & StrDup(20, " "), 1, 20) & Mid("  CUSTOMER PLEASE" & StrDup(20, " "), 1, 20), 0)
        End If
    End Sub



End Class
