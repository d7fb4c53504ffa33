<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.cmdLogin = New System.Windows.Forms.Button()
        Me.dtpLoginDate = New System.Windows.Forms.DateTimePicker()
        Me.GrpLock = New System.Windows.Forms.GroupBox()
        Me.CmdLock = New System.Windows.Forms.Button()
        Me.CmdLexit = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtKey = New System.Windows.Forms.TextBox()
        Me.LblSlno = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLogin.SuspendLayout()
        Me.GrpLock.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLogin
        '
        Me.pnlLogin.BackgroundImage = My.Resources.Resources.Login
        Me.pnlLogin.Controls.Add(Me.txtUserID)
        Me.pnlLogin.Controls.Add(Me.cmdClose)
        Me.pnlLogin.Controls.Add(Me.txtPassword)
        Me.pnlLogin.Controls.Add(Me.cmdLogin)
        Me.pnlLogin.Controls.Add(Me.dtpLoginDate)
        Me.pnlLogin.Location = New System.Drawing.Point(12, 180)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(271, 311)
        Me.pnlLogin.TabIndex = 5
        Me.pnlLogin.Visible = False
        '
        'txtUserID
        '
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUserID.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(32, 78)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(179, 20)
        Me.txtUserID.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.BackgroundImage = My.Resources.Resources.btnclose
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClose.Location = New System.Drawing.Point(166, 230)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(70, 25)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPassword.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(32, 136)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(172, 20)
        Me.txtPassword.TabIndex = 1
        '
        'cmdLogin
        '
        Me.cmdLogin.BackgroundImage = My.Resources.Resources.btnloginbl2
        Me.cmdLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLogin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdLogin.Location = New System.Drawing.Point(90, 230)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(70, 25)
        Me.cmdLogin.TabIndex = 3
        Me.cmdLogin.UseVisualStyleBackColor = True
        '
        'dtpLoginDate
        '
        Me.dtpLoginDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpLoginDate.Enabled = False
        Me.dtpLoginDate.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpLoginDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLoginDate.Location = New System.Drawing.Point(32, 192)
        Me.dtpLoginDate.Name = "dtpLoginDate"
        Me.dtpLoginDate.Size = New System.Drawing.Size(135, 22)
        Me.dtpLoginDate.TabIndex = 2
        '
        'GrpLock
        '
        Me.GrpLock.Controls.Add(Me.CmdLock)
        Me.GrpLock.Controls.Add(Me.CmdLexit)
        Me.GrpLock.Controls.Add(Me.Label3)
        Me.GrpLock.Controls.Add(Me.TxtNod)
        Me.GrpLock.Controls.Add(Me.Label2)
        Me.GrpLock.Controls.Add(Me.TxtKey)
        Me.GrpLock.Controls.Add(Me.LblSlno)
        Me.GrpLock.Controls.Add(Me.Label1)
        Me.GrpLock.Location = New System.Drawing.Point(305, 161)
        Me.GrpLock.Name = "GrpLock"
        Me.GrpLock.Size = New System.Drawing.Size(416, 241)
        Me.GrpLock.TabIndex = 17
        Me.GrpLock.TabStop = False
        Me.GrpLock.Visible = False
        '
        'CmdLock
        '
        Me.CmdLock.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdLock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLock.ForeColor = System.Drawing.Color.White
        Me.CmdLock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLock.Location = New System.Drawing.Point(114, 192)
        Me.CmdLock.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdLock.Name = "CmdLock"
        Me.CmdLock.Size = New System.Drawing.Size(85, 42)
        Me.CmdLock.TabIndex = 16
        Me.CmdLock.Text = "&Ok"
        Me.CmdLock.UseVisualStyleBackColor = False
        '
        'CmdLexit
        '
        Me.CmdLexit.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdLexit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdLexit.CausesValidation = False
        Me.CmdLexit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdLexit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLexit.ForeColor = System.Drawing.Color.White
        Me.CmdLexit.Image = CType(resources.GetObject("CmdLexit.Image"), System.Drawing.Image)
        Me.CmdLexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLexit.Location = New System.Drawing.Point(218, 193)
        Me.CmdLexit.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdLexit.Name = "CmdLexit"
        Me.CmdLexit.Size = New System.Drawing.Size(85, 42)
        Me.CmdLexit.TabIndex = 15
        Me.CmdLexit.Text = "   &Close"
        Me.CmdLexit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdLexit.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Segment:"
        Me.Label3.Visible = False
        '
        'TxtNod
        '
        Me.TxtNod.Location = New System.Drawing.Point(77, 113)
        Me.TxtNod.Name = "TxtNod"
        Me.TxtNod.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNod.Size = New System.Drawing.Size(281, 20)
        Me.TxtNod.TabIndex = 4
        Me.TxtNod.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Key No."
        '
        'TxtKey
        '
        Me.TxtKey.Location = New System.Drawing.Point(77, 85)
        Me.TxtKey.Name = "TxtKey"
        Me.TxtKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtKey.Size = New System.Drawing.Size(281, 20)
        Me.TxtKey.TabIndex = 2
        '
        'LblSlno
        '
        Me.LblSlno.AutoSize = True
        Me.LblSlno.Location = New System.Drawing.Point(58, 51)
        Me.LblSlno.Name = "LblSlno"
        Me.LblSlno.Size = New System.Drawing.Size(36, 13)
        Me.LblSlno.TabIndex = 1
        Me.LblSlno.Text = "Sl.No."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sl.No."
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1027, 562)
        Me.Controls.Add(Me.GrpLock)
        Me.Controls.Add(Me.pnlLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLogin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.GrpLock.ResumeLayout(False)
        Me.GrpLock.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpLoginDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents GrpLock As System.Windows.Forms.GroupBox
    Friend WithEvents CmdLock As System.Windows.Forms.Button
    Friend WithEvents CmdLexit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtKey As System.Windows.Forms.TextBox
    Friend WithEvents LblSlno As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
