<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ANX1B2CS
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ANX1B2CS))
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.RptView = New System.Windows.Forms.DataGridView
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.BtnCsv = New System.Windows.Forms.Button
        Me.CmdExcel = New System.Windows.Forms.Button
        Me.BtnNextSrch = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Txtsrch = New System.Windows.Forms.TextBox
        Me.btnexit = New System.Windows.Forms.Button
        Me.BtnGenerate = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.DtpTo = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.DtpFr = New System.Windows.Forms.DateTimePicker
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CmbFirm = New System.Windows.Forms.ComboBox
        Me.CmbState = New System.Windows.Forms.ComboBox
        Me.Label136 = New System.Windows.Forms.Label
        Me.PanelMain.SuspendLayout()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.RptView)
        Me.PanelMain.Controls.Add(Me.PanelBottom)
        Me.PanelMain.Location = New System.Drawing.Point(49, 171)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(1183, 246)
        Me.PanelMain.TabIndex = 299
        '
        'RptView
        '
        Me.RptView.AllowDrop = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RptView.DefaultCellStyle = DataGridViewCellStyle3
        Me.RptView.Location = New System.Drawing.Point(9, 17)
        Me.RptView.Name = "RptView"
        Me.RptView.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.RptView.RowHeadersVisible = False
        Me.RptView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptView.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.RptView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RptView.Size = New System.Drawing.Size(888, 112)
        Me.RptView.TabIndex = 293
        Me.RptView.TabStop = False
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.BtnCsv)
        Me.PanelBottom.Controls.Add(Me.CmdExcel)
        Me.PanelBottom.Controls.Add(Me.BtnNextSrch)
        Me.PanelBottom.Controls.Add(Me.Button1)
        Me.PanelBottom.Controls.Add(Me.Txtsrch)
        Me.PanelBottom.Controls.Add(Me.btnexit)
        Me.PanelBottom.Controls.Add(Me.BtnGenerate)
        Me.PanelBottom.Location = New System.Drawing.Point(9, 185)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(1164, 58)
        Me.PanelBottom.TabIndex = 292
        '
        'BtnCsv
        '
        Me.BtnCsv.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCsv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnCsv.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCsv.ForeColor = System.Drawing.Color.White
        Me.BtnCsv.Image = My.Resources.Resources.APPTL
        Me.BtnCsv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCsv.Location = New System.Drawing.Point(411, 7)
        Me.BtnCsv.Name = "BtnCsv"
        Me.BtnCsv.Size = New System.Drawing.Size(88, 45)
        Me.BtnCsv.TabIndex = 301
        Me.BtnCsv.Text = "CSV"
        Me.BtnCsv.UseVisualStyleBackColor = False
        '
        'CmdExcel
        '
        Me.CmdExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcel.ForeColor = System.Drawing.Color.White
        Me.CmdExcel.Image = CType(resources.GetObject("CmdExcel.Image"), System.Drawing.Image)
        Me.CmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdExcel.Location = New System.Drawing.Point(317, 6)
        Me.CmdExcel.Name = "CmdExcel"
        Me.CmdExcel.Size = New System.Drawing.Size(88, 45)
        Me.CmdExcel.TabIndex = 300
        Me.CmdExcel.Text = " Excel"
        Me.CmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdExcel.UseVisualStyleBackColor = False
        '
        'BtnNextSrch
        '
        Me.BtnNextSrch.BackColor = System.Drawing.Color.Transparent
        Me.BtnNextSrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnNextSrch.CausesValidation = False
        Me.BtnNextSrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnNextSrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnNextSrch.ForeColor = System.Drawing.Color.DimGray
        Me.BtnNextSrch.Image = My.Resources.Resources.zoom
        Me.BtnNextSrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNextSrch.Location = New System.Drawing.Point(794, 16)
        Me.BtnNextSrch.Name = "BtnNextSrch"
        Me.BtnNextSrch.Size = New System.Drawing.Size(112, 24)
        Me.BtnNextSrch.TabIndex = 299
        Me.BtnNextSrch.TabStop = False
        Me.BtnNextSrch.Text = "Find Next"
        Me.BtnNextSrch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnNextSrch.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.CausesValidation = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.Resources.zoom
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(739, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 24)
        Me.Button1.TabIndex = 298
        Me.Button1.TabStop = False
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Txtsrch
        '
        Me.Txtsrch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsrch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsrch.Location = New System.Drawing.Point(599, 18)
        Me.Txtsrch.MaxLength = 0
        Me.Txtsrch.Name = "Txtsrch"
        Me.Txtsrch.Size = New System.Drawing.Size(136, 23)
        Me.Txtsrch.TabIndex = 297
        Me.Txtsrch.TabStop = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(505, 6)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(88, 45)
        Me.btnexit.TabIndex = 292
        Me.btnexit.Text = "&Close"
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = My.Resources.Resources.check
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGenerate.Location = New System.Drawing.Point(223, 8)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(88, 45)
        Me.BtnGenerate.TabIndex = 293
        Me.BtnGenerate.Text = "&Ok"
        Me.BtnGenerate.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(546, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 298
        Me.Label3.Text = "Date To"
        '
        'DtpTo
        '
        Me.DtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpTo.Location = New System.Drawing.Point(608, 24)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(110, 20)
        Me.DtpTo.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(350, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 16)
        Me.Label10.TabIndex = 296
        Me.Label10.Text = "Date From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(430, 23)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 20)
        Me.DtpFr.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 294
        Me.PictureBox1.TabStop = False
        '
        'CmbFirm
        '
        Me.CmbFirm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFirm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirm.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbFirm.FormattingEnabled = True
        Me.CmbFirm.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbFirm.Location = New System.Drawing.Point(72, 23)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(272, 23)
        Me.CmbFirm.TabIndex = 0
        Me.CmbFirm.TabStop = False
        '
        'CmbState
        '
        Me.CmbState.BackColor = System.Drawing.Color.White
        Me.CmbState.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbState.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbState.FormattingEnabled = True
        Me.CmbState.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "97"})
        Me.CmbState.Location = New System.Drawing.Point(797, 23)
        Me.CmbState.Name = "CmbState"
        Me.CmbState.Size = New System.Drawing.Size(86, 23)
        Me.CmbState.TabIndex = 3
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(728, 26)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(67, 15)
        Me.Label136.TabIndex = 302
        Me.Label136.Text = "State Code"
        '
        'ANX1B2CS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1279, 532)
        Me.Controls.Add(Me.CmbState)
        Me.Controls.Add(Me.Label136)
        Me.Controls.Add(Me.CmbFirm)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpTo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DtpFr)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "ANX1B2CS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ANNEXURE B2CS"
        Me.PanelMain.ResumeLayout(False)
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents BtnNextSrch As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txtsrch As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CmbFirm As System.Windows.Forms.ComboBox
    Friend WithEvents CmdExcel As System.Windows.Forms.Button
    Friend WithEvents BtnCsv As System.Windows.Forms.Button
    Friend WithEvents CmbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
End Class
