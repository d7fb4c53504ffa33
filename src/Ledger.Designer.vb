<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ledger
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ledger))
        Me.LblWait = New System.Windows.Forms.Label
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label
        Me.TxtCode = New System.Windows.Forms.TextBox
        Me.LblAcnm = New System.Windows.Forms.Label
        Me.CmdExcel = New System.Windows.Forms.Button
        Me.CmdDown = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.RptView = New System.Windows.Forms.DataGridView
        Me.FrSrch = New System.Windows.Forms.GroupBox
        Me.TxtSearch = New System.Windows.Forms.TextBox
        Me.DgvSearch = New System.Windows.Forms.DataGridView
        Me.AlteaPanel5 = New BrideMex.AlteaPanel
        Me.LblBc = New System.Windows.Forms.Label
        Me.txtBc = New System.Windows.Forms.TextBox
        Me.lblbr = New System.Windows.Forms.Label
        Me.MskDtt = New System.Windows.Forms.DateTimePicker
        Me.MskDtf = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblaccountmaster = New System.Windows.Forms.Label
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrSrch.SuspendLayout()
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblWait
        '
        Me.LblWait.AutoSize = True
        Me.LblWait.Location = New System.Drawing.Point(352, 411)
        Me.LblWait.Name = "LblWait"
        Me.LblWait.Size = New System.Drawing.Size(0, 13)
        Me.LblWait.TabIndex = 69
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
        Me.LblError.Location = New System.Drawing.Point(309, 405)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 70
        '
        'TxtCode
        '
        Me.TxtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCode.Location = New System.Drawing.Point(13, 60)
        Me.TxtCode.MaxLength = 0
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(67, 23)
        Me.TxtCode.TabIndex = 0
        '
        'LblAcnm
        '
        Me.LblAcnm.BackColor = System.Drawing.Color.AliceBlue
        Me.LblAcnm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblAcnm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAcnm.Location = New System.Drawing.Point(88, 60)
        Me.LblAcnm.Name = "LblAcnm"
        Me.LblAcnm.Size = New System.Drawing.Size(505, 23)
        Me.LblAcnm.TabIndex = 97
        '
        'CmdExcel
        '
        Me.CmdExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcel.ForeColor = System.Drawing.Color.White
        Me.CmdExcel.Image = CType(resources.GetObject("CmdExcel.Image"), System.Drawing.Image)
        Me.CmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdExcel.Location = New System.Drawing.Point(681, 57)
        Me.CmdExcel.Name = "CmdExcel"
        Me.CmdExcel.Size = New System.Drawing.Size(71, 29)
        Me.CmdExcel.TabIndex = 5
        Me.CmdExcel.Text = " Excel"
        Me.CmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdExcel.UseVisualStyleBackColor = False
        '
        'CmdDown
        '
        Me.CmdDown.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdDown.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDown.ForeColor = System.Drawing.Color.White
        Me.CmdDown.Image = CType(resources.GetObject("CmdDown.Image"), System.Drawing.Image)
        Me.CmdDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDown.Location = New System.Drawing.Point(604, 57)
        Me.CmdDown.Name = "CmdDown"
        Me.CmdDown.Size = New System.Drawing.Size(71, 29)
        Me.CmdDown.TabIndex = 4
        Me.CmdDown.Text = "OK"
        Me.CmdDown.UseVisualStyleBackColor = False
        '
        'CmdClose
        '
        Me.CmdClose.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdClose.CausesValidation = False
        Me.CmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdClose.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.ForeColor = System.Drawing.Color.White
        Me.CmdClose.Image = CType(resources.GetObject("CmdClose.Image"), System.Drawing.Image)
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(758, 57)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(71, 29)
        Me.CmdClose.TabIndex = 6
        Me.CmdClose.Text = "Close"
        Me.CmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'RptView
        '
        Me.RptView.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RptView.DefaultCellStyle = DataGridViewCellStyle3
        Me.RptView.Location = New System.Drawing.Point(10, 89)
        Me.RptView.Name = "RptView"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.RptView.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.RptView.RowHeadersVisible = False
        Me.RptView.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RptView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RptView.Size = New System.Drawing.Size(1246, 454)
        Me.RptView.TabIndex = 98
        Me.RptView.TabStop = False
        '
        'FrSrch
        '
        Me.FrSrch.Controls.Add(Me.TxtSearch)
        Me.FrSrch.Controls.Add(Me.DgvSearch)
        Me.FrSrch.Location = New System.Drawing.Point(299, 86)
        Me.FrSrch.Name = "FrSrch"
        Me.FrSrch.Size = New System.Drawing.Size(690, 443)
        Me.FrSrch.TabIndex = 0
        Me.FrSrch.TabStop = False
        '
        'TxtSearch
        '
        Me.TxtSearch.Enabled = False
        Me.TxtSearch.Location = New System.Drawing.Point(18, 19)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(654, 20)
        Me.TxtSearch.TabIndex = 74
        '
        'DgvSearch
        '
        Me.DgvSearch.AllowUserToAddRows = False
        Me.DgvSearch.AllowUserToDeleteRows = False
        Me.DgvSearch.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.DgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvSearch.DefaultCellStyle = DataGridViewCellStyle5
        Me.DgvSearch.Location = New System.Drawing.Point(18, 42)
        Me.DgvSearch.Name = "DgvSearch"
        Me.DgvSearch.ReadOnly = True
        Me.DgvSearch.RowHeadersVisible = False
        Me.DgvSearch.Size = New System.Drawing.Size(656, 390)
        Me.DgvSearch.TabIndex = 3
        '
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.Color.SteelBlue
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.GhostWhite
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Red
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.LblBc)
        Me.AlteaPanel5.Controls.Add(Me.txtBc)
        Me.AlteaPanel5.Controls.Add(Me.lblbr)
        Me.AlteaPanel5.Controls.Add(Me.MskDtt)
        Me.AlteaPanel5.Controls.Add(Me.MskDtf)
        Me.AlteaPanel5.Controls.Add(Me.Label1)
        Me.AlteaPanel5.Controls.Add(Me.Label15)
        Me.AlteaPanel5.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel5.Controls.Add(Me.lblaccountmaster)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(-1, 2)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(1267, 52)
        Me.AlteaPanel5.TabIndex = 0
        '
        'LblBc
        '
        Me.LblBc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBc.Location = New System.Drawing.Point(605, 15)
        Me.LblBc.Name = "LblBc"
        Me.LblBc.Size = New System.Drawing.Size(218, 23)
        Me.LblBc.TabIndex = 95
        Me.LblBc.Visible = False
        '
        'txtBc
        '
        Me.txtBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBc.Location = New System.Drawing.Point(534, 15)
        Me.txtBc.MaxLength = 3
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(67, 23)
        Me.txtBc.TabIndex = 3
        Me.txtBc.TabStop = False
        Me.txtBc.Visible = False
        '
        'lblbr
        '
        Me.lblbr.AutoSize = True
        Me.lblbr.BackColor = System.Drawing.Color.Transparent
        Me.lblbr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbr.ForeColor = System.Drawing.Color.White
        Me.lblbr.Location = New System.Drawing.Point(467, 18)
        Me.lblbr.Name = "lblbr"
        Me.lblbr.Size = New System.Drawing.Size(61, 19)
        Me.lblbr.TabIndex = 96
        Me.lblbr.Text = "Branch:"
        Me.lblbr.Visible = False
        '
        'MskDtt
        '
        Me.MskDtt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MskDtt.Location = New System.Drawing.Point(363, 15)
        Me.MskDtt.Name = "MskDtt"
        Me.MskDtt.Size = New System.Drawing.Size(98, 20)
        Me.MskDtt.TabIndex = 2
        Me.MskDtt.TabStop = False
        '
        'MskDtf
        '
        Me.MskDtf.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MskDtf.Location = New System.Drawing.Point(171, 15)
        Me.MskDtf.Name = "MskDtf"
        Me.MskDtf.Size = New System.Drawing.Size(98, 20)
        Me.MskDtf.TabIndex = 1
        Me.MskDtf.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(296, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 19)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Date To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(85, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 19)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Date From"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1210, 0)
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
        Me.lblaccountmaster.Size = New System.Drawing.Size(75, 24)
        Me.lblaccountmaster.TabIndex = 49
        Me.lblaccountmaster.Text = "LEDGER"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ledger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1267, 551)
        Me.Controls.Add(Me.FrSrch)
        Me.Controls.Add(Me.RptView)
        Me.Controls.Add(Me.LblAcnm)
        Me.Controls.Add(Me.TxtCode)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.CmdExcel)
        Me.Controls.Add(Me.LblError)
        Me.Controls.Add(Me.LblWait)
        Me.Controls.Add(Me.CmdDown)
        Me.Controls.Add(Me.CmdClose)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Ledger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ledger"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrSrch.ResumeLayout(False)
        Me.FrSrch.PerformLayout()
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdDown As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents LblWait As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents CmdExcel As System.Windows.Forms.Button
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents MskDtt As System.Windows.Forms.DateTimePicker
    Friend WithEvents MskDtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblBc As System.Windows.Forms.Label
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents lblbr As System.Windows.Forms.Label
    Friend WithEvents LblAcnm As System.Windows.Forms.Label
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents FrSrch As System.Windows.Forms.GroupBox
    Friend WithEvents DgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox

End Class
