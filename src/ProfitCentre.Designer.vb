<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfitCentre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfitCentre))
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.grppc = New System.Windows.Forms.GroupBox()
        Me.Txtcod = New System.Windows.Forms.TextBox()
        Me.TxtSeqno = New System.Windows.Forms.TextBox()
        Me.lblseqno = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.AlteaPanel5 = New AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblaccountmaster = New System.Windows.Forms.Label()
        Me.grppc.SuspendLayout()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("Book Antiqua", 10.0!)
        Me.txtCode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtCode.Location = New System.Drawing.Point(293, 195)
        Me.txtCode.MaxLength = 3
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(1, 24)
        Me.txtCode.TabIndex = 6
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(317, 260)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 41)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "&Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDelete.Location = New System.Drawing.Point(231, 259)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 42)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSave.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.CmdSave.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.CmdSave.ForeColor = System.Drawing.Color.White
        Me.CmdSave.Image = My.Resources.Resources.save
        Me.CmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSave.Location = New System.Drawing.Point(142, 259)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(83, 42)
        Me.CmdSave.TabIndex = 3
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'grppc
        '
        Me.grppc.BackColor = System.Drawing.Color.Transparent
        Me.grppc.Controls.Add(Me.Txtcod)
        Me.grppc.Controls.Add(Me.TxtSeqno)
        Me.grppc.Controls.Add(Me.lblseqno)
        Me.grppc.Controls.Add(Me.lblname)
        Me.grppc.Controls.Add(Me.txtName)
        Me.grppc.Controls.Add(Me.lblcode)
        Me.grppc.Location = New System.Drawing.Point(2, 51)
        Me.grppc.Name = "grppc"
        Me.grppc.Size = New System.Drawing.Size(532, 202)
        Me.grppc.TabIndex = 0
        Me.grppc.TabStop = False
        '
        'Txtcod
        '
        Me.Txtcod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcod.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcod.Location = New System.Drawing.Point(133, 77)
        Me.Txtcod.MaxLength = 3
        Me.Txtcod.Name = "Txtcod"
        Me.Txtcod.Size = New System.Drawing.Size(100, 23)
        Me.Txtcod.TabIndex = 0
        '
        'TxtSeqno
        '
        Me.TxtSeqno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSeqno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSeqno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSeqno.Location = New System.Drawing.Point(132, 135)
        Me.TxtSeqno.MaxLength = 3
        Me.TxtSeqno.Name = "TxtSeqno"
        Me.TxtSeqno.Size = New System.Drawing.Size(91, 23)
        Me.TxtSeqno.TabIndex = 2
        '
        'lblseqno
        '
        Me.lblseqno.AutoSize = True
        Me.lblseqno.BackColor = System.Drawing.Color.Transparent
        Me.lblseqno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseqno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblseqno.Location = New System.Drawing.Point(76, 135)
        Me.lblseqno.Name = "lblseqno"
        Me.lblseqno.Size = New System.Drawing.Size(55, 16)
        Me.lblseqno.TabIndex = 19
        Me.lblseqno.Text = "Seq.No:"
        Me.lblseqno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblname.Location = New System.Drawing.Point(82, 106)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(46, 16)
        Me.lblname.TabIndex = 21
        Me.lblname.Text = "Name:"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtName.Location = New System.Drawing.Point(133, 106)
        Me.txtName.MaxLength = 25
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(258, 23)
        Me.txtName.TabIndex = 1
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.BackColor = System.Drawing.Color.Transparent
        Me.lblcode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblcode.Location = New System.Drawing.Point(87, 77)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(42, 16)
        Me.lblcode.TabIndex = 20
        Me.lblcode.Text = "Code:"
        Me.lblcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.Color.SteelBlue
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.GhostWhite
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Red
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel5.Controls.Add(Me.lblaccountmaster)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(-91, -6)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(634, 51)
        Me.AlteaPanel5.TabIndex = 51
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(577, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'lblaccountmaster
        '
        Me.lblaccountmaster.AutoSize = True
        Me.lblaccountmaster.BackColor = System.Drawing.Color.Transparent
        Me.lblaccountmaster.Font = New System.Drawing.Font("Calibri", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaccountmaster.ForeColor = System.Drawing.Color.White
        Me.lblaccountmaster.Location = New System.Drawing.Point(281, 13)
        Me.lblaccountmaster.Name = "lblaccountmaster"
        Me.lblaccountmaster.Size = New System.Drawing.Size(117, 24)
        Me.lblaccountmaster.TabIndex = 49
        Me.lblaccountmaster.Text = "Profit Centre"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProfitCentre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(538, 313)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.grppc)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.txtCode)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "ProfitCentre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profit Centre"
        Me.grppc.ResumeLayout(False)
        Me.grppc.PerformLayout()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents grppc As System.Windows.Forms.GroupBox
    Friend WithEvents Txtcod As System.Windows.Forms.TextBox
    Friend WithEvents TxtSeqno As System.Windows.Forms.TextBox
    Friend WithEvents lblseqno As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
