<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerMaster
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
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtad1 = New System.Windows.Forms.TextBox()
        Me.txtad2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtad3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtphone = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmobile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txttin = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtidno = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtlimit = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbRtyp = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Cmbftyp = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblPoint = New System.Windows.Forms.Label()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.AlteaPanel2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(520, 530)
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
        Me.AlteaPanel1.Location = New System.Drawing.Point(-2, -2)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(521, 57)
        Me.AlteaPanel1.TabIndex = 42
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(464, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 56)
        Me.PictureBox1.TabIndex = 2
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
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Customer Master"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcode)
        Me.GroupBox1.Controls.Add(Me.BtnSearch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtad1)
        Me.GroupBox1.Controls.Add(Me.txtad2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtad3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtphone)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtmobile)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtemail)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtfax)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txttin)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtidno)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtlimit)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.CmbRtyp)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Cmbftyp)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.LblPoint)
        Me.GroupBox1.Controls.Add(Me.Btnsave)
        Me.GroupBox1.Controls.Add(Me.btndelete)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 460)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Code"
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Location = New System.Drawing.Point(110, 20)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(100, 20)
        Me.txtcode.TabIndex = 1
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnSearch.CausesValidation = False
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = Global.BrideMex.My.Resources.Resources.zoom
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.Location = New System.Drawing.Point(216, 18)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnSearch.TabIndex = 2
        Me.BtnSearch.TabStop = False
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Name"
        '
        'txtname
        '
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Location = New System.Drawing.Point(110, 48)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(235, 20)
        Me.txtname.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Address"
        '
        'txtad1
        '
        Me.txtad1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtad1.Location = New System.Drawing.Point(110, 76)
        Me.txtad1.MaxLength = 50
        Me.txtad1.Name = "txtad1"
        Me.txtad1.Size = New System.Drawing.Size(235, 20)
        Me.txtad1.TabIndex = 6
        '
        'txtad2
        '
        Me.txtad2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtad2.Location = New System.Drawing.Point(110, 104)
        Me.txtad2.MaxLength = 50
        Me.txtad2.Name = "txtad2"
        Me.txtad2.Size = New System.Drawing.Size(235, 20)
        Me.txtad2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(12, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Place"
        '
        'txtad3
        '
        Me.txtad3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtad3.Location = New System.Drawing.Point(110, 132)
        Me.txtad3.MaxLength = 50
        Me.txtad3.Name = "txtad3"
        Me.txtad3.Size = New System.Drawing.Size(235, 20)
        Me.txtad3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(12, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Phone"
        '
        'txtphone
        '
        Me.txtphone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtphone.Location = New System.Drawing.Point(110, 160)
        Me.txtphone.MaxLength = 25
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(150, 20)
        Me.txtphone.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(12, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Mobile"
        '
        'txtmobile
        '
        Me.txtmobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmobile.Location = New System.Drawing.Point(110, 188)
        Me.txtmobile.MaxLength = 15
        Me.txtmobile.Name = "txtmobile"
        Me.txtmobile.Size = New System.Drawing.Size(150, 20)
        Me.txtmobile.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(12, 218)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Email"
        '
        'txtemail
        '
        Me.txtemail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtemail.Location = New System.Drawing.Point(110, 216)
        Me.txtemail.MaxLength = 50
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(235, 20)
        Me.txtemail.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(12, 246)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Fax"
        '
        'txtfax
        '
        Me.txtfax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfax.Location = New System.Drawing.Point(110, 244)
        Me.txtfax.MaxLength = 25
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(150, 20)
        Me.txtfax.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(12, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "GST No."
        '
        'txttin
        '
        Me.txttin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttin.Location = New System.Drawing.Point(110, 272)
        Me.txttin.MaxLength = 15
        Me.txttin.Name = "txttin"
        Me.txttin.Size = New System.Drawing.Size(150, 20)
        Me.txttin.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(12, 302)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "ID No."
        '
        'txtidno
        '
        Me.txtidno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtidno.Location = New System.Drawing.Point(110, 300)
        Me.txtidno.MaxLength = 25
        Me.txtidno.Name = "txtidno"
        Me.txtidno.Size = New System.Drawing.Size(150, 20)
        Me.txtidno.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(12, 330)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Credit Limit"
        '
        'txtlimit
        '
        Me.txtlimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlimit.Location = New System.Drawing.Point(110, 328)
        Me.txtlimit.MaxLength = 12
        Me.txtlimit.Name = "txtlimit"
        Me.txtlimit.Size = New System.Drawing.Size(100, 20)
        Me.txtlimit.TabIndex = 23
        Me.txtlimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(12, 358)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Rate Type"
        '
        'CmbRtyp
        '
        Me.CmbRtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRtyp.FormattingEnabled = True
        Me.CmbRtyp.Items.AddRange(New Object() {"Retail", "Wholesale", "Contract"})
        Me.CmbRtyp.Location = New System.Drawing.Point(110, 356)
        Me.CmbRtyp.Name = "CmbRtyp"
        Me.CmbRtyp.Size = New System.Drawing.Size(120, 21)
        Me.CmbRtyp.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(12, 386)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Inter State"
        '
        'Cmbftyp
        '
        Me.Cmbftyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbftyp.FormattingEnabled = True
        Me.Cmbftyp.Items.AddRange(New Object() {"No", "Yes"})
        Me.Cmbftyp.Location = New System.Drawing.Point(110, 384)
        Me.Cmbftyp.Name = "Cmbftyp"
        Me.Cmbftyp.Size = New System.Drawing.Size(80, 21)
        Me.Cmbftyp.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(12, 414)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Points"
        '
        'LblPoint
        '
        Me.LblPoint.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoint.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblPoint.Location = New System.Drawing.Point(110, 412)
        Me.LblPoint.Name = "LblPoint"
        Me.LblPoint.Size = New System.Drawing.Size(100, 20)
        Me.LblPoint.TabIndex = 29
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = Global.BrideMex.My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.Location = New System.Drawing.Point(384, 20)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(103, 42)
        Me.Btnsave.TabIndex = 30
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btndelete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btndelete.ForeColor = System.Drawing.Color.White
        Me.btndelete.Image = Global.BrideMex.My.Resources.Resources.delete
        Me.btndelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndelete.Location = New System.Drawing.Point(384, 68)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(103, 42)
        Me.btndelete.TabIndex = 31
        Me.btndelete.TabStop = False
        Me.btndelete.Text = "Delete"
        Me.btndelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = Global.BrideMex.My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnexit.Location = New System.Drawing.Point(384, 116)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(103, 42)
        Me.btnexit.TabIndex = 32
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'CustomerMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 530)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.KeyPreview = True
        Me.Name = "CustomerMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Master"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtad1 As System.Windows.Forms.TextBox
    Friend WithEvents txtad2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtad3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txttin As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtidno As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtlimit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbRtyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Cmbftyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblPoint As System.Windows.Forms.Label
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
