<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeptSales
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeptSales))
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.AlteaPanel2 = New BrideMex.AlteaPanel()
    Me.AlteaPanel1 = New BrideMex.AlteaPanel()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.BtnGenerate = New System.Windows.Forms.Button()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.LblTotal = New System.Windows.Forms.Label()
    Me.Lblbills = New System.Windows.Forms.Label()
    Me.btnexit = New System.Windows.Forms.Button()
    Me.BtnPrint = New System.Windows.Forms.Button()
    Me.DgvSalesMan = New System.Windows.Forms.DataGridView()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.DtpTo = New System.Windows.Forms.DateTimePicker()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.DtpFr = New System.Windows.Forms.DateTimePicker()
    Me.DgvItem = New System.Windows.Forms.DataGridView()
    Me.AlteaPanel2.SuspendLayout()
    Me.AlteaPanel1.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    CType(Me.DgvSalesMan, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.AlteaPanel2.Size = New System.Drawing.Size(580, 480)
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
    Me.AlteaPanel1.Size = New System.Drawing.Size(570, 57)
    Me.AlteaPanel1.TabIndex = 44
    '
    'PictureBox1
    '
    Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
    Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PictureBox1.Location = New System.Drawing.Point(515, 4)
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
    Me.Label26.Size = New System.Drawing.Size(219, 33)
    Me.Label26.TabIndex = 1
    Me.Label26.Text = "Deptwise Sales"
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox1.Controls.Add(Me.DgvItem)
    Me.GroupBox1.Controls.Add(Me.BtnGenerate)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.LblTotal)
    Me.GroupBox1.Controls.Add(Me.Lblbills)
    Me.GroupBox1.Controls.Add(Me.btnexit)
    Me.GroupBox1.Controls.Add(Me.BtnPrint)
    Me.GroupBox1.Controls.Add(Me.DgvSalesMan)
    Me.GroupBox1.Controls.Add(Me.GroupBox2)
    Me.GroupBox1.Location = New System.Drawing.Point(7, 59)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(559, 418)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    '
    'BtnGenerate
    '
    Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
    Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnGenerate.ForeColor = System.Drawing.Color.White
    Me.BtnGenerate.Image = CType(resources.GetObject("BtnGenerate.Image"), System.Drawing.Image)
    Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.BtnGenerate.Location = New System.Drawing.Point(68, 338)
    Me.BtnGenerate.Name = "BtnGenerate"
    Me.BtnGenerate.Size = New System.Drawing.Size(85, 56)
    Me.BtnGenerate.TabIndex = 3
    Me.BtnGenerate.Text = "&Generate"
    Me.BtnGenerate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.BtnGenerate.UseVisualStyleBackColor = False
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.DimGray
    Me.Label3.Location = New System.Drawing.Point(381, 371)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(44, 19)
    Me.Label3.TabIndex = 264
    Me.Label3.Text = "Bills :"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label3.Visible = False
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.DimGray
    Me.Label6.Location = New System.Drawing.Point(353, 341)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(73, 19)
    Me.Label6.TabIndex = 263
    Me.Label6.Text = "Amount :"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblTotal
    '
    Me.LblTotal.BackColor = System.Drawing.Color.White
    Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblTotal.Location = New System.Drawing.Point(428, 337)
    Me.LblTotal.Name = "LblTotal"
    Me.LblTotal.Size = New System.Drawing.Size(120, 25)
    Me.LblTotal.TabIndex = 262
    Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'Lblbills
    '
    Me.Lblbills.BackColor = System.Drawing.Color.White
    Me.Lblbills.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Lblbills.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Lblbills.Location = New System.Drawing.Point(428, 368)
    Me.Lblbills.Name = "Lblbills"
    Me.Lblbills.Size = New System.Drawing.Size(120, 25)
    Me.Lblbills.TabIndex = 261
    Me.Lblbills.TextAlign = System.Drawing.ContentAlignment.TopRight
    Me.Lblbills.Visible = False
    '
    'btnexit
    '
    Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
    Me.btnexit.CausesValidation = False
    Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnexit.ForeColor = System.Drawing.Color.White
    Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
    Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.btnexit.Location = New System.Drawing.Point(252, 337)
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
    Me.BtnPrint.Location = New System.Drawing.Point(159, 337)
    Me.BtnPrint.Name = "BtnPrint"
    Me.BtnPrint.Size = New System.Drawing.Size(85, 56)
    Me.BtnPrint.TabIndex = 259
    Me.BtnPrint.Text = "Print"
    Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.BtnPrint.UseVisualStyleBackColor = False
    '
    'DgvSalesMan
    '
    Me.DgvSalesMan.AllowDrop = True
    DataGridViewCellStyle15.BackColor = System.Drawing.Color.AliceBlue
    Me.DgvSalesMan.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
    Me.DgvSalesMan.BackgroundColor = System.Drawing.Color.White
    DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle16.BackColor = System.Drawing.Color.SteelBlue
    DataGridViewCellStyle16.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Transparent
    DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvSalesMan.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
    Me.DgvSalesMan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.DgvSalesMan.Location = New System.Drawing.Point(5, 78)
    Me.DgvSalesMan.Name = "DgvSalesMan"
    Me.DgvSalesMan.RowHeadersVisible = False
    Me.DgvSalesMan.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DgvSalesMan.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
    Me.DgvSalesMan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DgvSalesMan.Size = New System.Drawing.Size(543, 253)
    Me.DgvSalesMan.TabIndex = 251
    Me.DgvSalesMan.TabStop = False
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label1)
    Me.GroupBox2.Controls.Add(Me.DtpTo)
    Me.GroupBox2.Controls.Add(Me.Label10)
    Me.GroupBox2.Controls.Add(Me.DtpFr)
    Me.GroupBox2.Location = New System.Drawing.Point(6, 2)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(542, 70)
    Me.GroupBox2.TabIndex = 127
    Me.GroupBox2.TabStop = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.DimGray
    Me.Label1.Location = New System.Drawing.Point(232, 26)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(61, 19)
    Me.Label1.TabIndex = 133
    Me.Label1.Text = "Date To"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'DtpTo
    '
    Me.DtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.DtpTo.Location = New System.Drawing.Point(297, 21)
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
    Me.Label10.Location = New System.Drawing.Point(20, 26)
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
    Me.DtpFr.Location = New System.Drawing.Point(106, 23)
    Me.DtpFr.Name = "DtpFr"
    Me.DtpFr.Size = New System.Drawing.Size(110, 26)
    Me.DtpFr.TabIndex = 1
    '
    'DgvItem
    '
    Me.DgvItem.AllowDrop = True
    DataGridViewCellStyle17.BackColor = System.Drawing.Color.AliceBlue
    Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
    Me.DgvItem.BackgroundColor = System.Drawing.Color.LightGray
    DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle18.BackColor = System.Drawing.Color.SteelBlue
    DataGridViewCellStyle18.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Transparent
    DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
    Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.DgvItem.Location = New System.Drawing.Point(6, 78)
    Me.DgvItem.Name = "DgvItem"
    Me.DgvItem.RowHeadersVisible = False
    Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
    Me.DgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DgvItem.Size = New System.Drawing.Size(539, 251)
    Me.DgvItem.TabIndex = 265
    Me.DgvItem.TabStop = False
    Me.DgvItem.Visible = False
    '
    'DeptSales
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(580, 480)
    Me.Controls.Add(Me.AlteaPanel2)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.Name = "DeptSales"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Deptwise Sales"
    Me.AlteaPanel2.ResumeLayout(False)
    Me.AlteaPanel1.ResumeLayout(False)
    Me.AlteaPanel1.PerformLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.DgvSalesMan, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btnexit As System.Windows.Forms.Button
  Friend WithEvents BtnGenerate As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
  Friend WithEvents BtnPrint As System.Windows.Forms.Button
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
  Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents DgvSalesMan As System.Windows.Forms.DataGridView
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents LblTotal As System.Windows.Forms.Label
  Friend WithEvents Lblbills As System.Windows.Forms.Label
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents DgvItem As System.Windows.Forms.DataGridView
End Class
