<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcPost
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcPost))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label
        Me.FraCus = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DtpTo = New System.Windows.Forms.DateTimePicker
        Me.LblAmt = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.DtpFr = New System.Windows.Forms.DateTimePicker
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCus.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'LblError
        '
        Me.LblError.AutoSize = True
        Me.LblError.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblError.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg.SetIconAlignment(Me.LblError, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.LblError.Location = New System.Drawing.Point(79, 570)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 62
        '
        'FraCus
        '
        Me.FraCus.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.FraCus.CausesValidation = False
        Me.FraCus.Controls.Add(Me.Label1)
        Me.FraCus.Controls.Add(Me.DtpTo)
        Me.FraCus.Controls.Add(Me.LblAmt)
        Me.FraCus.Controls.Add(Me.Label10)
        Me.FraCus.Controls.Add(Me.DtpFr)
        Me.FraCus.Controls.Add(Me.CmdAdd)
        Me.FraCus.Controls.Add(Me.cmdExit)
        Me.FraCus.Location = New System.Drawing.Point(12, 2)
        Me.FraCus.Name = "FraCus"
        Me.FraCus.Size = New System.Drawing.Size(306, 291)
        Me.FraCus.TabIndex = 82
        Me.FraCus.TabStop = False
        Me.FraCus.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(28, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 19)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Date To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpTo
        '
        Me.DtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpTo.Location = New System.Drawing.Point(124, 83)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(110, 26)
        Me.DtpTo.TabIndex = 1
        '
        'LblAmt
        '
        Me.LblAmt.AutoSize = True
        Me.LblAmt.Location = New System.Drawing.Point(58, 70)
        Me.LblAmt.Name = "LblAmt"
        Me.LblAmt.Size = New System.Drawing.Size(0, 13)
        Me.LblAmt.TabIndex = 134
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(28, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 19)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Date From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(124, 19)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 26)
        Me.DtpFr.TabIndex = 0
        '
        'CmdAdd
        '
        Me.CmdAdd.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdAdd.CausesValidation = False
        Me.CmdAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdAdd.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.ForeColor = System.Drawing.Color.White
        Me.CmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAdd.Location = New System.Drawing.Point(61, 178)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(83, 67)
        Me.CmdAdd.TabIndex = 3
        Me.CmdAdd.Text = "Update"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.DodgerBlue
        Me.cmdExit.BackgroundImage = Global.BrideMex.My.Resources.Resources.close
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(151, 178)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(83, 67)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "   &Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'AcPost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(349, 299)
        Me.Controls.Add(Me.FraCus)
        Me.Controls.Add(Me.LblError)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "AcPost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCus.ResumeLayout(False)
        Me.FraCus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents FraCus As System.Windows.Forms.GroupBox
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblAmt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
End Class
