Partial Class OpEntry
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpEntry))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.AlpnlStock = New BrideMex.AlteaPanel()
        Me.Txtpac = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LblCompany = New System.Windows.Forms.TextBox()
        Me.Lblcategory = New System.Windows.Forms.TextBox()
        Me.Lblgeneric = New System.Windows.Forms.TextBox()
        Me.BtnAddcom = New System.Windows.Forms.Button()
        Me.BtnAddsg = New System.Windows.Forms.Button()
        Me.BtnAddGm = New System.Windows.Forms.Button()
        Me.CmbDept = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txtweight = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSerate = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtGmrp = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtbyrate = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtStper = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtGptax = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CmbSpac1 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Btngensrch = New System.Windows.Forms.Button()
        Me.BtnCatSearch = New System.Windows.Forms.Button()
        Me.BtnComSearch = New System.Windows.Forms.Button()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtcategory = New System.Windows.Forms.TextBox()
        Me.txtgeneric = New System.Windows.Forms.TextBox()
        Me.txtcompany = New System.Windows.Forms.TextBox()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnSclose = New System.Windows.Forms.Button()
        Me.BtnSsave = New System.Windows.Forms.Button()
        Me.AlteaPanel6 = New BrideMex.AlteaPanel()
        Me.BtnSeRate = New System.Windows.Forms.Button()
        Me.BtnReorder = New System.Windows.Forms.Button()
        Me.BtnList = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.AlteaPanel5 = New BrideMex.AlteaPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.TxtSho = New System.Windows.Forms.TextBox()
        Me.TxtDis2 = New System.Windows.Forms.TextBox()
        Me.DgvPack = New System.Windows.Forms.DataGridView()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtDis = New System.Windows.Forms.TextBox()
        Me.lblpc = New System.Windows.Forms.Label()
        Me.TxtAmt = New System.Windows.Forms.TextBox()
        Me.TxtMrp = New System.Windows.Forms.TextBox()
        Me.TxtRepl = New System.Windows.Forms.TextBox()
        Me.TxtFrq = New System.Windows.Forms.TextBox()
        Me.TxtEqty = New System.Windows.Forms.TextBox()
        Me.TxtPrt = New System.Windows.Forms.TextBox()
        Me.TxtSrt = New System.Windows.Forms.TextBox()
        Me.TxtTps = New System.Windows.Forms.TextBox()
        Me.TxtPtax = New System.Windows.Forms.TextBox()
        Me.TxtPc = New System.Windows.Forms.TextBox()
        Me.TxtSlno = New System.Windows.Forms.TextBox()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.txtVouNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.LblBranchCap = New System.Windows.Forms.Label()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlpnlStock.SuspendLayout()
        Me.AlteaPanel6.SuspendLayout()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvPack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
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
        'AlpnlStock
        '
        Me.AlpnlStock.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlpnlStock.BackColor2 = System.Drawing.Color.White
        Me.AlpnlStock.BorderBottom = System.Drawing.Color.Black
        Me.AlpnlStock.BorderLeft = System.Drawing.Color.Black
        Me.AlpnlStock.BorderRight = System.Drawing.Color.Black
        Me.AlpnlStock.BorderTop = System.Drawing.Color.White
        Me.AlpnlStock.CausesValidation = False
        Me.AlpnlStock.Controls.Add(Me.Txtpac)
        Me.AlpnlStock.Controls.Add(Me.Label29)
        Me.AlpnlStock.Controls.Add(Me.LblCompany)
        Me.AlpnlStock.Controls.Add(Me.Lblcategory)
        Me.AlpnlStock.Controls.Add(Me.Lblgeneric)
        Me.AlpnlStock.Controls.Add(Me.BtnAddcom)
        Me.AlpnlStock.Controls.Add(Me.BtnAddsg)
        Me.AlpnlStock.Controls.Add(Me.BtnAddGm)
        Me.AlpnlStock.Controls.Add(Me.CmbDept)
        Me.AlpnlStock.Controls.Add(Me.Label25)
        Me.AlpnlStock.Controls.Add(Me.txtbarcode)
        Me.AlpnlStock.Controls.Add(Me.Label24)
        Me.AlpnlStock.Controls.Add(Me.Txtweight)
        Me.AlpnlStock.Controls.Add(Me.Label23)
        Me.AlpnlStock.Controls.Add(Me.TxtSerate)
        Me.AlpnlStock.Controls.Add(Me.Label27)
        Me.AlpnlStock.Controls.Add(Me.TxtGmrp)
        Me.AlpnlStock.Controls.Add(Me.Label18)
        Me.AlpnlStock.Controls.Add(Me.txtbyrate)
        Me.AlpnlStock.Controls.Add(Me.Label22)
        Me.AlpnlStock.Controls.Add(Me.TxtStper)
        Me.AlpnlStock.Controls.Add(Me.Label30)
        Me.AlpnlStock.Controls.Add(Me.TxtGptax)
        Me.AlpnlStock.Controls.Add(Me.Label17)
        Me.AlpnlStock.Controls.Add(Me.CmbSpac1)
        Me.AlpnlStock.Controls.Add(Me.Label28)
        Me.AlpnlStock.Controls.Add(Me.Btngensrch)
        Me.AlpnlStock.Controls.Add(Me.BtnCatSearch)
        Me.AlpnlStock.Controls.Add(Me.BtnComSearch)
        Me.AlpnlStock.Controls.Add(Me.txtname)
        Me.AlpnlStock.Controls.Add(Me.txtcategory)
        Me.AlpnlStock.Controls.Add(Me.txtgeneric)
        Me.AlpnlStock.Controls.Add(Me.txtcompany)
        Me.AlpnlStock.Controls.Add(Me.txtcode)
        Me.AlpnlStock.Controls.Add(Me.Label13)
        Me.AlpnlStock.Controls.Add(Me.Label6)
        Me.AlpnlStock.Controls.Add(Me.Label8)
        Me.AlpnlStock.Controls.Add(Me.Label9)
        Me.AlpnlStock.Controls.Add(Me.Label15)
        Me.AlpnlStock.Controls.Add(Me.BtnSclose)
        Me.AlpnlStock.Controls.Add(Me.BtnSsave)
        Me.AlpnlStock.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlpnlStock.Location = New System.Drawing.Point(87, 146)
        Me.AlpnlStock.Name = "AlpnlStock"
        Me.AlpnlStock.Size = New System.Drawing.Size(561, 418)
        Me.AlpnlStock.TabIndex = 91
        Me.AlpnlStock.Visible = False
        '
        'Txtpac
        '
        Me.Txtpac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtpac.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtpac.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Txtpac.Location = New System.Drawing.Point(83, 128)
        Me.Txtpac.MaxLength = 20
        Me.Txtpac.Name = "Txtpac"
        Me.Txtpac.Size = New System.Drawing.Size(102, 23)
        Me.Txtpac.TabIndex = 69
        Me.Txtpac.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(22, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 16)
        Me.Label29.TabIndex = 103
        Me.Label29.Text = "Packing"
        Me.Label29.Visible = False
        '
        'LblCompany
        '
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCompany.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompany.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCompany.Location = New System.Drawing.Point(266, 102)
        Me.LblCompany.MaxLength = 30
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(271, 23)
        Me.LblCompany.TabIndex = 69
        Me.LblCompany.TabStop = False
        '
        'Lblcategory
        '
        Me.Lblcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblcategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblcategory.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Lblcategory.Location = New System.Drawing.Point(268, 74)
        Me.Lblcategory.MaxLength = 30
        Me.Lblcategory.Name = "Lblcategory"
        Me.Lblcategory.Size = New System.Drawing.Size(270, 23)
        Me.Lblcategory.TabIndex = 68
        Me.Lblcategory.TabStop = False
        '
        'Lblgeneric
        '
        Me.Lblgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblgeneric.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblgeneric.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Lblgeneric.Location = New System.Drawing.Point(268, 42)
        Me.Lblgeneric.MaxLength = 30
        Me.Lblgeneric.Name = "Lblgeneric"
        Me.Lblgeneric.Size = New System.Drawing.Size(269, 23)
        Me.Lblgeneric.TabIndex = 67
        Me.Lblgeneric.TabStop = False
        '
        'BtnAddcom
        '
        Me.BtnAddcom.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnAddcom.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddcom.ForeColor = System.Drawing.Color.White
        Me.BtnAddcom.Image = CType(resources.GetObject("BtnAddcom.Image"), System.Drawing.Image)
        Me.BtnAddcom.Location = New System.Drawing.Point(231, 99)
        Me.BtnAddcom.Name = "BtnAddcom"
        Me.BtnAddcom.Size = New System.Drawing.Size(37, 32)
        Me.BtnAddcom.TabIndex = 101
        Me.BtnAddcom.TabStop = False
        Me.BtnAddcom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddcom.UseVisualStyleBackColor = False
        '
        'BtnAddsg
        '
        Me.BtnAddsg.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnAddsg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddsg.ForeColor = System.Drawing.Color.White
        Me.BtnAddsg.Image = CType(resources.GetObject("BtnAddsg.Image"), System.Drawing.Image)
        Me.BtnAddsg.Location = New System.Drawing.Point(233, 72)
        Me.BtnAddsg.Name = "BtnAddsg"
        Me.BtnAddsg.Size = New System.Drawing.Size(37, 32)
        Me.BtnAddsg.TabIndex = 100
        Me.BtnAddsg.TabStop = False
        Me.BtnAddsg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddsg.UseVisualStyleBackColor = False
        '
        'BtnAddGm
        '
        Me.BtnAddGm.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnAddGm.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddGm.ForeColor = System.Drawing.Color.White
        Me.BtnAddGm.Image = CType(resources.GetObject("BtnAddGm.Image"), System.Drawing.Image)
        Me.BtnAddGm.Location = New System.Drawing.Point(233, 39)
        Me.BtnAddGm.Name = "BtnAddGm"
        Me.BtnAddGm.Size = New System.Drawing.Size(37, 32)
        Me.BtnAddGm.TabIndex = 99
        Me.BtnAddGm.TabStop = False
        Me.BtnAddGm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddGm.UseVisualStyleBackColor = False
        '
        'CmbDept
        '
        Me.CmbDept.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbDept.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbDept.FormattingEnabled = True
        Me.CmbDept.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbDept.Location = New System.Drawing.Point(295, 171)
        Me.CmbDept.Name = "CmbDept"
        Me.CmbDept.Size = New System.Drawing.Size(90, 23)
        Me.CmbDept.TabIndex = 71
        Me.CmbDept.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(256, 173)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 16)
        Me.Label25.TabIndex = 98
        Me.Label25.Text = "Dept"
        Me.Label25.Visible = False
        '
        'txtbarcode
        '
        Me.txtbarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbarcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbarcode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtbarcode.Location = New System.Drawing.Point(295, 140)
        Me.txtbarcode.MaxLength = 20
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(138, 23)
        Me.txtbarcode.TabIndex = 70
        Me.txtbarcode.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(234, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 16)
        Me.Label24.TabIndex = 96
        Me.Label24.Text = "Bar Code"
        Me.Label24.Visible = False
        '
        'Txtweight
        '
        Me.Txtweight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtweight.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtweight.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Txtweight.Location = New System.Drawing.Point(85, 337)
        Me.Txtweight.MaxLength = 20
        Me.Txtweight.Name = "Txtweight"
        Me.Txtweight.Size = New System.Drawing.Size(100, 23)
        Me.Txtweight.TabIndex = 78
        Me.Txtweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txtweight.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(8, 343)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 16)
        Me.Label23.TabIndex = 94
        Me.Label23.Text = "Weight/Unit"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.Visible = False
        '
        'TxtSerate
        '
        Me.TxtSerate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSerate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtSerate.Location = New System.Drawing.Point(85, 279)
        Me.TxtSerate.Name = "TxtSerate"
        Me.TxtSerate.Size = New System.Drawing.Size(100, 23)
        Me.TxtSerate.TabIndex = 76
        Me.TxtSerate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSerate.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(30, 287)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(49, 16)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Se.Rate"
        Me.Label27.Visible = False
        '
        'TxtGmrp
        '
        Me.TxtGmrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGmrp.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGmrp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtGmrp.Location = New System.Drawing.Point(85, 308)
        Me.TxtGmrp.Name = "TxtGmrp"
        Me.TxtGmrp.Size = New System.Drawing.Size(100, 23)
        Me.TxtGmrp.TabIndex = 77
        Me.TxtGmrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtGmrp.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(41, 315)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 16)
        Me.Label18.TabIndex = 88
        Me.Label18.Text = "M.R.P"
        Me.Label18.Visible = False
        '
        'txtbyrate
        '
        Me.txtbyrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbyrate.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbyrate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtbyrate.Location = New System.Drawing.Point(85, 250)
        Me.txtbyrate.Name = "txtbyrate"
        Me.txtbyrate.Size = New System.Drawing.Size(100, 23)
        Me.txtbyrate.TabIndex = 75
        Me.txtbyrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtbyrate.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(30, 257)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 16)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "By.Rate"
        Me.Label22.Visible = False
        '
        'TxtStper
        '
        Me.TxtStper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtStper.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtStper.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtStper.Location = New System.Drawing.Point(85, 221)
        Me.TxtStper.Name = "TxtStper"
        Me.TxtStper.Size = New System.Drawing.Size(100, 23)
        Me.TxtStper.TabIndex = 74
        Me.TxtStper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtStper.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(45, 228)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 16)
        Me.Label30.TabIndex = 86
        Me.Label30.Text = "Gst%"
        Me.Label30.Visible = False
        '
        'TxtGptax
        '
        Me.TxtGptax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGptax.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGptax.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtGptax.Location = New System.Drawing.Point(85, 192)
        Me.TxtGptax.Name = "TxtGptax"
        Me.TxtGptax.Size = New System.Drawing.Size(100, 23)
        Me.TxtGptax.TabIndex = 73
        Me.TxtGptax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtGptax.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(41, 167)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 16)
        Me.Label17.TabIndex = 81
        Me.Label17.Text = "UOM"
        '
        'CmbSpac1
        '
        Me.CmbSpac1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbSpac1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbSpac1.FormattingEnabled = True
        Me.CmbSpac1.Items.AddRange(New Object() {"PCS", "KGS", "BTL", "MTR", "LTR"})
        Me.CmbSpac1.Location = New System.Drawing.Point(85, 157)
        Me.CmbSpac1.Name = "CmbSpac1"
        Me.CmbSpac1.Size = New System.Drawing.Size(97, 23)
        Me.CmbSpac1.TabIndex = 72
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(27, 199)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 16)
        Me.Label28.TabIndex = 85
        Me.Label28.Text = "Pu.Tax%"
        Me.Label28.Visible = False
        '
        'Btngensrch
        '
        Me.Btngensrch.BackColor = System.Drawing.Color.Transparent
        Me.Btngensrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btngensrch.CausesValidation = False
        Me.Btngensrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btngensrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btngensrch.ForeColor = System.Drawing.Color.White
        Me.Btngensrch.Image = CType(resources.GetObject("Btngensrch.Image"), System.Drawing.Image)
        Me.Btngensrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btngensrch.Location = New System.Drawing.Point(197, 43)
        Me.Btngensrch.Name = "Btngensrch"
        Me.Btngensrch.Size = New System.Drawing.Size(32, 24)
        Me.Btngensrch.TabIndex = 80
        Me.Btngensrch.TabStop = False
        Me.Btngensrch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btngensrch.UseVisualStyleBackColor = False
        '
        'BtnCatSearch
        '
        Me.BtnCatSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnCatSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCatSearch.CausesValidation = False
        Me.BtnCatSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCatSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCatSearch.ForeColor = System.Drawing.Color.White
        Me.BtnCatSearch.Image = CType(resources.GetObject("BtnCatSearch.Image"), System.Drawing.Image)
        Me.BtnCatSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCatSearch.Location = New System.Drawing.Point(197, 74)
        Me.BtnCatSearch.Name = "BtnCatSearch"
        Me.BtnCatSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnCatSearch.TabIndex = 79
        Me.BtnCatSearch.TabStop = False
        Me.BtnCatSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatSearch.UseVisualStyleBackColor = False
        '
        'BtnComSearch
        '
        Me.BtnComSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnComSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnComSearch.CausesValidation = False
        Me.BtnComSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnComSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnComSearch.ForeColor = System.Drawing.Color.White
        Me.BtnComSearch.Image = CType(resources.GetObject("BtnComSearch.Image"), System.Drawing.Image)
        Me.BtnComSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnComSearch.Location = New System.Drawing.Point(195, 99)
        Me.BtnComSearch.Name = "BtnComSearch"
        Me.BtnComSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnComSearch.TabIndex = 77
        Me.BtnComSearch.TabStop = False
        Me.BtnComSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnComSearch.UseVisualStyleBackColor = False
        '
        'txtname
        '
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtname.Location = New System.Drawing.Point(235, 17)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(304, 23)
        Me.txtname.TabIndex = 65
        '
        'txtcategory
        '
        Me.txtcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcategory.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtcategory.Location = New System.Drawing.Point(85, 72)
        Me.txtcategory.MaxLength = 6
        Me.txtcategory.Name = "txtcategory"
        Me.txtcategory.Size = New System.Drawing.Size(100, 23)
        Me.txtcategory.TabIndex = 67
        '
        'txtgeneric
        '
        Me.txtgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtgeneric.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgeneric.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtgeneric.Location = New System.Drawing.Point(85, 43)
        Me.txtgeneric.MaxLength = 6
        Me.txtgeneric.Name = "txtgeneric"
        Me.txtgeneric.Size = New System.Drawing.Size(100, 23)
        Me.txtgeneric.TabIndex = 66
        '
        'txtcompany
        '
        Me.txtcompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcompany.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcompany.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtcompany.Location = New System.Drawing.Point(85, 99)
        Me.txtcompany.MaxLength = 10
        Me.txtcompany.Name = "txtcompany"
        Me.txtcompany.Size = New System.Drawing.Size(100, 23)
        Me.txtcompany.TabIndex = 68
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtcode.Location = New System.Drawing.Point(85, 12)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(100, 23)
        Me.txtcode.TabIndex = 64
        Me.txtcode.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(192, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 16)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "Name"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(27, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 16)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Sub.Grp"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(38, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 16)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Group"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(21, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Company"
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(43, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 65
        Me.Label15.Text = "Code"
        '
        'BtnSclose
        '
        Me.BtnSclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSclose.ForeColor = System.Drawing.Color.White
        Me.BtnSclose.Image = CType(resources.GetObject("BtnSclose.Image"), System.Drawing.Image)
        Me.BtnSclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSclose.Location = New System.Drawing.Point(166, 371)
        Me.BtnSclose.Name = "BtnSclose"
        Me.BtnSclose.Size = New System.Drawing.Size(77, 38)
        Me.BtnSclose.TabIndex = 80
        Me.BtnSclose.Text = "&Close"
        Me.BtnSclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSclose.UseVisualStyleBackColor = False
        '
        'BtnSsave
        '
        Me.BtnSsave.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSsave.ForeColor = System.Drawing.Color.White
        Me.BtnSsave.Image = CType(resources.GetObject("BtnSsave.Image"), System.Drawing.Image)
        Me.BtnSsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSsave.Location = New System.Drawing.Point(83, 371)
        Me.BtnSsave.Name = "BtnSsave"
        Me.BtnSsave.Size = New System.Drawing.Size(77, 38)
        Me.BtnSsave.TabIndex = 79
        Me.BtnSsave.Text = "&Save"
        Me.BtnSsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSsave.UseVisualStyleBackColor = False
        '
        'AlteaPanel6
        '
        Me.AlteaPanel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlteaPanel6.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.Controls.Add(Me.BtnSeRate)
        Me.AlteaPanel6.Controls.Add(Me.BtnReorder)
        Me.AlteaPanel6.Controls.Add(Me.BtnList)
        Me.AlteaPanel6.Controls.Add(Me.BtnUpdate)
        Me.AlteaPanel6.Controls.Add(Me.btnexit)
        Me.AlteaPanel6.Controls.Add(Me.Btnsave)
        Me.AlteaPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel6.Location = New System.Drawing.Point(7, 530)
        Me.AlteaPanel6.Name = "AlteaPanel6"
        Me.AlteaPanel6.Size = New System.Drawing.Size(1255, 59)
        Me.AlteaPanel6.TabIndex = 90
        '
        'BtnSeRate
        '
        Me.BtnSeRate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSeRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSeRate.ForeColor = System.Drawing.Color.White
        Me.BtnSeRate.Image = CType(resources.GetObject("BtnSeRate.Image"), System.Drawing.Image)
        Me.BtnSeRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeRate.Location = New System.Drawing.Point(768, 15)
        Me.BtnSeRate.Name = "BtnSeRate"
        Me.BtnSeRate.Size = New System.Drawing.Size(85, 37)
        Me.BtnSeRate.TabIndex = 58
        Me.BtnSeRate.Text = "Set Rate"
        Me.BtnSeRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSeRate.UseVisualStyleBackColor = False
        '
        'BtnReorder
        '
        Me.BtnReorder.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnReorder.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReorder.ForeColor = System.Drawing.Color.White
        Me.BtnReorder.Image = CType(resources.GetObject("BtnReorder.Image"), System.Drawing.Image)
        Me.BtnReorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReorder.Location = New System.Drawing.Point(859, 13)
        Me.BtnReorder.Name = "BtnReorder"
        Me.BtnReorder.Size = New System.Drawing.Size(85, 37)
        Me.BtnReorder.TabIndex = 55
        Me.BtnReorder.Text = "&LPO"
        Me.BtnReorder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReorder.UseVisualStyleBackColor = False
        '
        'BtnList
        '
        Me.BtnList.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnList.ForeColor = System.Drawing.Color.White
        Me.BtnList.Image = CType(resources.GetObject("BtnList.Image"), System.Drawing.Image)
        Me.BtnList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnList.Location = New System.Drawing.Point(678, 13)
        Me.BtnList.Name = "BtnList"
        Me.BtnList.Size = New System.Drawing.Size(85, 37)
        Me.BtnList.TabIndex = 53
        Me.BtnList.Text = "&List"
        Me.BtnList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnList.UseVisualStyleBackColor = False
        Me.BtnList.Visible = False
        '
        'BtnUpdate
        '
        Me.BtnUpdate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdate.ForeColor = System.Drawing.Color.White
        Me.BtnUpdate.Image = CType(resources.GetObject("BtnUpdate.Image"), System.Drawing.Image)
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUpdate.Location = New System.Drawing.Point(1055, 13)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(85, 37)
        Me.BtnUpdate.TabIndex = 52
        Me.BtnUpdate.Text = "&Update"
        Me.BtnUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnUpdate.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(1148, 13)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 37)
        Me.btnexit.TabIndex = 51
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = CType(resources.GetObject("Btnsave.Image"), System.Drawing.Image)
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(962, 13)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 37)
        Me.Btnsave.TabIndex = 49
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.SystemColors.Window
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.DgvItem)
        Me.AlteaPanel5.Controls.Add(Me.TxtSho)
        Me.AlteaPanel5.Controls.Add(Me.TxtDis2)
        Me.AlteaPanel5.Controls.Add(Me.DgvPack)
        Me.AlteaPanel5.Controls.Add(Me.BtnAdd)
        Me.AlteaPanel5.Controls.Add(Me.TxtDis)
        Me.AlteaPanel5.Controls.Add(Me.lblpc)
        Me.AlteaPanel5.Controls.Add(Me.TxtAmt)
        Me.AlteaPanel5.Controls.Add(Me.TxtMrp)
        Me.AlteaPanel5.Controls.Add(Me.TxtRepl)
        Me.AlteaPanel5.Controls.Add(Me.TxtFrq)
        Me.AlteaPanel5.Controls.Add(Me.TxtEqty)
        Me.AlteaPanel5.Controls.Add(Me.TxtPrt)
        Me.AlteaPanel5.Controls.Add(Me.TxtSrt)
        Me.AlteaPanel5.Controls.Add(Me.TxtTps)
        Me.AlteaPanel5.Controls.Add(Me.TxtPtax)
        Me.AlteaPanel5.Controls.Add(Me.TxtPc)
        Me.AlteaPanel5.Controls.Add(Me.TxtSlno)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(7, 138)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(1268, 389)
        Me.AlteaPanel5.TabIndex = 14
        '
        'DgvItem
        '
        Me.DgvItem.AllowUserToOrderColumns = True
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Gainsboro
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvItem.GridColor = System.Drawing.Color.Gray
        Me.DgvItem.Location = New System.Drawing.Point(5, 8)
        Me.DgvItem.Name = "DgvItem"
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.Size = New System.Drawing.Size(1239, 375)
        Me.DgvItem.TabIndex = 16
        '
        'TxtSho
        '
        Me.TxtSho.BackColor = System.Drawing.Color.White
        Me.TxtSho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSho.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSho.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtSho.Location = New System.Drawing.Point(1080, 268)
        Me.TxtSho.MaxLength = 6
        Me.TxtSho.Name = "TxtSho"
        Me.TxtSho.Size = New System.Drawing.Size(57, 23)
        Me.TxtSho.TabIndex = 28
        Me.TxtSho.TabStop = False
        Me.TxtSho.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSho.Visible = False
        '
        'TxtDis2
        '
        Me.TxtDis2.BackColor = System.Drawing.Color.White
        Me.TxtDis2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDis2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDis2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtDis2.Location = New System.Drawing.Point(1028, 268)
        Me.TxtDis2.MaxLength = 6
        Me.TxtDis2.Name = "TxtDis2"
        Me.TxtDis2.Size = New System.Drawing.Size(50, 23)
        Me.TxtDis2.TabIndex = 27
        Me.TxtDis2.TabStop = False
        Me.TxtDis2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDis2.Visible = False
        '
        'DgvPack
        '
        Me.DgvPack.AllowUserToAddRows = False
        Me.DgvPack.BackgroundColor = System.Drawing.Color.White
        Me.DgvPack.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPack.Location = New System.Drawing.Point(506, 164)
        Me.DgvPack.Name = "DgvPack"
        Me.DgvPack.Size = New System.Drawing.Size(415, 98)
        Me.DgvPack.TabIndex = 21
        Me.DgvPack.Visible = False
        '
        'BtnAdd
        '
        Me.BtnAdd.BackColor = System.Drawing.Color.Transparent
        Me.BtnAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ForeColor = System.Drawing.Color.White
        Me.BtnAdd.Image = CType(resources.GetObject("BtnAdd.Image"), System.Drawing.Image)
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAdd.Location = New System.Drawing.Point(1226, 265)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(26, 26)
        Me.BtnAdd.TabIndex = 29
        Me.BtnAdd.TabStop = False
        Me.BtnAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdd.UseVisualStyleBackColor = False
        Me.BtnAdd.Visible = False
        '
        'TxtDis
        '
        Me.TxtDis.BackColor = System.Drawing.Color.White
        Me.TxtDis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDis.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtDis.Location = New System.Drawing.Point(976, 268)
        Me.TxtDis.MaxLength = 6
        Me.TxtDis.Name = "TxtDis"
        Me.TxtDis.Size = New System.Drawing.Size(50, 23)
        Me.TxtDis.TabIndex = 26
        Me.TxtDis.TabStop = False
        Me.TxtDis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDis.Visible = False
        '
        'lblpc
        '
        Me.lblpc.BackColor = System.Drawing.Color.AliceBlue
        Me.lblpc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpc.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblpc.Location = New System.Drawing.Point(154, 268)
        Me.lblpc.Name = "lblpc"
        Me.lblpc.Size = New System.Drawing.Size(305, 23)
        Me.lblpc.TabIndex = 37
        Me.lblpc.Visible = False
        '
        'TxtAmt
        '
        Me.TxtAmt.BackColor = System.Drawing.Color.White
        Me.TxtAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAmt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAmt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAmt.Location = New System.Drawing.Point(1136, 268)
        Me.TxtAmt.MaxLength = 15
        Me.TxtAmt.Name = "TxtAmt"
        Me.TxtAmt.Size = New System.Drawing.Size(88, 23)
        Me.TxtAmt.TabIndex = 27
        Me.TxtAmt.TabStop = False
        Me.TxtAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtAmt.Visible = False
        '
        'TxtMrp
        '
        Me.TxtMrp.BackColor = System.Drawing.Color.White
        Me.TxtMrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMrp.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMrp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtMrp.Location = New System.Drawing.Point(647, 268)
        Me.TxtMrp.MaxLength = 10
        Me.TxtMrp.Name = "TxtMrp"
        Me.TxtMrp.Size = New System.Drawing.Size(77, 23)
        Me.TxtMrp.TabIndex = 21
        Me.TxtMrp.TabStop = False
        Me.TxtMrp.Visible = False
        '
        'TxtRepl
        '
        Me.TxtRepl.BackColor = System.Drawing.Color.White
        Me.TxtRepl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRepl.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRepl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtRepl.Location = New System.Drawing.Point(917, 269)
        Me.TxtRepl.MaxLength = 4
        Me.TxtRepl.Name = "TxtRepl"
        Me.TxtRepl.Size = New System.Drawing.Size(57, 23)
        Me.TxtRepl.TabIndex = 25
        Me.TxtRepl.TabStop = False
        Me.TxtRepl.Visible = False
        '
        'TxtFrq
        '
        Me.TxtFrq.BackColor = System.Drawing.Color.White
        Me.TxtFrq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFrq.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrq.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtFrq.Location = New System.Drawing.Point(862, 268)
        Me.TxtFrq.MaxLength = 6
        Me.TxtFrq.Name = "TxtFrq"
        Me.TxtFrq.Size = New System.Drawing.Size(54, 23)
        Me.TxtFrq.TabIndex = 24
        Me.TxtFrq.TabStop = False
        Me.TxtFrq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtFrq.Visible = False
        '
        'TxtEqty
        '
        Me.TxtEqty.BackColor = System.Drawing.Color.White
        Me.TxtEqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEqty.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEqty.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtEqty.Location = New System.Drawing.Point(803, 269)
        Me.TxtEqty.MaxLength = 6
        Me.TxtEqty.Name = "TxtEqty"
        Me.TxtEqty.Size = New System.Drawing.Size(57, 23)
        Me.TxtEqty.TabIndex = 23
        Me.TxtEqty.TabStop = False
        Me.TxtEqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtEqty.Visible = False
        '
        'TxtPrt
        '
        Me.TxtPrt.BackColor = System.Drawing.Color.White
        Me.TxtPrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPrt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtPrt.HideSelection = False
        Me.TxtPrt.Location = New System.Drawing.Point(569, 268)
        Me.TxtPrt.MaxLength = 9
        Me.TxtPrt.Name = "TxtPrt"
        Me.TxtPrt.Size = New System.Drawing.Size(77, 23)
        Me.TxtPrt.TabIndex = 20
        Me.TxtPrt.TabStop = False
        Me.TxtPrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrt.Visible = False
        '
        'TxtSrt
        '
        Me.TxtSrt.BackColor = System.Drawing.Color.White
        Me.TxtSrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrt.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSrt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtSrt.Location = New System.Drawing.Point(725, 268)
        Me.TxtSrt.MaxLength = 9
        Me.TxtSrt.Name = "TxtSrt"
        Me.TxtSrt.Size = New System.Drawing.Size(77, 23)
        Me.TxtSrt.TabIndex = 22
        Me.TxtSrt.TabStop = False
        Me.TxtSrt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSrt.Visible = False
        '
        'TxtTps
        '
        Me.TxtTps.BackColor = System.Drawing.Color.White
        Me.TxtTps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTps.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTps.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtTps.HideSelection = False
        Me.TxtTps.Location = New System.Drawing.Point(515, 268)
        Me.TxtTps.MaxLength = 9
        Me.TxtTps.Name = "TxtTps"
        Me.TxtTps.Size = New System.Drawing.Size(52, 23)
        Me.TxtTps.TabIndex = 19
        Me.TxtTps.TabStop = False
        Me.TxtTps.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTps.Visible = False
        '
        'TxtPtax
        '
        Me.TxtPtax.BackColor = System.Drawing.Color.White
        Me.TxtPtax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPtax.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPtax.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtPtax.HideSelection = False
        Me.TxtPtax.Location = New System.Drawing.Point(459, 268)
        Me.TxtPtax.MaxLength = 5
        Me.TxtPtax.Name = "TxtPtax"
        Me.TxtPtax.Size = New System.Drawing.Size(55, 23)
        Me.TxtPtax.TabIndex = 18
        Me.TxtPtax.TabStop = False
        Me.TxtPtax.Visible = False
        '
        'TxtPc
        '
        Me.TxtPc.BackColor = System.Drawing.Color.White
        Me.TxtPc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtPc.Location = New System.Drawing.Point(39, 268)
        Me.TxtPc.MaxLength = 15
        Me.TxtPc.Name = "TxtPc"
        Me.TxtPc.Size = New System.Drawing.Size(115, 23)
        Me.TxtPc.TabIndex = 17
        Me.TxtPc.TabStop = False
        Me.TxtPc.Visible = False
        '
        'TxtSlno
        '
        Me.TxtSlno.BackColor = System.Drawing.Color.White
        Me.TxtSlno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSlno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSlno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtSlno.Location = New System.Drawing.Point(8, 268)
        Me.TxtSlno.MaxLength = 3
        Me.TxtSlno.Name = "TxtSlno"
        Me.TxtSlno.Size = New System.Drawing.Size(30, 23)
        Me.TxtSlno.TabIndex = 16
        Me.TxtSlno.TabStop = False
        Me.TxtSlno.Visible = False
        '
        'AlteaPanel2
        '
        Me.AlteaPanel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlteaPanel2.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel2.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderRight = System.Drawing.Color.Gold
        Me.AlteaPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AlteaPanel2.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel2.Controls.Add(Me.GroupBox2)
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(-6, 59)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(1273, 124)
        Me.AlteaPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1246, 82)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(88, 80)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(244, 23)
        Me.LblBranch.TabIndex = 85
        '
        'txtVouNo
        '
        Me.txtVouNo.BackColor = System.Drawing.Color.White
        Me.txtVouNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVouNo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVouNo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtVouNo.Location = New System.Drawing.Point(89, 22)
        Me.txtVouNo.MaxLength = 10
        Me.txtVouNo.Name = "txtVouNo"
        Me.txtVouNo.Size = New System.Drawing.Size(82, 22)
        Me.txtVouNo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 15)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Voucher No : "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.AlteaPanel1.Location = New System.Drawing.Point(-1, 1)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(1260, 57)
        Me.AlteaPanel1.TabIndex = 86
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1201, 3)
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
        Me.Label26.Size = New System.Drawing.Size(207, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Opening Stock"
        '
        'OpEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1260, 601)
        Me.Controls.Add(Me.AlpnlStock)
        Me.Controls.Add(Me.AlteaPanel6)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "OpEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlpnlStock.ResumeLayout(False)
        Me.AlpnlStock.PerformLayout()
        Me.AlteaPanel6.ResumeLayout(False)
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvPack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
