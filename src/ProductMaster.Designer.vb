Partial Class ProductMaster
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.BtnNewcode = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtHsn = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtrackno = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcompany = New System.Windows.Forms.TextBox()
        Me.BtnComSearch = New System.Windows.Forms.Button()
        Me.lblcompany = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbDept = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtgeneric = New System.Windows.Forms.TextBox()
        Me.Btngensrch = New System.Windows.Forms.Button()
        Me.lblgeneric = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtPac = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcategory = New System.Windows.Forms.TextBox()
        Me.BtnCatSearch = New System.Windows.Forms.Button()
        Me.lblcategory = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txtweight = New System.Windows.Forms.TextBox()
        Me.OptStock = New System.Windows.Forms.RadioButton()
        Me.OptNoninv = New System.Windows.Forms.RadioButton()
        Me.OptCombo = New System.Windows.Forms.RadioButton()
        Me.ChkQty = New System.Windows.Forms.CheckBox()
        Me.AlteaPanel4 = New BrideMex.AlteaPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtbyrate = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtNetRate = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtMarg = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtSrt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmrp = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtWrt = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtCrt = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtPtax = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtStper = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtorderlevel = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtOqty = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxttfrLev = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTfrQty = New System.Windows.Forms.TextBox()
        Me.AlteaPanel3 = New BrideMex.AlteaPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CmbSpac1 = New System.Windows.Forms.ComboBox()
        Me.txtsalespack = New System.Windows.Forms.TextBox()
        Me.LblStock1 = New System.Windows.Forms.Label()
        Me.LblMrp = New System.Windows.Forms.Label()
        Me.CmbPacak2 = New System.Windows.Forms.ComboBox()
        Me.txtqty1 = New System.Windows.Forms.TextBox()
        Me.LblStock2 = New System.Windows.Forms.Label()
        Me.TxtRate2 = New System.Windows.Forms.TextBox()
        Me.CmbPack3 = New System.Windows.Forms.ComboBox()
        Me.txtqty2 = New System.Windows.Forms.TextBox()
        Me.LblStock3 = New System.Windows.Forms.Label()
        Me.TxtRate3 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtplstrct = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtplstiss = New System.Windows.Forms.DateTimePicker()
        Me.FraSave = New System.Windows.Forms.GroupBox()
        Me.btnstock = New System.Windows.Forms.Button()
        Me.CmdRate = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.AlpnlStock = New BrideMex.AlteaPanel()
        Me.dgvstock = New System.Windows.Forms.DataGridView()
        Me.BtnSsave = New System.Windows.Forms.Button()
        Me.BtnSclose = New System.Windows.Forms.Button()
        Me.FraRate = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtCsrt = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtCMrp = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtRcrt = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtRwrt = New System.Windows.Forms.TextBox()
        Me.CmdCok = New System.Windows.Forms.Button()
        Me.CmdCclose = New System.Windows.Forms.Button()
        Me.AlteaPanel1.SuspendLayout()
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.AlteaPanel4.SuspendLayout()
        Me.AlteaPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FraSave.SuspendLayout()
        Me.AlpnlStock.SuspendLayout()
        Me.FraRate.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvstock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AlteaPanel1
        '
        Me.AlteaPanel1.BackColor = System.Drawing.Color.White
        Me.AlteaPanel1.BackColor2 = System.Drawing.Color.SteelBlue
        Me.AlteaPanel1.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel1.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel1.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel1.Controls.Add(Me.Label26)
        Me.AlteaPanel1.Location = New System.Drawing.Point(0, 0)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(900, 54)
        Me.AlteaPanel1.TabIndex = 20
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(843, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(6, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(227, 33)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Product Master"
        '
        'AlteaPanel2
        '
        Me.AlteaPanel2.BackColor = System.Drawing.Color.White
        Me.AlteaPanel2.BackColor2 = System.Drawing.Color.GhostWhite
        Me.AlteaPanel2.BorderBottom = System.Drawing.Color.SteelBlue
        Me.AlteaPanel2.BorderLeft = System.Drawing.Color.SteelBlue
        Me.AlteaPanel2.BorderRight = System.Drawing.Color.SteelBlue
        Me.AlteaPanel2.BorderTop = System.Drawing.Color.SteelBlue
        Me.AlteaPanel2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlteaPanel2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel2.Controls.Add(Me.GroupBox1)
        Me.AlteaPanel2.Controls.Add(Me.AlteaPanel4)
        Me.AlteaPanel2.Controls.Add(Me.AlteaPanel3)
        Me.AlteaPanel2.Controls.Add(Me.GroupBox2)
        Me.AlteaPanel2.Controls.Add(Me.FraSave)
        Me.AlteaPanel2.Location = New System.Drawing.Point(0, 56)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(900, 474)
        Me.AlteaPanel2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcode)
        Me.GroupBox1.Controls.Add(Me.BtnSearch)
        Me.GroupBox1.Controls.Add(Me.BtnNewcode)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtbarcode)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.TxtHsn)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtname)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtrackno)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtcompany)
        Me.GroupBox1.Controls.Add(Me.BtnComSearch)
        Me.GroupBox1.Controls.Add(Me.lblcompany)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.CmbDept)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtgeneric)
        Me.GroupBox1.Controls.Add(Me.Btngensrch)
        Me.GroupBox1.Controls.Add(Me.lblgeneric)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TxtPac)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtcategory)
        Me.GroupBox1.Controls.Add(Me.BtnCatSearch)
        Me.GroupBox1.Controls.Add(Me.lblcategory)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Txtweight)
        Me.GroupBox1.Controls.Add(Me.OptStock)
        Me.GroupBox1.Controls.Add(Me.OptNoninv)
        Me.GroupBox1.Controls.Add(Me.OptCombo)
        Me.GroupBox1.Controls.Add(Me.ChkQty)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(884, 204)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Product"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Code"
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Location = New System.Drawing.Point(95, 22)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(110, 23)
        Me.txtcode.TabIndex = 0
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSearch.CausesValidation = False
        Me.BtnSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = My.Resources.Resources.zoom
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.Location = New System.Drawing.Point(209, 21)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnSearch.TabIndex = 0
        Me.BtnSearch.TabStop = False
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'BtnNewcode
        '
        Me.BtnNewcode.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnNewcode.CausesValidation = False
        Me.BtnNewcode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNewcode.ForeColor = System.Drawing.Color.White
        Me.BtnNewcode.Image = My.Resources.Resources.add1
        Me.BtnNewcode.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNewcode.Location = New System.Drawing.Point(245, 19)
        Me.BtnNewcode.Name = "BtnNewcode"
        Me.BtnNewcode.Size = New System.Drawing.Size(110, 29)
        Me.BtnNewcode.TabIndex = 21
        Me.BtnNewcode.TabStop = False
        Me.BtnNewcode.Text = "&New Code"
        Me.BtnNewcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnNewcode.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(370, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Bar Code"
        '
        'txtbarcode
        '
        Me.txtbarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbarcode.Location = New System.Drawing.Point(440, 22)
        Me.txtbarcode.MaxLength = 20
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(150, 23)
        Me.txtbarcode.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(610, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 16)
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "HSN Code"
        '
        'TxtHsn
        '
        Me.TxtHsn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtHsn.Location = New System.Drawing.Point(690, 22)
        Me.TxtHsn.MaxLength = 25
        Me.TxtHsn.Name = "TxtHsn"
        Me.TxtHsn.Size = New System.Drawing.Size(130, 23)
        Me.TxtHsn.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(12, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 16)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Name"
        '
        'txtname
        '
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Location = New System.Drawing.Point(95, 52)
        Me.txtname.MaxLength = 100
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(495, 23)
        Me.txtname.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(610, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 16)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Rack No"
        '
        'txtrackno
        '
        Me.txtrackno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrackno.Location = New System.Drawing.Point(690, 52)
        Me.txtrackno.MaxLength = 10
        Me.txtrackno.Name = "txtrackno"
        Me.txtrackno.Size = New System.Drawing.Size(130, 23)
        Me.txtrackno.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(12, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 16)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Company"
        '
        'txtcompany
        '
        Me.txtcompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcompany.Location = New System.Drawing.Point(95, 82)
        Me.txtcompany.MaxLength = 15
        Me.txtcompany.Name = "txtcompany"
        Me.txtcompany.Size = New System.Drawing.Size(110, 23)
        Me.txtcompany.TabIndex = 2
        '
        'BtnComSearch
        '
        Me.BtnComSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnComSearch.CausesValidation = False
        Me.BtnComSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnComSearch.ForeColor = System.Drawing.Color.White
        Me.BtnComSearch.Image = My.Resources.Resources.zoom
        Me.BtnComSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnComSearch.Location = New System.Drawing.Point(209, 81)
        Me.BtnComSearch.Name = "BtnComSearch"
        Me.BtnComSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnComSearch.TabIndex = 0
        Me.BtnComSearch.TabStop = False
        Me.BtnComSearch.UseVisualStyleBackColor = False
        '
        'lblcompany
        '
        Me.lblcompany.BackColor = System.Drawing.Color.AliceBlue
        Me.lblcompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcompany.Location = New System.Drawing.Point(245, 82)
        Me.lblcompany.Name = "lblcompany"
        Me.lblcompany.Size = New System.Drawing.Size(345, 23)
        Me.lblcompany.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(610, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Dept"
        '
        'CmbDept
        '
        Me.CmbDept.FormattingEnabled = True
        Me.CmbDept.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbDept.Location = New System.Drawing.Point(690, 82)
        Me.CmbDept.Name = "CmbDept"
        Me.CmbDept.Size = New System.Drawing.Size(130, 23)
        Me.CmbDept.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(12, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Group"
        '
        'txtgeneric
        '
        Me.txtgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtgeneric.Location = New System.Drawing.Point(95, 112)
        Me.txtgeneric.MaxLength = 15
        Me.txtgeneric.Name = "txtgeneric"
        Me.txtgeneric.Size = New System.Drawing.Size(110, 23)
        Me.txtgeneric.TabIndex = 3
        '
        'Btngensrch
        '
        Me.Btngensrch.BackColor = System.Drawing.Color.SteelBlue
        Me.Btngensrch.CausesValidation = False
        Me.Btngensrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btngensrch.ForeColor = System.Drawing.Color.White
        Me.Btngensrch.Image = My.Resources.Resources.zoom
        Me.Btngensrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btngensrch.Location = New System.Drawing.Point(209, 111)
        Me.Btngensrch.Name = "Btngensrch"
        Me.Btngensrch.Size = New System.Drawing.Size(32, 24)
        Me.Btngensrch.TabIndex = 0
        Me.Btngensrch.TabStop = False
        Me.Btngensrch.UseVisualStyleBackColor = False
        '
        'lblgeneric
        '
        Me.lblgeneric.BackColor = System.Drawing.Color.AliceBlue
        Me.lblgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblgeneric.Location = New System.Drawing.Point(245, 112)
        Me.lblgeneric.Name = "lblgeneric"
        Me.lblgeneric.Size = New System.Drawing.Size(345, 23)
        Me.lblgeneric.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(610, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 16)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Packing"
        '
        'TxtPac
        '
        Me.TxtPac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPac.Location = New System.Drawing.Point(690, 112)
        Me.TxtPac.MaxLength = 20
        Me.TxtPac.Name = "TxtPac"
        Me.TxtPac.Size = New System.Drawing.Size(130, 23)
        Me.TxtPac.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(12, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 16)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Sub Group"
        '
        'txtcategory
        '
        Me.txtcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcategory.Location = New System.Drawing.Point(95, 142)
        Me.txtcategory.MaxLength = 15
        Me.txtcategory.Name = "txtcategory"
        Me.txtcategory.Size = New System.Drawing.Size(110, 23)
        Me.txtcategory.TabIndex = 4
        '
        'BtnCatSearch
        '
        Me.BtnCatSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCatSearch.CausesValidation = False
        Me.BtnCatSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCatSearch.ForeColor = System.Drawing.Color.White
        Me.BtnCatSearch.Image = My.Resources.Resources.zoom
        Me.BtnCatSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCatSearch.Location = New System.Drawing.Point(209, 141)
        Me.BtnCatSearch.Name = "BtnCatSearch"
        Me.BtnCatSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnCatSearch.TabIndex = 0
        Me.BtnCatSearch.TabStop = False
        Me.BtnCatSearch.UseVisualStyleBackColor = False
        '
        'lblcategory
        '
        Me.lblcategory.BackColor = System.Drawing.Color.AliceBlue
        Me.lblcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcategory.Location = New System.Drawing.Point(245, 142)
        Me.lblcategory.Name = "lblcategory"
        Me.lblcategory.Size = New System.Drawing.Size(345, 23)
        Me.lblcategory.TabIndex = 33
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(610, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 16)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Weight/Unit"
        '
        'Txtweight
        '
        Me.Txtweight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtweight.Location = New System.Drawing.Point(690, 142)
        Me.Txtweight.Name = "Txtweight"
        Me.Txtweight.Size = New System.Drawing.Size(130, 23)
        Me.Txtweight.TabIndex = 10
        Me.Txtweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OptStock
        '
        Me.OptStock.AutoSize = True
        Me.OptStock.Checked = True
        Me.OptStock.Location = New System.Drawing.Point(95, 174)
        Me.OptStock.Name = "OptStock"
        Me.OptStock.Size = New System.Drawing.Size(60, 19)
        Me.OptStock.TabIndex = 11
        Me.OptStock.TabStop = True
        Me.OptStock.Text = "Stock"
        Me.OptStock.UseVisualStyleBackColor = True
        '
        'OptNoninv
        '
        Me.OptNoninv.AutoSize = True
        Me.OptNoninv.Location = New System.Drawing.Point(170, 174)
        Me.OptNoninv.Name = "OptNoninv"
        Me.OptNoninv.Size = New System.Drawing.Size(105, 19)
        Me.OptNoninv.TabIndex = 12
        Me.OptNoninv.Text = "Non Inventory"
        Me.OptNoninv.UseVisualStyleBackColor = True
        '
        'OptCombo
        '
        Me.OptCombo.AutoSize = True
        Me.OptCombo.Location = New System.Drawing.Point(310, 174)
        Me.OptCombo.Name = "OptCombo"
        Me.OptCombo.Size = New System.Drawing.Size(65, 19)
        Me.OptCombo.TabIndex = 13
        Me.OptCombo.Text = "Combo"
        Me.OptCombo.UseVisualStyleBackColor = True
        '
        'ChkQty
        '
        Me.ChkQty.AutoSize = True
        Me.ChkQty.Location = New System.Drawing.Point(400, 174)
        Me.ChkQty.Name = "ChkQty"
        Me.ChkQty.Size = New System.Drawing.Size(90, 19)
        Me.ChkQty.TabIndex = 14
        Me.ChkQty.Text = "Qty Prompt"
        Me.ChkQty.UseVisualStyleBackColor = True
        '
        'AlteaPanel4
        '
        Me.AlteaPanel4.BackColor = System.Drawing.Color.LightYellow
        Me.AlteaPanel4.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel4.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel4.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel4.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel4.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel4.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel4.Controls.Add(Me.Label5)
        Me.AlteaPanel4.Controls.Add(Me.txtbyrate)
        Me.AlteaPanel4.Controls.Add(Me.Label9)
        Me.AlteaPanel4.Controls.Add(Me.TxtNetRate)
        Me.AlteaPanel4.Controls.Add(Me.Label14)
        Me.AlteaPanel4.Controls.Add(Me.TxtMarg)
        Me.AlteaPanel4.Controls.Add(Me.Label27)
        Me.AlteaPanel4.Controls.Add(Me.TxtSrt)
        Me.AlteaPanel4.Controls.Add(Me.Label6)
        Me.AlteaPanel4.Controls.Add(Me.txtmrp)
        Me.AlteaPanel4.Controls.Add(Me.Label24)
        Me.AlteaPanel4.Controls.Add(Me.TxtWrt)
        Me.AlteaPanel4.Controls.Add(Me.Label25)
        Me.AlteaPanel4.Controls.Add(Me.TxtCrt)
        Me.AlteaPanel4.Controls.Add(Me.Label28)
        Me.AlteaPanel4.Controls.Add(Me.TxtPtax)
        Me.AlteaPanel4.Controls.Add(Me.Label30)
        Me.AlteaPanel4.Controls.Add(Me.TxtStper)
        Me.AlteaPanel4.Controls.Add(Me.Label18)
        Me.AlteaPanel4.Controls.Add(Me.txtorderlevel)
        Me.AlteaPanel4.Controls.Add(Me.Label19)
        Me.AlteaPanel4.Controls.Add(Me.TxtOqty)
        Me.AlteaPanel4.Controls.Add(Me.Label8)
        Me.AlteaPanel4.Controls.Add(Me.TxttfrLev)
        Me.AlteaPanel4.Controls.Add(Me.Label7)
        Me.AlteaPanel4.Controls.Add(Me.TxtTfrQty)
        Me.AlteaPanel4.Location = New System.Drawing.Point(8, 212)
        Me.AlteaPanel4.Name = "AlteaPanel4"
        Me.AlteaPanel4.Size = New System.Drawing.Size(420, 196)
        Me.AlteaPanel4.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(10, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "By.Rate"
        '
        'txtbyrate
        '
        Me.txtbyrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbyrate.Location = New System.Drawing.Point(90, 8)
        Me.txtbyrate.Name = "txtbyrate"
        Me.txtbyrate.Size = New System.Drawing.Size(95, 23)
        Me.txtbyrate.TabIndex = 0
        Me.txtbyrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(10, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Net Rate"
        '
        'TxtNetRate
        '
        Me.TxtNetRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNetRate.Location = New System.Drawing.Point(90, 34)
        Me.TxtNetRate.Name = "TxtNetRate"
        Me.TxtNetRate.Size = New System.Drawing.Size(95, 23)
        Me.TxtNetRate.TabIndex = 1
        Me.TxtNetRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(10, 63)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 16)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Margin %"
        '
        'TxtMarg
        '
        Me.TxtMarg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMarg.Location = New System.Drawing.Point(90, 60)
        Me.TxtMarg.Name = "TxtMarg"
        Me.TxtMarg.Size = New System.Drawing.Size(95, 23)
        Me.TxtMarg.TabIndex = 2
        Me.TxtMarg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(10, 89)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 16)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Se.Rate"
        '
        'TxtSrt
        '
        Me.TxtSrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrt.Location = New System.Drawing.Point(90, 86)
        Me.TxtSrt.Name = "TxtSrt"
        Me.TxtSrt.Size = New System.Drawing.Size(95, 23)
        Me.TxtSrt.TabIndex = 3
        Me.TxtSrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(10, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "M.R.P"
        '
        'txtmrp
        '
        Me.txtmrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmrp.Location = New System.Drawing.Point(90, 112)
        Me.txtmrp.Name = "txtmrp"
        Me.txtmrp.Size = New System.Drawing.Size(95, 23)
        Me.txtmrp.TabIndex = 4
        Me.txtmrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(10, 141)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 16)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Wh.Rate"
        '
        'TxtWrt
        '
        Me.TxtWrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtWrt.Location = New System.Drawing.Point(90, 138)
        Me.TxtWrt.Name = "TxtWrt"
        Me.TxtWrt.Size = New System.Drawing.Size(95, 23)
        Me.TxtWrt.TabIndex = 5
        Me.TxtWrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(215, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 16)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "Con.Rate"
        '
        'TxtCrt
        '
        Me.TxtCrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCrt.Location = New System.Drawing.Point(315, 8)
        Me.TxtCrt.Name = "TxtCrt"
        Me.TxtCrt.Size = New System.Drawing.Size(95, 23)
        Me.TxtCrt.TabIndex = 6
        Me.TxtCrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(215, 37)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 16)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "Pu.Tax %"
        '
        'TxtPtax
        '
        Me.TxtPtax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPtax.Location = New System.Drawing.Point(315, 34)
        Me.TxtPtax.Name = "TxtPtax"
        Me.TxtPtax.Size = New System.Drawing.Size(95, 23)
        Me.TxtPtax.TabIndex = 7
        Me.TxtPtax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(215, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(41, 16)
        Me.Label30.TabIndex = 38
        Me.Label30.Text = "Gst %"
        '
        'TxtStper
        '
        Me.TxtStper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtStper.Location = New System.Drawing.Point(315, 60)
        Me.TxtStper.Name = "TxtStper"
        Me.TxtStper.Size = New System.Drawing.Size(95, 23)
        Me.TxtStper.TabIndex = 8
        Me.TxtStper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(215, 89)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 16)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Re-Order Level"
        '
        'txtorderlevel
        '
        Me.txtorderlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtorderlevel.Location = New System.Drawing.Point(315, 86)
        Me.txtorderlevel.Name = "txtorderlevel"
        Me.txtorderlevel.Size = New System.Drawing.Size(95, 23)
        Me.txtorderlevel.TabIndex = 9
        Me.txtorderlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(215, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 16)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Order Qty"
        '
        'TxtOqty
        '
        Me.TxtOqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOqty.Location = New System.Drawing.Point(315, 112)
        Me.TxtOqty.Name = "TxtOqty"
        Me.TxtOqty.Size = New System.Drawing.Size(95, 23)
        Me.TxtOqty.TabIndex = 10
        Me.TxtOqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(215, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 16)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Tfr Level"
        '
        'TxttfrLev
        '
        Me.TxttfrLev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxttfrLev.Location = New System.Drawing.Point(315, 138)
        Me.TxttfrLev.Name = "TxttfrLev"
        Me.TxttfrLev.Size = New System.Drawing.Size(95, 23)
        Me.TxttfrLev.TabIndex = 11
        Me.TxttfrLev.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(215, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Tfr Qty"
        '
        'TxtTfrQty
        '
        Me.TxtTfrQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTfrQty.Location = New System.Drawing.Point(315, 164)
        Me.TxtTfrQty.Name = "TxtTfrQty"
        Me.TxtTfrQty.Size = New System.Drawing.Size(95, 23)
        Me.TxtTfrQty.TabIndex = 12
        Me.TxtTfrQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AlteaPanel3
        '
        Me.AlteaPanel3.BackColor = System.Drawing.Color.LightYellow
        Me.AlteaPanel3.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel3.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel3.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel3.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel3.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel3.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel3.Controls.Add(Me.Label2)
        Me.AlteaPanel3.Controls.Add(Me.Label29)
        Me.AlteaPanel3.Controls.Add(Me.Label35)
        Me.AlteaPanel3.Controls.Add(Me.Label36)
        Me.AlteaPanel3.Controls.Add(Me.CmbSpac1)
        Me.AlteaPanel3.Controls.Add(Me.txtsalespack)
        Me.AlteaPanel3.Controls.Add(Me.LblStock1)
        Me.AlteaPanel3.Controls.Add(Me.LblMrp)
        Me.AlteaPanel3.Controls.Add(Me.CmbPacak2)
        Me.AlteaPanel3.Controls.Add(Me.txtqty1)
        Me.AlteaPanel3.Controls.Add(Me.LblStock2)
        Me.AlteaPanel3.Controls.Add(Me.TxtRate2)
        Me.AlteaPanel3.Controls.Add(Me.CmbPack3)
        Me.AlteaPanel3.Controls.Add(Me.txtqty2)
        Me.AlteaPanel3.Controls.Add(Me.LblStock3)
        Me.AlteaPanel3.Controls.Add(Me.TxtRate3)
        Me.AlteaPanel3.Location = New System.Drawing.Point(436, 212)
        Me.AlteaPanel3.Name = "AlteaPanel3"
        Me.AlteaPanel3.Size = New System.Drawing.Size(456, 124)
        Me.AlteaPanel3.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(10, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Unit"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(115, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 16)
        Me.Label29.TabIndex = 135
        Me.Label29.Text = "Pack Qty"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(220, 6)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 16)
        Me.Label35.TabIndex = 240
        Me.Label35.Text = "Stock"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.DimGray
        Me.Label36.Location = New System.Drawing.Point(330, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 16)
        Me.Label36.TabIndex = 350
        Me.Label36.Text = "Rate"
        '
        'CmbSpac1
        '
        Me.CmbSpac1.FormattingEnabled = True
        Me.CmbSpac1.Items.AddRange(New Object() {"PCS", "KGS", "BTL", "MTR", "LTR"})
        Me.CmbSpac1.Location = New System.Drawing.Point(10, 28)
        Me.CmbSpac1.Name = "CmbSpac1"
        Me.CmbSpac1.Size = New System.Drawing.Size(95, 23)
        Me.CmbSpac1.TabIndex = 0
        '
        'txtsalespack
        '
        Me.txtsalespack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsalespack.Location = New System.Drawing.Point(115, 28)
        Me.txtsalespack.Name = "txtsalespack"
        Me.txtsalespack.Size = New System.Drawing.Size(95, 23)
        Me.txtsalespack.TabIndex = 1
        Me.txtsalespack.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStock1
        '
        Me.LblStock1.BackColor = System.Drawing.Color.AliceBlue
        Me.LblStock1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStock1.Location = New System.Drawing.Point(220, 28)
        Me.LblStock1.Name = "LblStock1"
        Me.LblStock1.Size = New System.Drawing.Size(100, 23)
        Me.LblStock1.TabIndex = 10
        Me.LblStock1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMrp
        '
        Me.LblMrp.BackColor = System.Drawing.Color.AliceBlue
        Me.LblMrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMrp.Location = New System.Drawing.Point(330, 28)
        Me.LblMrp.Name = "LblMrp"
        Me.LblMrp.Size = New System.Drawing.Size(110, 23)
        Me.LblMrp.TabIndex = 13
        Me.LblMrp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPacak2
        '
        Me.CmbPacak2.FormattingEnabled = True
        Me.CmbPacak2.Items.AddRange(New Object() {"PCS", "KGS", "BTL", "MTR", "LTR"})
        Me.CmbPacak2.Location = New System.Drawing.Point(10, 58)
        Me.CmbPacak2.Name = "CmbPacak2"
        Me.CmbPacak2.Size = New System.Drawing.Size(95, 23)
        Me.CmbPacak2.TabIndex = 3
        '
        'txtqty1
        '
        Me.txtqty1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtqty1.Location = New System.Drawing.Point(115, 58)
        Me.txtqty1.Name = "txtqty1"
        Me.txtqty1.Size = New System.Drawing.Size(95, 23)
        Me.txtqty1.TabIndex = 4
        Me.txtqty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStock2
        '
        Me.LblStock2.BackColor = System.Drawing.Color.AliceBlue
        Me.LblStock2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStock2.Location = New System.Drawing.Point(220, 58)
        Me.LblStock2.Name = "LblStock2"
        Me.LblStock2.Size = New System.Drawing.Size(100, 23)
        Me.LblStock2.TabIndex = 11
        Me.LblStock2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRate2
        '
        Me.TxtRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRate2.Location = New System.Drawing.Point(330, 58)
        Me.TxtRate2.Name = "TxtRate2"
        Me.TxtRate2.Size = New System.Drawing.Size(110, 23)
        Me.TxtRate2.TabIndex = 5
        Me.TxtRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbPack3
        '
        Me.CmbPack3.FormattingEnabled = True
        Me.CmbPack3.Items.AddRange(New Object() {"PCS", "KGS", "BTL", "MTR", "LTR"})
        Me.CmbPack3.Location = New System.Drawing.Point(10, 88)
        Me.CmbPack3.Name = "CmbPack3"
        Me.CmbPack3.Size = New System.Drawing.Size(95, 23)
        Me.CmbPack3.TabIndex = 6
        '
        'txtqty2
        '
        Me.txtqty2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtqty2.Location = New System.Drawing.Point(115, 88)
        Me.txtqty2.Name = "txtqty2"
        Me.txtqty2.Size = New System.Drawing.Size(95, 23)
        Me.txtqty2.TabIndex = 7
        Me.txtqty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStock3
        '
        Me.LblStock3.BackColor = System.Drawing.Color.AliceBlue
        Me.LblStock3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStock3.Location = New System.Drawing.Point(220, 88)
        Me.LblStock3.Name = "LblStock3"
        Me.LblStock3.Size = New System.Drawing.Size(100, 23)
        Me.LblStock3.TabIndex = 12
        Me.LblStock3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRate3
        '
        Me.TxtRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRate3.Location = New System.Drawing.Point(330, 88)
        Me.TxtRate3.Name = "TxtRate3"
        Me.TxtRate3.Size = New System.Drawing.Size(110, 23)
        Me.TxtRate3.TabIndex = 8
        Me.TxtRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.dtplstrct)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.dtplstiss)
        Me.GroupBox2.Location = New System.Drawing.Point(436, 340)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(456, 68)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dates"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(10, 30)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 16)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Last Receipt"
        '
        'dtplstrct
        '
        Me.dtplstrct.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtplstrct.Location = New System.Drawing.Point(95, 27)
        Me.dtplstrct.Name = "dtplstrct"
        Me.dtplstrct.Size = New System.Drawing.Size(110, 23)
        Me.dtplstrct.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(225, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(76, 16)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Last Issue"
        '
        'dtplstiss
        '
        Me.dtplstiss.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtplstiss.Location = New System.Drawing.Point(300, 27)
        Me.dtplstiss.Name = "dtplstiss"
        Me.dtplstiss.Size = New System.Drawing.Size(110, 23)
        Me.dtplstiss.TabIndex = 1
        '
        'FraSave
        '
        Me.FraSave.Controls.Add(Me.btnstock)
        Me.FraSave.Controls.Add(Me.CmdRate)
        Me.FraSave.Controls.Add(Me.Btnsave)
        Me.FraSave.Controls.Add(Me.btndelete)
        Me.FraSave.Controls.Add(Me.btnexit)
        Me.FraSave.Location = New System.Drawing.Point(8, 410)
        Me.FraSave.Name = "FraSave"
        Me.FraSave.Size = New System.Drawing.Size(884, 58)
        Me.FraSave.TabIndex = 4
        Me.FraSave.TabStop = False
        Me.FraSave.Text = ""
        '
        'btnstock
        '
        Me.btnstock.BackColor = System.Drawing.Color.SteelBlue
        Me.btnstock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnstock.ForeColor = System.Drawing.Color.White
        Me.btnstock.Image = My.Resources.Resources.applications
        Me.btnstock.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstock.Location = New System.Drawing.Point(325, 12)
        Me.btnstock.Name = "btnstock"
        Me.btnstock.Size = New System.Drawing.Size(103, 40)
        Me.btnstock.TabIndex = 0
        Me.btnstock.Text = "S&tock"
        Me.btnstock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstock.UseVisualStyleBackColor = False
        '
        'CmdRate
        '
        Me.CmdRate.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRate.ForeColor = System.Drawing.Color.White
        Me.CmdRate.Image = My.Resources.Resources.update
        Me.CmdRate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdRate.Location = New System.Drawing.Point(435, 12)
        Me.CmdRate.Name = "CmdRate"
        Me.CmdRate.Size = New System.Drawing.Size(103, 40)
        Me.CmdRate.TabIndex = 1
        Me.CmdRate.Text = "&Rate"
        Me.CmdRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRate.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.Location = New System.Drawing.Point(545, 12)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(103, 40)
        Me.Btnsave.TabIndex = 2
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btndelete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.ForeColor = System.Drawing.Color.White
        Me.btndelete.Image = My.Resources.Resources.delete
        Me.btndelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndelete.Location = New System.Drawing.Point(655, 12)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(103, 40)
        Me.btndelete.TabIndex = 3
        Me.btndelete.Text = "&Delete"
        Me.btndelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnexit.Location = New System.Drawing.Point(765, 12)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(103, 40)
        Me.btnexit.TabIndex = 4
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'AlpnlStock
        '
        Me.AlpnlStock.BackColor = System.Drawing.Color.LightYellow
        Me.AlpnlStock.BackColor2 = System.Drawing.Color.White
        Me.AlpnlStock.BorderBottom = System.Drawing.Color.Black
        Me.AlpnlStock.BorderLeft = System.Drawing.Color.Black
        Me.AlpnlStock.BorderRight = System.Drawing.Color.Black
        Me.AlpnlStock.BorderTop = System.Drawing.Color.Black
        Me.AlpnlStock.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlpnlStock.Controls.Add(Me.dgvstock)
        Me.AlpnlStock.Controls.Add(Me.BtnSsave)
        Me.AlpnlStock.Controls.Add(Me.BtnSclose)
        Me.AlpnlStock.Location = New System.Drawing.Point(8, 60)
        Me.AlpnlStock.Name = "AlpnlStock"
        Me.AlpnlStock.Size = New System.Drawing.Size(884, 420)
        Me.AlpnlStock.TabIndex = 1
        Me.AlpnlStock.Visible = False
        '
        'dgvstock
        '
        Me.dgvstock.AllowUserToAddRows = False
        Me.dgvstock.AllowUserToDeleteRows = False
        Me.dgvstock.BackgroundColor = System.Drawing.Color.White
        Me.dgvstock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvstock.Location = New System.Drawing.Point(6, 6)
        Me.dgvstock.Name = "dgvstock"
        Me.dgvstock.Size = New System.Drawing.Size(872, 360)
        Me.dgvstock.TabIndex = 0
        '
        'BtnSsave
        '
        Me.BtnSsave.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSsave.ForeColor = System.Drawing.Color.White
        Me.BtnSsave.Image = My.Resources.Resources.save
        Me.BtnSsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSsave.Location = New System.Drawing.Point(700, 374)
        Me.BtnSsave.Name = "BtnSsave"
        Me.BtnSsave.Size = New System.Drawing.Size(85, 40)
        Me.BtnSsave.TabIndex = 1
        Me.BtnSsave.Text = "&Save"
        Me.BtnSsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSsave.UseVisualStyleBackColor = False
        '
        'BtnSclose
        '
        Me.BtnSclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSclose.ForeColor = System.Drawing.Color.White
        Me.BtnSclose.Image = My.Resources.Resources.close
        Me.BtnSclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSclose.Location = New System.Drawing.Point(790, 374)
        Me.BtnSclose.Name = "BtnSclose"
        Me.BtnSclose.Size = New System.Drawing.Size(85, 40)
        Me.BtnSclose.TabIndex = 2
        Me.BtnSclose.Text = "&Close"
        Me.BtnSclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSclose.UseVisualStyleBackColor = False
        '
        'FraRate
        '
        Me.FraRate.BackColor = System.Drawing.Color.AliceBlue
        Me.FraRate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraRate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FraRate.Controls.Add(Me.Label17)
        Me.FraRate.Controls.Add(Me.TxtCsrt)
        Me.FraRate.Controls.Add(Me.Label21)
        Me.FraRate.Controls.Add(Me.TxtCMrp)
        Me.FraRate.Controls.Add(Me.Label31)
        Me.FraRate.Controls.Add(Me.TxtRcrt)
        Me.FraRate.Controls.Add(Me.Label32)
        Me.FraRate.Controls.Add(Me.TxtRwrt)
        Me.FraRate.Controls.Add(Me.CmdCok)
        Me.FraRate.Controls.Add(Me.CmdCclose)
        Me.FraRate.Location = New System.Drawing.Point(300, 200)
        Me.FraRate.Name = "FraRate"
        Me.FraRate.Size = New System.Drawing.Size(300, 190)
        Me.FraRate.TabIndex = 2
        Me.FraRate.TabStop = False
        Me.FraRate.Text = "Change Rate"
        Me.FraRate.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(20, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 16)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Se.Rate"
        '
        'TxtCsrt
        '
        Me.TxtCsrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCsrt.Location = New System.Drawing.Point(110, 24)
        Me.TxtCsrt.Name = "TxtCsrt"
        Me.TxtCsrt.Size = New System.Drawing.Size(120, 23)
        Me.TxtCsrt.TabIndex = 0
        Me.TxtCsrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(20, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 16)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "M.R.P"
        '
        'TxtCMrp
        '
        Me.TxtCMrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCMrp.Location = New System.Drawing.Point(110, 52)
        Me.TxtCMrp.Name = "TxtCMrp"
        Me.TxtCMrp.Size = New System.Drawing.Size(120, 23)
        Me.TxtCMrp.TabIndex = 1
        Me.TxtCMrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(20, 83)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 16)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Con.Rate"
        '
        'TxtRcrt
        '
        Me.TxtRcrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRcrt.Location = New System.Drawing.Point(110, 80)
        Me.TxtRcrt.Name = "TxtRcrt"
        Me.TxtRcrt.Size = New System.Drawing.Size(120, 23)
        Me.TxtRcrt.TabIndex = 2
        Me.TxtRcrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(20, 111)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(55, 16)
        Me.Label32.TabIndex = 13
        Me.Label32.Text = "Wh.Rate"
        '
        'TxtRwrt
        '
        Me.TxtRwrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRwrt.Location = New System.Drawing.Point(110, 108)
        Me.TxtRwrt.Name = "TxtRwrt"
        Me.TxtRwrt.Size = New System.Drawing.Size(120, 23)
        Me.TxtRwrt.TabIndex = 3
        Me.TxtRwrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmdCok
        '
        Me.CmdCok.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdCok.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCok.ForeColor = System.Drawing.Color.White
        Me.CmdCok.Image = My.Resources.Resources.check
        Me.CmdCok.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdCok.Location = New System.Drawing.Point(60, 140)
        Me.CmdCok.Name = "CmdCok"
        Me.CmdCok.Size = New System.Drawing.Size(85, 40)
        Me.CmdCok.TabIndex = 4
        Me.CmdCok.Text = "&Ok"
        Me.CmdCok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCok.UseVisualStyleBackColor = False
        '
        'CmdCclose
        '
        Me.CmdCclose.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdCclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCclose.ForeColor = System.Drawing.Color.White
        Me.CmdCclose.Image = My.Resources.Resources.close
        Me.CmdCclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdCclose.Location = New System.Drawing.Point(150, 140)
        Me.CmdCclose.Name = "CmdCclose"
        Me.CmdCclose.Size = New System.Drawing.Size(85, 40)
        Me.CmdCclose.TabIndex = 5
        Me.CmdCclose.Text = "&Close"
        Me.CmdCclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCclose.UseVisualStyleBackColor = False
        '
        'ProductMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(900, 530)
        Me.Controls.Add(Me.FraRate)
        Me.Controls.Add(Me.AlpnlStock)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "ProductMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Master"
        Me.FraRate.ResumeLayout(False)
        Me.FraRate.PerformLayout()
        Me.AlpnlStock.ResumeLayout(False)
        Me.AlpnlStock.PerformLayout()
        Me.FraSave.ResumeLayout(False)
        Me.FraSave.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AlteaPanel3.ResumeLayout(False)
        Me.AlteaPanel3.PerformLayout()
        Me.AlteaPanel4.ResumeLayout(False)
        Me.AlteaPanel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvstock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
