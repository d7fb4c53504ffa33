<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Combopack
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.CyvivioPanel6 = New BrideMex.CyvivioPanel()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.CyvivioPanel5 = New BrideMex.CyvivioPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.CyvivioPanel2 = New BrideMex.CyvivioPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSrt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lblfrom = New System.Windows.Forms.Label()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.LblBranchCap = New System.Windows.Forms.Label()
        Me.CyvivioPanel1 = New BrideMex.CyvivioPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CyvivioPanel6.SuspendLayout()
        Me.CyvivioPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CyvivioPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CyvivioPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LblError.Location = New System.Drawing.Point(623, 50)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 84
        '
        'CyvivioPanel6
        '
        Me.CyvivioPanel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CyvivioPanel6.BackColor2 = System.Drawing.Color.White
        Me.CyvivioPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.CyvivioPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.CyvivioPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.CyvivioPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.CyvivioPanel6.Controls.Add(Me.btnexit)
        Me.CyvivioPanel6.Controls.Add(Me.Btnsave)
        Me.CyvivioPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.CyvivioPanel6.Location = New System.Drawing.Point(7, 469)
        Me.CyvivioPanel6.Name = "CyvivioPanel6"
        Me.CyvivioPanel6.Size = New System.Drawing.Size(1047, 127)
        Me.CyvivioPanel6.TabIndex = 90
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = Global.BrideMex.My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnexit.Location = New System.Drawing.Point(626, 71)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 51
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = Global.BrideMex.My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btnsave.Location = New System.Drawing.Point(528, 71)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 56)
        Me.Btnsave.TabIndex = 49
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'CyvivioPanel5
        '
        Me.CyvivioPanel5.BackColor = System.Drawing.SystemColors.Window
        Me.CyvivioPanel5.BackColor2 = System.Drawing.Color.White
        Me.CyvivioPanel5.BorderBottom = System.Drawing.Color.Black
        Me.CyvivioPanel5.BorderLeft = System.Drawing.Color.Black
        Me.CyvivioPanel5.BorderRight = System.Drawing.Color.Black
        Me.CyvivioPanel5.BorderTop = System.Drawing.Color.Black
        Me.CyvivioPanel5.Controls.Add(Me.DgvItem)
        Me.CyvivioPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.CyvivioPanel5.Location = New System.Drawing.Point(7, 176)
        Me.CyvivioPanel5.Name = "CyvivioPanel5"
        Me.CyvivioPanel5.Size = New System.Drawing.Size(1050, 293)
        Me.CyvivioPanel5.TabIndex = 14
        '
        'DgvItem
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvItem.Location = New System.Drawing.Point(5, 5)
        Me.DgvItem.Name = "DgvItem"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DgvItem.RowHeadersVisible = False
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvItem.Size = New System.Drawing.Size(1040, 283)
        Me.DgvItem.TabIndex = 4
        Me.DgvItem.TabStop = False
        '
        'CyvivioPanel2
        '
        Me.CyvivioPanel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CyvivioPanel2.BackColor2 = System.Drawing.Color.White
        Me.CyvivioPanel2.BorderBottom = System.Drawing.Color.Black
        Me.CyvivioPanel2.BorderLeft = System.Drawing.Color.Black
        Me.CyvivioPanel2.BorderRight = System.Drawing.Color.Gold
        Me.CyvivioPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CyvivioPanel2.BorderTop = System.Drawing.Color.Black
        Me.CyvivioPanel2.Controls.Add(Me.GroupBox2)
        Me.CyvivioPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.CyvivioPanel2.Location = New System.Drawing.Point(-6, 59)
        Me.CyvivioPanel2.Name = "CyvivioPanel2"
        Me.CyvivioPanel2.Size = New System.Drawing.Size(1076, 124)
        Me.CyvivioPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.DtpTo)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.DtpFr)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TxtSrt)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Lblfrom)
        Me.GroupBox2.Controls.Add(Me.TxtFrom)
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1049, 124)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(736, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 19)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Date To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpTo
        '
        Me.DtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpTo.Location = New System.Drawing.Point(801, 19)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(110, 26)
        Me.DtpTo.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(524, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 19)
        Me.Label10.TabIndex = 136
        Me.Label10.Text = "Date From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(610, 21)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 26)
        Me.DtpFr.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(572, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 15)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSrt
        '
        Me.TxtSrt.BackColor = System.Drawing.Color.White
        Me.TxtSrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSrt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtSrt.Location = New System.Drawing.Point(608, 52)
        Me.TxtSrt.MaxLength = 0
        Me.TxtSrt.Name = "TxtSrt"
        Me.TxtSrt.Size = New System.Drawing.Size(115, 23)
        Me.TxtSrt.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(36, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 15)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Code"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblfrom
        '
        Me.Lblfrom.BackColor = System.Drawing.Color.AliceBlue
        Me.Lblfrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblfrom.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfrom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Lblfrom.Location = New System.Drawing.Point(209, 22)
        Me.Lblfrom.Name = "Lblfrom"
        Me.Lblfrom.Size = New System.Drawing.Size(305, 23)
        Me.Lblfrom.TabIndex = 87
        '
        'TxtFrom
        '
        Me.TxtFrom.BackColor = System.Drawing.Color.White
        Me.TxtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFrom.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtFrom.Location = New System.Drawing.Point(88, 22)
        Me.TxtFrom.MaxLength = 15
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(115, 23)
        Me.TxtFrom.TabIndex = 0
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(88, 75)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(305, 23)
        Me.LblBranch.TabIndex = 85
        '
        'txtBranch
        '
        Me.txtBranch.BackColor = System.Drawing.Color.White
        Me.txtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranch.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBranch.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtBranch.Location = New System.Drawing.Point(89, 50)
        Me.txtBranch.MaxLength = 3
        Me.txtBranch.Name = "txtBranch"
        Me.txtBranch.Size = New System.Drawing.Size(82, 22)
        Me.txtBranch.TabIndex = 1
        '
        'LblBranchCap
        '
        Me.LblBranchCap.AutoSize = True
        Me.LblBranchCap.BackColor = System.Drawing.Color.Transparent
        Me.LblBranchCap.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBranchCap.ForeColor = System.Drawing.Color.DimGray
        Me.LblBranchCap.Location = New System.Drawing.Point(36, 54)
        Me.LblBranchCap.Name = "LblBranchCap"
        Me.LblBranchCap.Size = New System.Drawing.Size(51, 15)
        Me.LblBranchCap.TabIndex = 36
        Me.LblBranchCap.Text = "Branch :"
        Me.LblBranchCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CyvivioPanel1
        '
        Me.CyvivioPanel1.BackColor = System.Drawing.Color.White
        Me.CyvivioPanel1.BackColor2 = System.Drawing.Color.SteelBlue
        Me.CyvivioPanel1.BorderBottom = System.Drawing.Color.Black
        Me.CyvivioPanel1.BorderLeft = System.Drawing.Color.Black
        Me.CyvivioPanel1.BorderRight = System.Drawing.Color.Gold
        Me.CyvivioPanel1.BorderTop = System.Drawing.Color.Black
        Me.CyvivioPanel1.Controls.Add(Me.PictureBox1)
        Me.CyvivioPanel1.Controls.Add(Me.Label26)
        Me.CyvivioPanel1.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.CyvivioPanel1.Location = New System.Drawing.Point(-1, 1)
        Me.CyvivioPanel1.Name = "CyvivioPanel1"
        Me.CyvivioPanel1.Size = New System.Drawing.Size(1058, 57)
        Me.CyvivioPanel1.TabIndex = 86
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1001, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(7, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(179, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Combo Pack"
        '
        'Combopack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1061, 595)
        Me.Controls.Add(Me.CyvivioPanel6)
        Me.Controls.Add(Me.CyvivioPanel5)
        Me.Controls.Add(Me.CyvivioPanel2)
        Me.Controls.Add(Me.CyvivioPanel1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "Combopack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Combo Pack"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CyvivioPanel6.ResumeLayout(False)
        Me.CyvivioPanel5.ResumeLayout(False)
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CyvivioPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.CyvivioPanel1.ResumeLayout(False)
        Me.CyvivioPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents CyvivioPanel1 As BrideMex.CyvivioPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CyvivioPanel5 As BrideMex.CyvivioPanel
    Friend WithEvents DgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents CyvivioPanel6 As BrideMex.CyvivioPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CyvivioPanel2 As BrideMex.CyvivioPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lblfrom As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranchCap As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSrt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
End Class
