Partial Class Billing
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Billing))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.FraStock = New System.Windows.Forms.GroupBox()
        Me.DgStock = New System.Windows.Forms.DataGridView()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblStock = New System.Windows.Forms.Label()
        Me.Mscomm1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GrpCancel = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.BtnCancelOk = New System.Windows.Forms.Button()
        Me.BtnCancelClose = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.LblCancelBdate = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblCancelAmt = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtLno = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.CmbCtype = New System.Windows.Forms.ComboBox()
        Me.GrpCopy = New System.Windows.Forms.GroupBox()
        Me.OptPrint = New System.Windows.Forms.RadioButton()
        Me.OptScreen = New System.Windows.Forms.RadioButton()
        Me.BtnCopyOk = New System.Windows.Forms.Button()
        Me.BtnCopyExit = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LblCopydate = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.LblCopyAmt = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TxtCno = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CmbCtyp = New System.Windows.Forms.ComboBox()
        Me.FraKey = New System.Windows.Forms.GroupBox()
        Me.FraAlpha = New System.Windows.Forms.GroupBox()
        Me.CmdMinus = New System.Windows.Forms.Button()
        Me.CmdPlus = New System.Windows.Forms.Button()
        Me.CmdExcl = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdHash = New System.Windows.Forms.Button()
        Me.CmdClear = New System.Windows.Forms.Button()
        Me.CmdStar = New System.Windows.Forms.Button()
        Me.CmdZ = New System.Windows.Forms.Button()
        Me.CmdY = New System.Windows.Forms.Button()
        Me.CmdX = New System.Windows.Forms.Button()
        Me.CmdW = New System.Windows.Forms.Button()
        Me.CmdV = New System.Windows.Forms.Button()
        Me.CmdU = New System.Windows.Forms.Button()
        Me.CmdT = New System.Windows.Forms.Button()
        Me.CmdS = New System.Windows.Forms.Button()
        Me.CmdR = New System.Windows.Forms.Button()
        Me.CmdQ = New System.Windows.Forms.Button()
        Me.CmdP = New System.Windows.Forms.Button()
        Me.CmdO = New System.Windows.Forms.Button()
        Me.CmdN = New System.Windows.Forms.Button()
        Me.cmdM = New System.Windows.Forms.Button()
        Me.CmdG = New System.Windows.Forms.Button()
        Me.CmdF = New System.Windows.Forms.Button()
        Me.CmdL = New System.Windows.Forms.Button()
        Me.CmdK = New System.Windows.Forms.Button()
        Me.CmdJ = New System.Windows.Forms.Button()
        Me.CmdI = New System.Windows.Forms.Button()
        Me.CmdH = New System.Windows.Forms.Button()
        Me.CmdE = New System.Windows.Forms.Button()
        Me.CmdD = New System.Windows.Forms.Button()
        Me.CmdC = New System.Windows.Forms.Button()
        Me.CmdB = New System.Windows.Forms.Button()
        Me.CmdA = New System.Windows.Forms.Button()
        Me.Cmdpoint = New System.Windows.Forms.Button()
        Me.Cmd0 = New System.Windows.Forms.Button()
        Me.Cmd9 = New System.Windows.Forms.Button()
        Me.Cmd8 = New System.Windows.Forms.Button()
        Me.Cmd7 = New System.Windows.Forms.Button()
        Me.Cmd6 = New System.Windows.Forms.Button()
        Me.Cmd5 = New System.Windows.Forms.Button()
        Me.Cmd4 = New System.Windows.Forms.Button()
        Me.Cmd3 = New System.Windows.Forms.Button()
        Me.Cmd2 = New System.Windows.Forms.Button()
        Me.Cmd1 = New System.Windows.Forms.Button()
        Me.Frasales = New System.Windows.Forms.GroupBox()
        Me.CmdSalesPrint = New System.Windows.Forms.Button()
        Me.CmdSaleok = New System.Windows.Forms.Button()
        Me.DgvSales = New System.Windows.Forms.DataGridView()
        Me.TxtCardNo = New System.Windows.Forms.TextBox()
        Me.FrSrpay = New System.Windows.Forms.GroupBox()
        Me.CmdSrpayExit = New System.Windows.Forms.Button()
        Me.CmdSrpayPrint = New System.Windows.Forms.Button()
        Me.TxtSrpaycardno = New System.Windows.Forms.TextBox()
        Me.AltCash = New BrideMex.AlteaPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Lblredeemed = New System.Windows.Forms.Label()
        Me.FraRedeem = New System.Windows.Forms.GroupBox()
        Me.TxtRedeem = New System.Windows.Forms.TextBox()
        Me.BtnRedeem = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblRtn = New System.Windows.Forms.Label()
        Me.FraSr = New System.Windows.Forms.GroupBox()
        Me.TxtCrno = New System.Windows.Forms.TextBox()
        Me.CmdSr = New System.Windows.Forms.Button()
        Me.LblSodamt = New System.Windows.Forms.Label()
        Me.TxtSodqty = New System.Windows.Forms.TextBox()
        Me.TxtSodrate = New System.Windows.Forms.TextBox()
        Me.LblSod = New System.Windows.Forms.Label()
        Me.TxtSod = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblColtot = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblBIllamt = New System.Windows.Forms.Label()
        Me.DgvPay = New System.Windows.Forms.DataGridView()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.BtnCashOk = New System.Windows.Forms.Button()
        Me.BtnCashExit = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblBalancetopay = New System.Windows.Forms.Label()
        Me.TxtCashPaid = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.FraHd = New BrideMex.AlteaPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblNmHd = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtHdBillno = New System.Windows.Forms.TextBox()
        Me.LblSodamtHd = New System.Windows.Forms.Label()
        Me.TxtSodQtyHd = New System.Windows.Forms.TextBox()
        Me.TxtSodRateHd = New System.Windows.Forms.TextBox()
        Me.LblSodHd = New System.Windows.Forms.Label()
        Me.TxtSodHd = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblColtotHd = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblHdAmount = New System.Windows.Forms.Label()
        Me.DgvHd = New System.Windows.Forms.DataGridView()
        Me.CmdPrintHd = New System.Windows.Forms.Button()
        Me.CmdCloseHd = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LblBalancetopayHd = New System.Windows.Forms.Label()
        Me.TxtCashPaidHd = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.AltGrid = New BrideMex.AlteaPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.Altbot = New System.Windows.Forms.GroupBox()
        Me.ChkPrint = New System.Windows.Forms.CheckBox()
        Me.LblDnet = New System.Windows.Forms.Label()
        Me.BtnCost = New System.Windows.Forms.Button()
        Me.BtnHd = New System.Windows.Forms.Button()
        Me.CmdSrpay = New System.Windows.Forms.Button()
        Me.BtnWeight = New System.Windows.Forms.Button()
        Me.CmdCust = New System.Windows.Forms.Button()
        Me.Lbl = New System.Windows.Forms.Label()
        Me.LblTax = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblNet = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblDis = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTot = New System.Windows.Forms.Label()
        Me.AltTop = New BrideMex.AlteaPanel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Txtamt = New System.Windows.Forms.TextBox()
        Me.TxtTax = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtIdisper = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtMrp = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LblSlno = New System.Windows.Forms.Label()
        Me.TxtFrq = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Piclogo = New System.Windows.Forms.PictureBox()
        Me.AltPayment = New BrideMex.AlteaPanel()
        Me.CmbCopyFormat = New System.Windows.Forms.ComboBox()
        Me.FraPartCash = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtCashPartpay = New System.Windows.Forms.TextBox()
        Me.LblCacopayCap = New System.Windows.Forms.Label()
        Me.TxtCoCashPer = New System.Windows.Forms.TextBox()
        Me.BtnPaymentOk = New System.Windows.Forms.Button()
        Me.BtnPayexit = New System.Windows.Forms.Button()
        Me.FraCredit = New System.Windows.Forms.GroupBox()
        Me.BtnChageRate = New System.Windows.Forms.Button()
        Me.CmbRtyp = New System.Windows.Forms.ComboBox()
        Me.TxtShip4 = New System.Windows.Forms.TextBox()
        Me.TxtShip3 = New System.Windows.Forms.TextBox()
        Me.TxtShip2 = New System.Windows.Forms.TextBox()
        Me.TxtShip1 = New System.Windows.Forms.TextBox()
        Me.LblRc = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtRc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblPoint = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMob = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblCrcode = New System.Windows.Forms.Label()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtCrCode = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtDes = New System.Windows.Forms.TextBox()
        Me.TxtRate = New System.Windows.Forms.TextBox()
        Me.ChkWeight = New System.Windows.Forms.CheckBox()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPc = New System.Windows.Forms.TextBox()
        Me.lblpc = New System.Windows.Forms.Label()
        Me.ListHold = New System.Windows.Forms.ListBox()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraStock.SuspendLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCancel.SuspendLayout()
        Me.GrpCopy.SuspendLayout()
        Me.FraKey.SuspendLayout()
        Me.FraAlpha.SuspendLayout()
        Me.Frasales.SuspendLayout()
        CType(Me.DgvSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrSrpay.SuspendLayout()
        Me.AltCash.SuspendLayout()
        Me.FraRedeem.SuspendLayout()
        Me.FraSr.SuspendLayout()
        CType(Me.DgvPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraHd.SuspendLayout()
        CType(Me.DgvHd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AltGrid.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.Altbot.SuspendLayout()
        Me.AltTop.SuspendLayout()
        CType(Me.Piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AltPayment.SuspendLayout()
        Me.FraPartCash.SuspendLayout()
        Me.FraCredit.SuspendLayout()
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
        'FraStock
        '
        Me.FraStock.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FraStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraStock.Controls.Add(Me.DgStock)
        Me.FraStock.Controls.Add(Me.Label17)
        Me.FraStock.Controls.Add(Me.LblStock)
        Me.FraStock.Location = New System.Drawing.Point(656, 7)
        Me.FraStock.Name = "FraStock"
        Me.FraStock.Size = New System.Drawing.Size(463, 181)
        Me.FraStock.TabIndex = 92
        Me.FraStock.TabStop = False
        Me.FraStock.Visible = False
        '
        'DgStock
        '
        Me.DgStock.AllowUserToAddRows = False
        Me.DgStock.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.AliceBlue
        Me.DgStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DgStock.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgStock.DefaultCellStyle = DataGridViewCellStyle13
        Me.DgStock.Location = New System.Drawing.Point(11, 5)
        Me.DgStock.Name = "DgStock"
        Me.DgStock.RowHeadersVisible = False
        Me.DgStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgStock.Size = New System.Drawing.Size(441, 146)
        Me.DgStock.TabIndex = 52
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(72, 158)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 19)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "Stock"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Visible = False
        '
        'LblStock
        '
        Me.LblStock.AutoSize = True
        Me.LblStock.BackColor = System.Drawing.Color.AliceBlue
        Me.LblStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStock.ForeColor = System.Drawing.Color.DimGray
        Me.LblStock.Location = New System.Drawing.Point(125, 158)
        Me.LblStock.Name = "LblStock"
        Me.LblStock.Size = New System.Drawing.Size(2, 21)
        Me.LblStock.TabIndex = 100
        Me.LblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblStock.Visible = False
        '
        'GrpCancel
        '
        Me.GrpCancel.BackColor = System.Drawing.Color.Transparent
        Me.GrpCancel.CausesValidation = False
        Me.GrpCancel.Controls.Add(Me.Label7)
        Me.GrpCancel.Controls.Add(Me.Label5)
        Me.GrpCancel.Controls.Add(Me.txtUserID)
        Me.GrpCancel.Controls.Add(Me.txtPassword)
        Me.GrpCancel.Controls.Add(Me.BtnCancelOk)
        Me.GrpCancel.Controls.Add(Me.BtnCancelClose)
        Me.GrpCancel.Controls.Add(Me.Label57)
        Me.GrpCancel.Controls.Add(Me.LblCancelBdate)
        Me.GrpCancel.Controls.Add(Me.Label56)
        Me.GrpCancel.Controls.Add(Me.LblCancelAmt)
        Me.GrpCancel.Controls.Add(Me.Label55)
        Me.GrpCancel.Controls.Add(Me.TxtLno)
        Me.GrpCancel.Controls.Add(Me.Label54)
        Me.GrpCancel.Controls.Add(Me.CmbCtype)
        Me.GrpCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCancel.Location = New System.Drawing.Point(290, 214)
        Me.GrpCancel.Name = "GrpCancel"
        Me.GrpCancel.Size = New System.Drawing.Size(391, 288)
        Me.GrpCancel.TabIndex = 98
        Me.GrpCancel.TabStop = False
        Me.GrpCancel.Text = "Bill Cancel"
        Me.GrpCancel.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(16, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 19)
        Me.Label7.TabIndex = 168
        Me.Label7.Text = "Scan Card"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(27, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 19)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Password"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'txtUserID
        '
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID.Location = New System.Drawing.Point(106, 21)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtUserID.Size = New System.Drawing.Size(179, 27)
        Me.txtUserID.TabIndex = 99
        Me.txtUserID.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(106, 50)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(179, 27)
        Me.txtPassword.TabIndex = 100
        Me.txtPassword.Visible = False
        '
        'BtnCancelOk
        '
        Me.BtnCancelOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCancelOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelOk.ForeColor = System.Drawing.Color.White
        Me.BtnCancelOk.Image = CType(resources.GetObject("BtnCancelOk.Image"), System.Drawing.Image)
        Me.BtnCancelOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancelOk.Location = New System.Drawing.Point(93, 239)
        Me.BtnCancelOk.Name = "BtnCancelOk"
        Me.BtnCancelOk.Size = New System.Drawing.Size(97, 32)
        Me.BtnCancelOk.TabIndex = 105
        Me.BtnCancelOk.Text = "Ok"
        Me.BtnCancelOk.UseVisualStyleBackColor = False
        '
        'BtnCancelClose
        '
        Me.BtnCancelClose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCancelClose.CausesValidation = False
        Me.BtnCancelClose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelClose.ForeColor = System.Drawing.Color.White
        Me.BtnCancelClose.Image = CType(resources.GetObject("BtnCancelClose.Image"), System.Drawing.Image)
        Me.BtnCancelClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancelClose.Location = New System.Drawing.Point(193, 239)
        Me.BtnCancelClose.Name = "BtnCancelClose"
        Me.BtnCancelClose.Size = New System.Drawing.Size(105, 32)
        Me.BtnCancelClose.TabIndex = 106
        Me.BtnCancelClose.TabStop = False
        Me.BtnCancelClose.Text = "&Close       "
        Me.BtnCancelClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancelClose.UseVisualStyleBackColor = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DimGray
        Me.Label57.Location = New System.Drawing.Point(39, 157)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(66, 19)
        Me.Label57.TabIndex = 153
        Me.Label57.Text = "Bill Date"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCancelBdate
        '
        Me.LblCancelBdate.BackColor = System.Drawing.Color.White
        Me.LblCancelBdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCancelBdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCancelBdate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCancelBdate.Location = New System.Drawing.Point(111, 156)
        Me.LblCancelBdate.Name = "LblCancelBdate"
        Me.LblCancelBdate.Size = New System.Drawing.Size(179, 27)
        Me.LblCancelBdate.TabIndex = 103
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DimGray
        Me.Label56.Location = New System.Drawing.Point(15, 194)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(90, 19)
        Me.Label56.TabIndex = 146
        Me.Label56.Text = "Bill Amount"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCancelAmt
        '
        Me.LblCancelAmt.BackColor = System.Drawing.Color.White
        Me.LblCancelAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCancelAmt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCancelAmt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCancelAmt.Location = New System.Drawing.Point(111, 192)
        Me.LblCancelAmt.Name = "LblCancelAmt"
        Me.LblCancelAmt.Size = New System.Drawing.Size(179, 27)
        Me.LblCancelAmt.TabIndex = 104
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DimGray
        Me.Label55.Location = New System.Drawing.Point(47, 130)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(58, 19)
        Me.Label55.TabIndex = 144
        Me.Label55.Text = "Bill No."
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLno
        '
        Me.TxtLno.BackColor = System.Drawing.Color.White
        Me.TxtLno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtLno.Location = New System.Drawing.Point(111, 124)
        Me.TxtLno.MaxLength = 0
        Me.TxtLno.Name = "TxtLno"
        Me.TxtLno.Size = New System.Drawing.Size(179, 27)
        Me.TxtLno.TabIndex = 102
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(63, 84)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(42, 19)
        Me.Label54.TabIndex = 142
        Me.Label54.Text = "Type"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCtype
        '
        Me.CmbCtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCtype.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCtype.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbCtype.FormattingEnabled = True
        Me.CmbCtype.Items.AddRange(New Object() {"Sales", "Estimate"})
        Me.CmbCtype.Location = New System.Drawing.Point(111, 84)
        Me.CmbCtype.Name = "CmbCtype"
        Me.CmbCtype.Size = New System.Drawing.Size(133, 27)
        Me.CmbCtype.TabIndex = 101
        '
        'GrpCopy
        '
        Me.GrpCopy.BackColor = System.Drawing.Color.Transparent
        Me.GrpCopy.Controls.Add(Me.OptPrint)
        Me.GrpCopy.Controls.Add(Me.OptScreen)
        Me.GrpCopy.Controls.Add(Me.BtnCopyOk)
        Me.GrpCopy.Controls.Add(Me.BtnCopyExit)
        Me.GrpCopy.Controls.Add(Me.Label58)
        Me.GrpCopy.Controls.Add(Me.LblCopydate)
        Me.GrpCopy.Controls.Add(Me.Label60)
        Me.GrpCopy.Controls.Add(Me.LblCopyAmt)
        Me.GrpCopy.Controls.Add(Me.Label62)
        Me.GrpCopy.Controls.Add(Me.TxtCno)
        Me.GrpCopy.Controls.Add(Me.Label63)
        Me.GrpCopy.Controls.Add(Me.CmbCtyp)
        Me.GrpCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCopy.Location = New System.Drawing.Point(484, 131)
        Me.GrpCopy.Name = "GrpCopy"
        Me.GrpCopy.Size = New System.Drawing.Size(391, 248)
        Me.GrpCopy.TabIndex = 98
        Me.GrpCopy.TabStop = False
        Me.GrpCopy.Text = "Bill Copy"
        Me.GrpCopy.Visible = False
        '
        'OptPrint
        '
        Me.OptPrint.AutoSize = True
        Me.OptPrint.ForeColor = System.Drawing.Color.DimGray
        Me.OptPrint.Location = New System.Drawing.Point(142, 178)
        Me.OptPrint.Name = "OptPrint"
        Me.OptPrint.Size = New System.Drawing.Size(57, 20)
        Me.OptPrint.TabIndex = 126
        Me.OptPrint.TabStop = True
        Me.OptPrint.Text = "Print"
        Me.OptPrint.UseVisualStyleBackColor = True
        Me.OptPrint.Visible = False
        '
        'OptScreen
        '
        Me.OptScreen.AutoSize = True
        Me.OptScreen.Checked = True
        Me.OptScreen.ForeColor = System.Drawing.Color.DimGray
        Me.OptScreen.Location = New System.Drawing.Point(30, 177)
        Me.OptScreen.Name = "OptScreen"
        Me.OptScreen.Size = New System.Drawing.Size(75, 20)
        Me.OptScreen.TabIndex = 125
        Me.OptScreen.TabStop = True
        Me.OptScreen.Text = "Screen"
        Me.OptScreen.UseVisualStyleBackColor = True
        Me.OptScreen.Visible = False
        '
        'BtnCopyOk
        '
        Me.BtnCopyOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCopyOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopyOk.ForeColor = System.Drawing.Color.White
        Me.BtnCopyOk.Image = CType(resources.GetObject("BtnCopyOk.Image"), System.Drawing.Image)
        Me.BtnCopyOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopyOk.Location = New System.Drawing.Point(93, 204)
        Me.BtnCopyOk.Name = "BtnCopyOk"
        Me.BtnCopyOk.Size = New System.Drawing.Size(97, 32)
        Me.BtnCopyOk.TabIndex = 127
        Me.BtnCopyOk.Text = "Ok"
        Me.BtnCopyOk.UseVisualStyleBackColor = False
        '
        'BtnCopyExit
        '
        Me.BtnCopyExit.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCopyExit.CausesValidation = False
        Me.BtnCopyExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopyExit.ForeColor = System.Drawing.Color.White
        Me.BtnCopyExit.Image = CType(resources.GetObject("BtnCopyExit.Image"), System.Drawing.Image)
        Me.BtnCopyExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopyExit.Location = New System.Drawing.Point(193, 203)
        Me.BtnCopyExit.Name = "BtnCopyExit"
        Me.BtnCopyExit.Size = New System.Drawing.Size(105, 32)
        Me.BtnCopyExit.TabIndex = 128
        Me.BtnCopyExit.TabStop = False
        Me.BtnCopyExit.Text = "&Close       "
        Me.BtnCopyExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCopyExit.UseVisualStyleBackColor = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DimGray
        Me.Label58.Location = New System.Drawing.Point(39, 108)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(66, 19)
        Me.Label58.TabIndex = 153
        Me.Label58.Text = "Bill Date"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCopydate
        '
        Me.LblCopydate.BackColor = System.Drawing.Color.White
        Me.LblCopydate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCopydate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCopydate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCopydate.Location = New System.Drawing.Point(111, 107)
        Me.LblCopydate.Name = "LblCopydate"
        Me.LblCopydate.Size = New System.Drawing.Size(139, 27)
        Me.LblCopydate.TabIndex = 152
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DimGray
        Me.Label60.Location = New System.Drawing.Point(15, 145)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(90, 19)
        Me.Label60.TabIndex = 146
        Me.Label60.Text = "Bill Amount"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCopyAmt
        '
        Me.LblCopyAmt.BackColor = System.Drawing.Color.White
        Me.LblCopyAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCopyAmt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCopyAmt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCopyAmt.Location = New System.Drawing.Point(111, 143)
        Me.LblCopyAmt.Name = "LblCopyAmt"
        Me.LblCopyAmt.Size = New System.Drawing.Size(138, 27)
        Me.LblCopyAmt.TabIndex = 145
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DimGray
        Me.Label62.Location = New System.Drawing.Point(47, 81)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(58, 19)
        Me.Label62.TabIndex = 144
        Me.Label62.Text = "Bill No."
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCno
        '
        Me.TxtCno.BackColor = System.Drawing.Color.White
        Me.TxtCno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtCno.Location = New System.Drawing.Point(111, 75)
        Me.TxtCno.MaxLength = 0
        Me.TxtCno.Name = "TxtCno"
        Me.TxtCno.Size = New System.Drawing.Size(138, 27)
        Me.TxtCno.TabIndex = 124
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DimGray
        Me.Label63.Location = New System.Drawing.Point(63, 42)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(42, 19)
        Me.Label63.TabIndex = 142
        Me.Label63.Text = "Type"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCtyp
        '
        Me.CmbCtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCtyp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCtyp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbCtyp.FormattingEnabled = True
        Me.CmbCtyp.Items.AddRange(New Object() {"Sales", "Estimate"})
        Me.CmbCtyp.Location = New System.Drawing.Point(111, 42)
        Me.CmbCtyp.Name = "CmbCtyp"
        Me.CmbCtyp.Size = New System.Drawing.Size(133, 27)
        Me.CmbCtyp.TabIndex = 123
        '
        'FraKey
        '
        Me.FraKey.BackColor = System.Drawing.Color.Transparent
        Me.FraKey.CausesValidation = False
        Me.FraKey.Controls.Add(Me.FraAlpha)
        Me.FraKey.Controls.Add(Me.Cmdpoint)
        Me.FraKey.Controls.Add(Me.Cmd0)
        Me.FraKey.Controls.Add(Me.Cmd9)
        Me.FraKey.Controls.Add(Me.Cmd8)
        Me.FraKey.Controls.Add(Me.Cmd7)
        Me.FraKey.Controls.Add(Me.Cmd6)
        Me.FraKey.Controls.Add(Me.Cmd5)
        Me.FraKey.Controls.Add(Me.Cmd4)
        Me.FraKey.Controls.Add(Me.Cmd3)
        Me.FraKey.Controls.Add(Me.Cmd2)
        Me.FraKey.Controls.Add(Me.Cmd1)
        Me.FraKey.Location = New System.Drawing.Point(449, 584)
        Me.FraKey.Name = "FraKey"
        Me.FraKey.Size = New System.Drawing.Size(534, 185)
        Me.FraKey.TabIndex = 99
        Me.FraKey.TabStop = False
        Me.FraKey.Visible = False
        '
        'FraAlpha
        '
        Me.FraAlpha.CausesValidation = False
        Me.FraAlpha.Controls.Add(Me.CmdMinus)
        Me.FraAlpha.Controls.Add(Me.CmdPlus)
        Me.FraAlpha.Controls.Add(Me.CmdExcl)
        Me.FraAlpha.Controls.Add(Me.CmdOk)
        Me.FraAlpha.Controls.Add(Me.CmdHash)
        Me.FraAlpha.Controls.Add(Me.CmdClear)
        Me.FraAlpha.Controls.Add(Me.CmdStar)
        Me.FraAlpha.Controls.Add(Me.CmdZ)
        Me.FraAlpha.Controls.Add(Me.CmdY)
        Me.FraAlpha.Controls.Add(Me.CmdX)
        Me.FraAlpha.Controls.Add(Me.CmdW)
        Me.FraAlpha.Controls.Add(Me.CmdV)
        Me.FraAlpha.Controls.Add(Me.CmdU)
        Me.FraAlpha.Controls.Add(Me.CmdT)
        Me.FraAlpha.Controls.Add(Me.CmdS)
        Me.FraAlpha.Controls.Add(Me.CmdR)
        Me.FraAlpha.Controls.Add(Me.CmdQ)
        Me.FraAlpha.Controls.Add(Me.CmdP)
        Me.FraAlpha.Controls.Add(Me.CmdO)
        Me.FraAlpha.Controls.Add(Me.CmdN)
        Me.FraAlpha.Controls.Add(Me.cmdM)
        Me.FraAlpha.Controls.Add(Me.CmdG)
        Me.FraAlpha.Controls.Add(Me.CmdF)
        Me.FraAlpha.Controls.Add(Me.CmdL)
        Me.FraAlpha.Controls.Add(Me.CmdK)
        Me.FraAlpha.Controls.Add(Me.CmdJ)
        Me.FraAlpha.Controls.Add(Me.CmdI)
        Me.FraAlpha.Controls.Add(Me.CmdH)
        Me.FraAlpha.Controls.Add(Me.CmdE)
        Me.FraAlpha.Controls.Add(Me.CmdD)
        Me.FraAlpha.Controls.Add(Me.CmdC)
        Me.FraAlpha.Controls.Add(Me.CmdB)
        Me.FraAlpha.Controls.Add(Me.CmdA)
        Me.FraAlpha.Location = New System.Drawing.Point(4, 54)
        Me.FraAlpha.Name = "FraAlpha"
        Me.FraAlpha.Size = New System.Drawing.Size(529, 126)
        Me.FraAlpha.TabIndex = 54
        Me.FraAlpha.TabStop = False
        '
        'CmdMinus
        '
        Me.CmdMinus.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdMinus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdMinus.CausesValidation = False
        Me.CmdMinus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdMinus.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdMinus.ForeColor = System.Drawing.Color.White
        Me.CmdMinus.Location = New System.Drawing.Point(383, 83)
        Me.CmdMinus.Name = "CmdMinus"
        Me.CmdMinus.Size = New System.Drawing.Size(44, 42)
        Me.CmdMinus.TabIndex = 106
        Me.CmdMinus.TabStop = False
        Me.CmdMinus.Text = "-"
        Me.CmdMinus.UseVisualStyleBackColor = False
        '
        'CmdPlus
        '
        Me.CmdPlus.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdPlus.CausesValidation = False
        Me.CmdPlus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdPlus.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPlus.ForeColor = System.Drawing.Color.White
        Me.CmdPlus.Location = New System.Drawing.Point(337, 83)
        Me.CmdPlus.Name = "CmdPlus"
        Me.CmdPlus.Size = New System.Drawing.Size(44, 42)
        Me.CmdPlus.TabIndex = 105
        Me.CmdPlus.TabStop = False
        Me.CmdPlus.Text = "+"
        Me.CmdPlus.UseVisualStyleBackColor = False
        '
        'CmdExcl
        '
        Me.CmdExcl.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcl.CausesValidation = False
        Me.CmdExcl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdExcl.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcl.ForeColor = System.Drawing.Color.White
        Me.CmdExcl.Location = New System.Drawing.Point(287, 84)
        Me.CmdExcl.Name = "CmdExcl"
        Me.CmdExcl.Size = New System.Drawing.Size(44, 42)
        Me.CmdExcl.TabIndex = 73
        Me.CmdExcl.TabStop = False
        Me.CmdExcl.Text = "!"
        Me.CmdExcl.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdOk.CausesValidation = False
        Me.CmdOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdOk.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.ForeColor = System.Drawing.Color.White
        Me.CmdOk.Image = CType(resources.GetObject("CmdOk.Image"), System.Drawing.Image)
        Me.CmdOk.Location = New System.Drawing.Point(482, 84)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(44, 42)
        Me.CmdOk.TabIndex = 72
        Me.CmdOk.TabStop = False
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdHash
        '
        Me.CmdHash.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdHash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdHash.CausesValidation = False
        Me.CmdHash.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdHash.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHash.ForeColor = System.Drawing.Color.White
        Me.CmdHash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdHash.Location = New System.Drawing.Point(245, 83)
        Me.CmdHash.Name = "CmdHash"
        Me.CmdHash.Size = New System.Drawing.Size(44, 42)
        Me.CmdHash.TabIndex = 104
        Me.CmdHash.TabStop = False
        Me.CmdHash.Text = "#"
        Me.CmdHash.UseVisualStyleBackColor = False
        '
        'CmdClear
        '
        Me.CmdClear.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdClear.CausesValidation = False
        Me.CmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdClear.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear.ForeColor = System.Drawing.Color.White
        Me.CmdClear.Image = CType(resources.GetObject("CmdClear.Image"), System.Drawing.Image)
        Me.CmdClear.Location = New System.Drawing.Point(431, 83)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Size = New System.Drawing.Size(44, 42)
        Me.CmdClear.TabIndex = 70
        Me.CmdClear.TabStop = False
        Me.CmdClear.UseVisualStyleBackColor = False
        '
        'CmdStar
        '
        Me.CmdStar.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdStar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdStar.CausesValidation = False
        Me.CmdStar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdStar.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdStar.ForeColor = System.Drawing.Color.White
        Me.CmdStar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdStar.Location = New System.Drawing.Point(196, 83)
        Me.CmdStar.Name = "CmdStar"
        Me.CmdStar.Size = New System.Drawing.Size(44, 42)
        Me.CmdStar.TabIndex = 103
        Me.CmdStar.TabStop = False
        Me.CmdStar.Text = "*"
        Me.CmdStar.UseVisualStyleBackColor = False
        '
        'CmdZ
        '
        Me.CmdZ.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdZ.CausesValidation = False
        Me.CmdZ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdZ.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdZ.ForeColor = System.Drawing.Color.White
        Me.CmdZ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdZ.Location = New System.Drawing.Point(153, 83)
        Me.CmdZ.Name = "CmdZ"
        Me.CmdZ.Size = New System.Drawing.Size(44, 42)
        Me.CmdZ.TabIndex = 102
        Me.CmdZ.TabStop = False
        Me.CmdZ.Text = "Z"
        Me.CmdZ.UseVisualStyleBackColor = False
        '
        'CmdY
        '
        Me.CmdY.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdY.CausesValidation = False
        Me.CmdY.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdY.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdY.ForeColor = System.Drawing.Color.White
        Me.CmdY.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdY.Location = New System.Drawing.Point(103, 83)
        Me.CmdY.Name = "CmdY"
        Me.CmdY.Size = New System.Drawing.Size(44, 42)
        Me.CmdY.TabIndex = 101
        Me.CmdY.TabStop = False
        Me.CmdY.Text = "Y"
        Me.CmdY.UseVisualStyleBackColor = False
        '
        'CmdX
        '
        Me.CmdX.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdX.CausesValidation = False
        Me.CmdX.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdX.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdX.ForeColor = System.Drawing.Color.White
        Me.CmdX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdX.Location = New System.Drawing.Point(52, 83)
        Me.CmdX.Name = "CmdX"
        Me.CmdX.Size = New System.Drawing.Size(44, 42)
        Me.CmdX.TabIndex = 100
        Me.CmdX.TabStop = False
        Me.CmdX.Text = "X"
        Me.CmdX.UseVisualStyleBackColor = False
        '
        'CmdW
        '
        Me.CmdW.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdW.CausesValidation = False
        Me.CmdW.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdW.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdW.ForeColor = System.Drawing.Color.White
        Me.CmdW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdW.Location = New System.Drawing.Point(3, 83)
        Me.CmdW.Name = "CmdW"
        Me.CmdW.Size = New System.Drawing.Size(44, 42)
        Me.CmdW.TabIndex = 99
        Me.CmdW.TabStop = False
        Me.CmdW.Text = "W"
        Me.CmdW.UseVisualStyleBackColor = False
        '
        'CmdV
        '
        Me.CmdV.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdV.CausesValidation = False
        Me.CmdV.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdV.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdV.ForeColor = System.Drawing.Color.White
        Me.CmdV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdV.Location = New System.Drawing.Point(484, 44)
        Me.CmdV.Name = "CmdV"
        Me.CmdV.Size = New System.Drawing.Size(44, 42)
        Me.CmdV.TabIndex = 98
        Me.CmdV.TabStop = False
        Me.CmdV.Text = "V"
        Me.CmdV.UseVisualStyleBackColor = False
        '
        'CmdU
        '
        Me.CmdU.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdU.CausesValidation = False
        Me.CmdU.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdU.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdU.ForeColor = System.Drawing.Color.White
        Me.CmdU.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdU.Location = New System.Drawing.Point(434, 44)
        Me.CmdU.Name = "CmdU"
        Me.CmdU.Size = New System.Drawing.Size(44, 42)
        Me.CmdU.TabIndex = 80
        Me.CmdU.TabStop = False
        Me.CmdU.Text = "U"
        Me.CmdU.UseVisualStyleBackColor = False
        '
        'CmdT
        '
        Me.CmdT.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdT.CausesValidation = False
        Me.CmdT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdT.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdT.ForeColor = System.Drawing.Color.White
        Me.CmdT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdT.Location = New System.Drawing.Point(384, 44)
        Me.CmdT.Name = "CmdT"
        Me.CmdT.Size = New System.Drawing.Size(44, 42)
        Me.CmdT.TabIndex = 79
        Me.CmdT.TabStop = False
        Me.CmdT.Text = "T"
        Me.CmdT.UseVisualStyleBackColor = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
