<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockSum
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockSum))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FraInput = New System.Windows.Forms.GroupBox()
        Me.BtnList = New System.Windows.Forms.Button()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.DgOrd = New System.Windows.Forms.DataGridView()
        Me.CmbVal = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbRpt = New System.Windows.Forms.ComboBox()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.DgvRpt = New System.Windows.Forms.DataGridView()
        Me.AlteaPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.FraInput.SuspendLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AlteaPanel2
        '
        Me.AlteaPanel2.BackColor = System.Drawing.Color.White
        Me.AlteaPanel2.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel2.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderRight = System.Drawing.Color.Gold
        Me.AlteaPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AlteaPanel2.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel2.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel2.Controls.Add(Me.Label26)
        Me.AlteaPanel2.Controls.Add(Me.GroupBox1)
        Me.AlteaPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(0, 0)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(1214, 560)
        Me.AlteaPanel2.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(6, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 120
        Me.PictureBox1.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(66, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(223, 33)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Stock Summary"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.FraInput)
        Me.GroupBox1.Controls.Add(Me.CmbRpt)
        Me.GroupBox1.Controls.Add(Me.BtnGenerate)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.DgvRpt)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1174, 491)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'FraInput
        '
        Me.FraInput.Controls.Add(Me.BtnList)
        Me.FraInput.Controls.Add(Me.ChkSel)
        Me.FraInput.Controls.Add(Me.DgOrd)
        Me.FraInput.Controls.Add(Me.CmbVal)
        Me.FraInput.Controls.Add(Me.Label1)
        Me.FraInput.Controls.Add(Me.Label10)
        Me.FraInput.Controls.Add(Me.DtpFr)
        Me.FraInput.Controls.Add(Me.cmbList)
        Me.FraInput.Controls.Add(Me.Label5)
        Me.FraInput.Location = New System.Drawing.Point(6, 0)
        Me.FraInput.Name = "FraInput"
        Me.FraInput.Size = New System.Drawing.Size(1162, 48)
        Me.FraInput.TabIndex = 127
        Me.FraInput.TabStop = False
        '
        'BtnList
        '
        Me.BtnList.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnList.ForeColor = System.Drawing.Color.White
        Me.BtnList.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnList.Location = New System.Drawing.Point(663, 8)
        Me.BtnList.Name = "BtnList"
        Me.BtnList.Size = New System.Drawing.Size(489, 37)
        Me.BtnList.TabIndex = 136
        Me.BtnList.Text = "Show List"
        Me.BtnList.UseVisualStyleBackColor = False
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Location = New System.Drawing.Point(678, 400)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(70, 17)
        Me.ChkSel.TabIndex = 135
        Me.ChkSel.Text = "Select All"
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'DgOrd
        '
        Me.DgOrd.AllowUserToAddRows = False
        Me.DgOrd.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgOrd.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DgOrd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgOrd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DgOrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgOrd.Location = New System.Drawing.Point(671, 64)
        Me.DgOrd.Name = "DgOrd"
        Me.DgOrd.RowHeadersVisible = False
        Me.DgOrd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgOrd.Size = New System.Drawing.Size(456, 330)
        Me.DgOrd.TabIndex = 134
        Me.DgOrd.TabStop = False
        '
        'CmbVal
        '
        Me.CmbVal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbVal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbVal.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbVal.FormattingEnabled = True
        Me.CmbVal.Items.AddRange(New Object() {"By.Rate", "Se.Rate"})
        Me.CmbVal.Location = New System.Drawing.Point(452, 9)
        Me.CmbVal.Name = "CmbVal"
        Me.CmbVal.Size = New System.Drawing.Size(152, 27)
        Me.CmbVal.TabIndex = 132
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(376, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 19)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "Value On"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(6, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 19)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(53, 10)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 26)
        Me.DtpFr.TabIndex = 1
        '
        'cmbList
        '
        Me.cmbList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbList.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Items.AddRange(New Object() {"Companywise", "Supplierwise", "Sub Groupwise", "Rackwise"})
        Me.cmbList.Location = New System.Drawing.Point(218, 11)
        Me.cmbList.Name = "cmbList"
        Me.cmbList.Size = New System.Drawing.Size(152, 27)
        Me.cmbList.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(180, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 19)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "List"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbRpt
        '
        Me.CmbRpt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRpt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRpt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbRpt.FormattingEnabled = True
        Me.CmbRpt.Items.AddRange(New Object() {"Credit Card", "Cash", "Insurance", "Branch", "Credit Customer", "Performa"})
        Me.CmbRpt.Location = New System.Drawing.Point(16, 458)
        Me.CmbRpt.Name = "CmbRpt"
        Me.CmbRpt.Size = New System.Drawing.Size(210, 27)
        Me.CmbRpt.TabIndex = 261
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = Global.BrideMex.My.Resources.Resources.check
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenerate.Location = New System.Drawing.Point(475, 431)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(85, 56)
        Me.BtnGenerate.TabIndex = 3
        Me.BtnGenerate.Text = "&Ok"
        Me.BtnGenerate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGenerate.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnexit.Location = New System.Drawing.Point(657, 431)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 260
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = CType(resources.GetObject("BtnPrint.Image"), System.Drawing.Image)
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrint.Location = New System.Drawing.Point(566, 431)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 56)
        Me.BtnPrint.TabIndex = 259
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'DgvRpt
        '
        Me.DgvRpt.AllowDrop = True
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgvRpt.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvRpt.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRpt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DgvRpt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvRpt.Location = New System.Drawing.Point(5, 48)
        Me.DgvRpt.Name = "DgvRpt"
        Me.DgvRpt.RowHeadersVisible = False
        Me.DgvRpt.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvRpt.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvRpt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvRpt.Size = New System.Drawing.Size(636, 381)
        Me.DgvRpt.TabIndex = 251
        Me.DgvRpt.TabStop = False
        '
        'StockSum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 560)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "StockSum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Summary"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.FraInput.ResumeLayout(False)
        Me.FraInput.PerformLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvRpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As AlteaPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FraInput As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents DgvRpt As System.Windows.Forms.DataGridView
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents CmbRpt As System.Windows.Forms.ComboBox
    Friend WithEvents CmbVal As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents DgOrd As System.Windows.Forms.DataGridView
    Friend WithEvents BtnList As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
