<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mail_Frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblFrom = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTo = New System.Windows.Forms.TextBox()
        Me.TxtCC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtBcc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSub = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBody = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TxtFilename = New System.Windows.Forms.TextBox()
        Me.CmdAttach = New System.Windows.Forms.Button()
        Me.CmdSend = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.OptSup = New System.Windows.Forms.RadioButton()
        Me.OptCus = New System.Windows.Forms.RadioButton()
        Me.CmdSrch = New System.Windows.Forms.Button()
        Me.Txtcod = New System.Windows.Forms.TextBox()
        Me.LinkLblA1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLblA2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLblA3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl4 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "From"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(1, -1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(982, 72)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "GALNEREL_MAIL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFrom
        '
        Me.LblFrom.AutoSize = True
        Me.LblFrom.BackColor = System.Drawing.Color.Transparent
        Me.LblFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFrom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFrom.ForeColor = System.Drawing.Color.Black
        Me.LblFrom.Location = New System.Drawing.Point(69, 84)
        Me.LblFrom.Name = "LblFrom"
        Me.LblFrom.Size = New System.Drawing.Size(41, 18)
        Me.LblFrom.TabIndex = 76
        Me.LblFrom.Text = "From"
        Me.LblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 19)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtTo
        '
        Me.TxtTo.Location = New System.Drawing.Point(69, 117)
        Me.TxtTo.Name = "TxtTo"
        Me.TxtTo.Size = New System.Drawing.Size(764, 20)
        Me.TxtTo.TabIndex = 78
        '
        'TxtCC
        '
        Me.TxtCC.Location = New System.Drawing.Point(69, 152)
        Me.TxtCC.Name = "TxtCC"
        Me.TxtCC.Size = New System.Drawing.Size(764, 20)
        Me.TxtCC.TabIndex = 80
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 19)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "CC"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtBcc
        '
        Me.TxtBcc.Location = New System.Drawing.Point(69, 181)
        Me.TxtBcc.Name = "TxtBcc"
        Me.TxtBcc.Size = New System.Drawing.Size(764, 20)
        Me.TxtBcc.TabIndex = 82
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(12, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 19)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "Bcc"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSub
        '
        Me.TxtSub.Location = New System.Drawing.Point(69, 207)
        Me.TxtSub.Name = "TxtSub"
        Me.TxtSub.Size = New System.Drawing.Size(764, 20)
        Me.TxtSub.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 19)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "Subject"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtBody
        '
        Me.TxtBody.Location = New System.Drawing.Point(69, 233)
        Me.TxtBody.Multiline = True
        Me.TxtBody.Name = "TxtBody"
        Me.TxtBody.Size = New System.Drawing.Size(764, 107)
        Me.TxtBody.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 19)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Body"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TxtFilename
        '
        Me.TxtFilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFilename.Location = New System.Drawing.Point(389, 393)
        Me.TxtFilename.MaxLength = 0
        Me.TxtFilename.Name = "TxtFilename"
        Me.TxtFilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtFilename.TabIndex = 265
        Me.TxtFilename.Visible = False
        '
        'CmdAttach
        '
        Me.CmdAttach.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdAttach.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdAttach.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAttach.ForeColor = System.Drawing.Color.White
        Me.CmdAttach.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAttach.Location = New System.Drawing.Point(640, 393)
        Me.CmdAttach.Name = "CmdAttach"
        Me.CmdAttach.Size = New System.Drawing.Size(83, 36)
        Me.CmdAttach.TabIndex = 118
        Me.CmdAttach.Text = "Attach"
        Me.CmdAttach.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAttach.UseVisualStyleBackColor = False
        Me.CmdAttach.Visible = False
        '
        'CmdSend
        '
        Me.CmdSend.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdSend.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSend.ForeColor = System.Drawing.Color.White
        Me.CmdSend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSend.Location = New System.Drawing.Point(729, 391)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(83, 36)
        Me.CmdSend.TabIndex = 117
        Me.CmdSend.Text = " Send"
        Me.CmdSend.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(822, 390)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(83, 36)
        Me.cmdExit.TabIndex = 116
        Me.cmdExit.TabStop = False
        Me.cmdExit.Text = "   &Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'OptSup
        '
        Me.OptSup.AutoSize = True
        Me.OptSup.Checked = True
        Me.OptSup.Location = New System.Drawing.Point(842, 115)
        Me.OptSup.Name = "OptSup"
        Me.OptSup.Size = New System.Drawing.Size(63, 17)
        Me.OptSup.TabIndex = 266
        Me.OptSup.TabStop = True
        Me.OptSup.Text = "Supplier"
        Me.OptSup.UseVisualStyleBackColor = True
        Me.OptSup.Visible = False
        '
        'OptCus
        '
        Me.OptCus.AutoSize = True
        Me.OptCus.Location = New System.Drawing.Point(911, 115)
        Me.OptCus.Name = "OptCus"
        Me.OptCus.Size = New System.Drawing.Size(69, 17)
        Me.OptCus.TabIndex = 267
        Me.OptCus.Text = "Customer"
        Me.OptCus.UseVisualStyleBackColor = True
        Me.OptCus.Visible = False
        '
        'CmdSrch
        '
        Me.CmdSrch.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdSrch.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrch.ForeColor = System.Drawing.Color.White
        Me.CmdSrch.Image = My.Resources.Resources.zoom
        Me.CmdSrch.Location = New System.Drawing.Point(842, 136)
        Me.CmdSrch.Name = "CmdSrch"
        Me.CmdSrch.Size = New System.Drawing.Size(37, 36)
        Me.CmdSrch.TabIndex = 268
        Me.CmdSrch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSrch.UseVisualStyleBackColor = False
        Me.CmdSrch.Visible = False
        '
        'Txtcod
        '
        Me.Txtcod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcod.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcod.Location = New System.Drawing.Point(842, 181)
        Me.Txtcod.MaxLength = 0
        Me.Txtcod.Name = "Txtcod"
        Me.Txtcod.Size = New System.Drawing.Size(129, 23)
        Me.Txtcod.TabIndex = 269
        Me.Txtcod.Visible = False
        '
        'LinkLblA1
        '
        Me.LinkLblA1.AutoSize = True
        Me.LinkLblA1.Location = New System.Drawing.Point(35, 343)
        Me.LinkLblA1.Name = "LinkLblA1"
        Me.LinkLblA1.Size = New System.Drawing.Size(70, 13)
        Me.LinkLblA1.TabIndex = 270
        Me.LinkLblA1.TabStop = True
        Me.LinkLblA1.Text = "Attachment 1"
        '
        'LinkLblA2
        '
        Me.LinkLblA2.AutoSize = True
        Me.LinkLblA2.Location = New System.Drawing.Point(35, 367)
        Me.LinkLblA2.Name = "LinkLblA2"
        Me.LinkLblA2.Size = New System.Drawing.Size(70, 13)
        Me.LinkLblA2.TabIndex = 271
        Me.LinkLblA2.TabStop = True
        Me.LinkLblA2.Text = "Attachment 2"
        '
        'LinkLblA3
        '
        Me.LinkLblA3.AutoSize = True
        Me.LinkLblA3.Location = New System.Drawing.Point(35, 393)
        Me.LinkLblA3.Name = "LinkLblA3"
        Me.LinkLblA3.Size = New System.Drawing.Size(70, 13)
        Me.LinkLblA3.TabIndex = 272
        Me.LinkLblA3.TabStop = True
        Me.LinkLblA3.Text = "Attachment 3"
        '
        'LinkLbl4
        '
        Me.LinkLbl4.AutoSize = True
        Me.LinkLbl4.Location = New System.Drawing.Point(35, 416)
        Me.LinkLbl4.Name = "LinkLbl4"
        Me.LinkLbl4.Size = New System.Drawing.Size(70, 13)
        Me.LinkLbl4.TabIndex = 273
        Me.LinkLbl4.TabStop = True
        Me.LinkLbl4.Text = "Attachment 4"
        '
        'Mail_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(988, 439)
        Me.Controls.Add(Me.LinkLbl4)
        Me.Controls.Add(Me.LinkLblA3)
        Me.Controls.Add(Me.LinkLblA2)
        Me.Controls.Add(Me.LinkLblA1)
        Me.Controls.Add(Me.Txtcod)
        Me.Controls.Add(Me.CmdSrch)
        Me.Controls.Add(Me.OptCus)
        Me.Controls.Add(Me.OptSup)
        Me.Controls.Add(Me.TxtFilename)
        Me.Controls.Add(Me.CmdAttach)
        Me.Controls.Add(Me.CmdSend)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.TxtBody)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSub)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBcc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtCC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblFrom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Mail_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Galnerel_Mail"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblFrom As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtTo As System.Windows.Forms.TextBox
    Friend WithEvents TxtCC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBcc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSub As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtBody As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents CmdAttach As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtFilename As System.Windows.Forms.TextBox
    Friend WithEvents OptSup As System.Windows.Forms.RadioButton
    Friend WithEvents OptCus As System.Windows.Forms.RadioButton
    Friend WithEvents CmdSrch As System.Windows.Forms.Button
    Friend WithEvents Txtcod As System.Windows.Forms.TextBox
    Friend WithEvents LinkLblA1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblA2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLblA3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLbl4 As System.Windows.Forms.LinkLabel
End Class
