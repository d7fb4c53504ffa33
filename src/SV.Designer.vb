<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SV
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SV))
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblplace = New System.Windows.Forms.Label()
        Me.lblbr = New System.Windows.Forms.Label()
        Me.lblseqno = New System.Windows.Forms.Label()
        Me.TxtNar = New System.Windows.Forms.TextBox()
        Me.txtBc = New System.Windows.Forms.TextBox()
        Me.Framain = New System.Windows.Forms.GroupBox()
        Me.TxtBillno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblCramt = New System.Windows.Forms.Label()
        Me.LblError = New System.Windows.Forms.Label()
        Me.DgvVehicle = New System.Windows.Forms.DataGridView()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.Dtpdt = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtVou = New System.Windows.Forms.TextBox()
        Me.LblBc = New System.Windows.Forms.Label()
        Me.FraSave = New System.Windows.Forms.GroupBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.AlteaPanel5 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblaccountmaster = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Framain.SuspendLayout()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraSave.SuspendLayout()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.ForeColor = System.Drawing.Color.Black
        Me.lblcode.Location = New System.Drawing.Point(43, 19)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(54, 16)
        Me.lblcode.TabIndex = 13
        Me.lblcode.Text = "Vou.No."
        '
        'lblplace
        '
        Me.lblplace.AutoSize = True
        Me.lblplace.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplace.ForeColor = System.Drawing.Color.Black
        Me.lblplace.Location = New System.Drawing.Point(29, 372)
        Me.lblplace.Name = "lblplace"
        Me.lblplace.Size = New System.Drawing.Size(64, 16)
        Me.lblplace.TabIndex = 47
        Me.lblplace.Text = "Narration:"
        '
        'lblbr
        '
        Me.lblbr.AutoSize = True
        Me.lblbr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbr.ForeColor = System.Drawing.Color.Black
        Me.lblbr.Location = New System.Drawing.Point(232, 19)
        Me.lblbr.Name = "lblbr"
        Me.lblbr.Size = New System.Drawing.Size(53, 16)
        Me.lblbr.TabIndex = 47
        Me.lblbr.Text = "Branch:"
        Me.lblbr.Visible = False
        '
        'lblseqno
        '
        Me.lblseqno.AutoSize = True
        Me.lblseqno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseqno.ForeColor = System.Drawing.Color.Black
        Me.lblseqno.Location = New System.Drawing.Point(450, 342)
        Me.lblseqno.Name = "lblseqno"
        Me.lblseqno.Size = New System.Drawing.Size(39, 16)
        Me.lblseqno.TabIndex = 47
        Me.lblseqno.Text = "Total:"
        '
        'TxtNar
        '
        Me.TxtNar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNar.Location = New System.Drawing.Point(96, 370)
        Me.TxtNar.MaxLength = 100
        Me.TxtNar.Name = "TxtNar"
        Me.TxtNar.Size = New System.Drawing.Size(774, 23)
        Me.TxtNar.TabIndex = 7
        '
        'txtBc
        '
        Me.txtBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBc.Location = New System.Drawing.Point(280, 16)
        Me.txtBc.MaxLength = 3
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(75, 23)
        Me.txtBc.TabIndex = 1
        Me.txtBc.Visible = False
        '
        'Framain
        '
        Me.Framain.BackColor = System.Drawing.Color.Transparent
        Me.Framain.Controls.Add(Me.TxtBillno)
        Me.Framain.Controls.Add(Me.Label2)
        Me.Framain.Controls.Add(Me.LblCramt)
        Me.Framain.Controls.Add(Me.LblError)
        Me.Framain.Controls.Add(Me.DgvVehicle)
        Me.Framain.Controls.Add(Me.LblTotal)
        Me.Framain.Controls.Add(Me.Dtpdt)
        Me.Framain.Controls.Add(Me.Label1)
        Me.Framain.Controls.Add(Me.TxtVou)
        Me.Framain.Controls.Add(Me.LblBc)
        Me.Framain.Controls.Add(Me.lblcode)
        Me.Framain.Controls.Add(Me.lblplace)
        Me.Framain.Controls.Add(Me.TxtNar)
        Me.Framain.Controls.Add(Me.lblseqno)
        Me.Framain.Controls.Add(Me.txtBc)
        Me.Framain.Controls.Add(Me.lblbr)
        Me.Framain.Location = New System.Drawing.Point(12, 58)
        Me.Framain.Name = "Framain"
        Me.Framain.Size = New System.Drawing.Size(1002, 403)
        Me.Framain.TabIndex = 0
        Me.Framain.TabStop = False
        '
        'TxtBillno
        '
        Me.TxtBillno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBillno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBillno.Location = New System.Drawing.Point(784, 17)
        Me.TxtBillno.MaxLength = 20
        Me.TxtBillno.Name = "TxtBillno"
        Me.TxtBillno.Size = New System.Drawing.Size(199, 23)
        Me.TxtBillno.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(728, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 16)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Bill No."
        '
        'LblCramt
        '
        Me.LblCramt.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCramt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCramt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCramt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCramt.Location = New System.Drawing.Point(719, 342)
        Me.LblCramt.Name = "LblCramt"
        Me.LblCramt.Size = New System.Drawing.Size(102, 20)
        Me.LblCramt.TabIndex = 64
        Me.LblCramt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblError
        '
        Me.LblError.AutoSize = True
        Me.LblError.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblError.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg.SetIconAlignment(Me.LblError, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.LblError.Location = New System.Drawing.Point(42, 343)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 63
        '
        'DgvVehicle
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightGray
        Me.DgvVehicle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvVehicle.BackgroundColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvVehicle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvVehicle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvVehicle.Location = New System.Drawing.Point(14, 46)
        Me.DgvVehicle.Name = "DgvVehicle"
        Me.DgvVehicle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvVehicle.Size = New System.Drawing.Size(973, 294)
        Me.DgvVehicle.TabIndex = 6
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.AliceBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotal.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblTotal.Location = New System.Drawing.Point(606, 342)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(113, 20)
        Me.LblTotal.TabIndex = 50
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Dtpdt
        '
        Me.Dtpdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpdt.Location = New System.Drawing.Point(624, 15)
        Me.Dtpdt.Name = "Dtpdt"
        Me.Dtpdt.Size = New System.Drawing.Size(98, 22)
        Me.Dtpdt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(585, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Date:"
        '
        'TxtVou
        '
        Me.TxtVou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVou.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVou.Location = New System.Drawing.Point(96, 17)
        Me.TxtVou.MaxLength = 15
        Me.TxtVou.Name = "TxtVou"
        Me.TxtVou.Size = New System.Drawing.Size(130, 23)
        Me.TxtVou.TabIndex = 0
        '
        'LblBc
        '
        Me.LblBc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBc.Location = New System.Drawing.Point(361, 17)
        Me.LblBc.Name = "LblBc"
        Me.LblBc.Size = New System.Drawing.Size(218, 20)
        Me.LblBc.TabIndex = 5
        Me.LblBc.Visible = False
        '
        'FraSave
        '
        Me.FraSave.BackColor = System.Drawing.Color.Transparent
        Me.FraSave.Controls.Add(Me.cmdExit)
        Me.FraSave.Controls.Add(Me.cmdDelete)
        Me.FraSave.Controls.Add(Me.CmdSave)
        Me.FraSave.Location = New System.Drawing.Point(636, 467)
        Me.FraSave.Name = "FraSave"
        Me.FraSave.Size = New System.Drawing.Size(264, 54)
        Me.FraSave.TabIndex = 3
        Me.FraSave.TabStop = False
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
        Me.cmdExit.Location = New System.Drawing.Point(181, 11)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 41)
        Me.cmdExit.TabIndex = 10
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
        Me.cmdDelete.Location = New System.Drawing.Point(95, 10)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 42)
        Me.cmdDelete.TabIndex = 9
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
        Me.CmdSave.Location = New System.Drawing.Point(6, 10)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(83, 42)
        Me.CmdSave.TabIndex = 8
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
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
        Me.AlteaPanel5.Location = New System.Drawing.Point(-1, 2)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(1041, 51)
        Me.AlteaPanel5.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(984, 1)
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
        Me.lblaccountmaster.Location = New System.Drawing.Point(9, 13)
        Me.lblaccountmaster.Name = "lblaccountmaster"
        Me.lblaccountmaster.Size = New System.Drawing.Size(145, 24)
        Me.lblaccountmaster.TabIndex = 49
        Me.lblaccountmaster.Text = "SALES VOUCHER"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.brarinex_1
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(-17, -17)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.MaximumSize = New System.Drawing.Size(1890, 1890)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1000, 0)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'SV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1039, 523)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.FraSave)
        Me.Controls.Add(Me.Framain)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SV"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Framain.ResumeLayout(False)
        Me.Framain.PerformLayout()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraSave.ResumeLayout(False)
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents lblplace As System.Windows.Forms.Label
    Friend WithEvents lblbr As System.Windows.Forms.Label
    Friend WithEvents lblseqno As System.Windows.Forms.Label
    Friend WithEvents TxtNar As System.Windows.Forms.TextBox
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Framain As System.Windows.Forms.GroupBox
    Friend WithEvents LblBc As System.Windows.Forms.Label
    Friend WithEvents FraSave As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents TxtVou As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dtpdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents DgvVehicle As System.Windows.Forms.DataGridView
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblCramt As System.Windows.Forms.Label
    Friend WithEvents TxtBillno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
