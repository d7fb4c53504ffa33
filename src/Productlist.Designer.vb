<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productlist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Productlist))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FraInput = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnList = New System.Windows.Forms.Button()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.DgOrd = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbRpt = New System.Windows.Forms.ComboBox()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.RptView = New System.Windows.Forms.DataGridView()
        Me.BtnNextSrch = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Txtsrch = New System.Windows.Forms.TextBox()
        Me.AlteaPanel2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.FraInput.SuspendLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.AlteaPanel2.Controls.Add(Me.AlteaPanel1)
        Me.AlteaPanel2.Controls.Add(Me.GroupBox1)
        Me.AlteaPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(0, 0)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(1224, 511)
        Me.AlteaPanel2.TabIndex = 6
        '
        'AlteaPanel1
        '
        Me.AlteaPanel1.BackColor = System.Drawing.Color.White
        Me.AlteaPanel1.BackColor2 = System.Drawing.Color.SteelBlue
        Me.AlteaPanel1.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderRight = System.Drawing.Color.Gold
        Me.AlteaPanel1.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel1.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel1.Controls.Add(Me.Label26)
        Me.AlteaPanel1.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.AlteaPanel1.Location = New System.Drawing.Point(-3, -2)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(1222, 54)
        Me.AlteaPanel1.TabIndex = 44
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1171, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 5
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
        Me.Label26.Size = New System.Drawing.Size(176, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Product List"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.BtnNextSrch)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Txtsrch)
        Me.GroupBox1.Controls.Add(Me.FraInput)
        Me.GroupBox1.Controls.Add(Me.CmbRpt)
        Me.GroupBox1.Controls.Add(Me.BtnGenerate)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.RptView)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1212, 440)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'FraInput
        '
        Me.FraInput.Controls.Add(Me.Label3)
        Me.FraInput.Controls.Add(Me.BtnList)
        Me.FraInput.Controls.Add(Me.ChkSel)
        Me.FraInput.Controls.Add(Me.DgOrd)
        Me.FraInput.Controls.Add(Me.Label10)
        Me.FraInput.Controls.Add(Me.DtpFr)
        Me.FraInput.Controls.Add(Me.cmbList)
        Me.FraInput.Controls.Add(Me.Label5)
        Me.FraInput.Location = New System.Drawing.Point(5, 0)
        Me.FraInput.Name = "FraInput"
        Me.FraInput.Size = New System.Drawing.Size(1205, 397)
        Me.FraInput.TabIndex = 263
        Me.FraInput.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(633, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 19)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "List"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnList
        '
        Me.BtnList.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnList.ForeColor = System.Drawing.Color.White
        Me.BtnList.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnList.Location = New System.Drawing.Point(834, 8)
        Me.BtnList.Name = "BtnList"
        Me.BtnList.Size = New System.Drawing.Size(322, 37)
        Me.BtnList.TabIndex = 136
        Me.BtnList.Text = "Show List"
        Me.BtnList.UseVisualStyleBackColor = False
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Location = New System.Drawing.Point(678, 377)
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DgOrd.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgOrd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgOrd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgOrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgOrd.Location = New System.Drawing.Point(671, 64)
        Me.DgOrd.Name = "DgOrd"
        Me.DgOrd.RowHeadersVisible = False
        Me.DgOrd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgOrd.Size = New System.Drawing.Size(456, 300)
        Me.DgOrd.TabIndex = 134
        Me.DgOrd.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(6, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 19)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Date From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(92, 10)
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
        Me.cmbList.Items.AddRange(New Object() {"Companywise", "Groupwise", "Subgroupwise"})
        Me.cmbList.Location = New System.Drawing.Point(671, 14)
        Me.cmbList.Name = "cmbList"
        Me.cmbList.Size = New System.Drawing.Size(152, 27)
        Me.cmbList.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(180, 375)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 19)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "List"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'CmbRpt
        '
        Me.CmbRpt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRpt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRpt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbRpt.FormattingEnabled = True
        Me.CmbRpt.Items.AddRange(New Object() {"Credit Card", "Cash", "Insurance", "Branch", "Credit Customer", "Performa"})
        Me.CmbRpt.Location = New System.Drawing.Point(16, 413)
        Me.CmbRpt.Name = "CmbRpt"
        Me.CmbRpt.Size = New System.Drawing.Size(210, 27)
        Me.CmbRpt.TabIndex = 262
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = Global.BrideMex.My.Resources.Resources.check
        Me.BtnGenerate.Location = New System.Drawing.Point(718, 404)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(110, 41)
        Me.BtnGenerate.TabIndex = 3
        Me.BtnGenerate.Text = "Ok"
        Me.BtnGenerate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGenerate.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(950, 403)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(110, 41)
        Me.btnexit.TabIndex = 260
        Me.btnexit.Text = "&Close"
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = CType(resources.GetObject("BtnPrint.Image"), System.Drawing.Image)
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.Location = New System.Drawing.Point(834, 404)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(110, 41)
        Me.BtnPrint.TabIndex = 259
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'RptView
        '
        Me.RptView.AllowDrop = True
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RptView.Location = New System.Drawing.Point(5, 51)
        Me.RptView.Name = "RptView"
        Me.RptView.RowHeadersVisible = False
        Me.RptView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptView.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.RptView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RptView.Size = New System.Drawing.Size(1207, 348)
        Me.RptView.TabIndex = 251
        Me.RptView.TabStop = False
        '
        'BtnNextSrch
        '
        Me.BtnNextSrch.BackColor = System.Drawing.Color.Transparent
        Me.BtnNextSrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnNextSrch.CausesValidation = False
        Me.BtnNextSrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnNextSrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnNextSrch.ForeColor = System.Drawing.Color.DimGray
        Me.BtnNextSrch.Image = Global.BrideMex.My.Resources.Resources.zoom
        Me.BtnNextSrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNextSrch.Location = New System.Drawing.Point(558, 410)
        Me.BtnNextSrch.Name = "BtnNextSrch"
        Me.BtnNextSrch.Size = New System.Drawing.Size(112, 24)
        Me.BtnNextSrch.TabIndex = 302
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
        Me.Button1.Image = Global.BrideMex.My.Resources.Resources.zoom
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(503, 412)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 24)
        Me.Button1.TabIndex = 301
        Me.Button1.TabStop = False
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Txtsrch
        '
        Me.Txtsrch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsrch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsrch.Location = New System.Drawing.Point(283, 412)
        Me.Txtsrch.MaxLength = 0
        Me.Txtsrch.Name = "Txtsrch"
        Me.Txtsrch.Size = New System.Drawing.Size(214, 23)
        Me.Txtsrch.TabIndex = 300
        Me.Txtsrch.TabStop = False
        '
        'Productlist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1224, 511)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.KeyPreview = True
        Me.Name = "Productlist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product List"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FraInput.ResumeLayout(False)
        Me.FraInput.PerformLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbRpt As System.Windows.Forms.ComboBox
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FraInput As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnList As System.Windows.Forms.Button
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents DgOrd As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnNextSrch As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txtsrch As System.Windows.Forms.TextBox
End Class
