<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ECRNCancel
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FraBarcode = New System.Windows.Forms.GroupBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.CmbMth = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Txtsrch = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BTNCREATE = New System.Windows.Forms.Button()
        Me.CmbFirm = New System.Windows.Forms.ComboBox()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.DgBarcode = New System.Windows.Forms.DataGridView()
        Me.BtnBarclose = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.FraBarcode.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FraBarcode
        '
        Me.FraBarcode.BackColor = System.Drawing.Color.White
        Me.FraBarcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraBarcode.Controls.Add(Me.lblMsg)
        Me.FraBarcode.Controls.Add(Me.Label10)
        Me.FraBarcode.Controls.Add(Me.DtpFr)
        Me.FraBarcode.Controls.Add(Me.CmbMth)
        Me.FraBarcode.Controls.Add(Me.Button1)
        Me.FraBarcode.Controls.Add(Me.Txtsrch)
        Me.FraBarcode.Controls.Add(Me.PictureBox1)
        Me.FraBarcode.Controls.Add(Me.BTNCREATE)
        Me.FraBarcode.Controls.Add(Me.CmbFirm)
        Me.FraBarcode.Controls.Add(Me.ChkSel)
        Me.FraBarcode.Controls.Add(Me.BtnRefresh)
        Me.FraBarcode.Controls.Add(Me.DgBarcode)
        Me.FraBarcode.Controls.Add(Me.BtnBarclose)
        Me.FraBarcode.Controls.Add(Me.BtnPrint)
        Me.FraBarcode.Location = New System.Drawing.Point(3, 12)
        Me.FraBarcode.Name = "FraBarcode"
        Me.FraBarcode.Size = New System.Drawing.Size(1149, 495)
        Me.FraBarcode.TabIndex = 92
        Me.FraBarcode.TabStop = False
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.White
        Me.lblMsg.Location = New System.Drawing.Point(1155, 35)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(0, 33)
        Me.lblMsg.TabIndex = 308
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(440, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 16)
        Me.Label10.TabIndex = 307
        Me.Label10.Text = "Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(483, 14)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 20)
        Me.DtpFr.TabIndex = 306
        '
        'CmbMth
        '
        Me.CmbMth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMth.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMth.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbMth.FormattingEnabled = True
        Me.CmbMth.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbMth.Location = New System.Drawing.Point(284, 11)
        Me.CmbMth.Name = "CmbMth"
        Me.CmbMth.Size = New System.Drawing.Size(150, 23)
        Me.CmbMth.TabIndex = 305
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.CausesValidation = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Image = My.Resources.Resources.zoom
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(1021, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 24)
        Me.Button1.TabIndex = 304
        Me.Button1.TabStop = False
        Me.Button1.Text = "Search"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Txtsrch
        '
        Me.Txtsrch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsrch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsrch.Location = New System.Drawing.Point(879, 24)
        Me.Txtsrch.MaxLength = 0
        Me.Txtsrch.Name = "Txtsrch"
        Me.Txtsrch.Size = New System.Drawing.Size(136, 23)
        Me.Txtsrch.TabIndex = 303
        Me.Txtsrch.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(111, 289)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 113)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 173
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'BTNCREATE
        '
        Me.BTNCREATE.BackColor = System.Drawing.Color.SteelBlue
        Me.BTNCREATE.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNCREATE.ForeColor = System.Drawing.Color.White
        Me.BTNCREATE.Image = My.Resources.Resources.DownloadSoftwareIcon
        Me.BTNCREATE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNCREATE.Location = New System.Drawing.Point(28, 355)
        Me.BTNCREATE.Name = "BTNCREATE"
        Me.BTNCREATE.Size = New System.Drawing.Size(77, 43)
        Me.BTNCREATE.TabIndex = 172
        Me.BTNCREATE.Text = "&Refresh"
        Me.BTNCREATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNCREATE.UseVisualStyleBackColor = False
        Me.BTNCREATE.Visible = False
        '
        'CmbFirm
        '
        Me.CmbFirm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFirm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirm.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbFirm.FormattingEnabled = True
        Me.CmbFirm.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbFirm.Location = New System.Drawing.Point(6, 11)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(272, 23)
        Me.CmbFirm.TabIndex = 0
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Location = New System.Drawing.Point(882, 53)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(116, 17)
        Me.ChkSel.TabIndex = 56
        Me.ChkSel.Text = "Select/Deselect all"
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRefresh.ForeColor = System.Drawing.Color.White
        Me.BtnRefresh.Image = My.Resources.Resources.DownloadSoftwareIcon
        Me.BtnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRefresh.Location = New System.Drawing.Point(633, 14)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(77, 43)
        Me.BtnRefresh.TabIndex = 55
        Me.BtnRefresh.Text = "&Refresh"
        Me.BtnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'DgBarcode
        '
        Me.DgBarcode.AllowUserToAddRows = False
        Me.DgBarcode.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.DgBarcode.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgBarcode.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgBarcode.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgBarcode.Location = New System.Drawing.Point(9, 73)
        Me.DgBarcode.Name = "DgBarcode"
        Me.DgBarcode.RowHeadersVisible = False
        Me.DgBarcode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgBarcode.Size = New System.Drawing.Size(852, 330)
        Me.DgBarcode.TabIndex = 52
        '
        'BtnBarclose
        '
        Me.BtnBarclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBarclose.CausesValidation = False
        Me.BtnBarclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBarclose.ForeColor = System.Drawing.Color.White
        Me.BtnBarclose.Image = My.Resources.Resources.close
        Me.BtnBarclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBarclose.Location = New System.Drawing.Point(799, 11)
        Me.BtnBarclose.Name = "BtnBarclose"
        Me.BtnBarclose.Size = New System.Drawing.Size(77, 43)
        Me.BtnBarclose.TabIndex = 51
        Me.BtnBarclose.Text = "&Close"
        Me.BtnBarclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBarclose.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = My.Resources.Resources.update
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrint.Location = New System.Drawing.Point(716, 12)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(77, 43)
        Me.BtnPrint.TabIndex = 50
        Me.BtnPrint.Text = "&Upload"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'ECRNCancel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1164, 515)
        Me.Controls.Add(Me.FraBarcode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ECRNCancel"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Cr.Note Cancel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.FraBarcode.ResumeLayout(False)
        Me.FraBarcode.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FraBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents DgBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents BtnBarclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents CmbFirm As System.Windows.Forms.ComboBox
    Friend WithEvents BTNCREATE As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txtsrch As System.Windows.Forms.TextBox
    Friend WithEvents CmbMth As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMsg As System.Windows.Forms.Label
End Class
