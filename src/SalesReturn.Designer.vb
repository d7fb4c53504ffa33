Partial Class SalesReturn
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SalesReturn))
        DataGridViewCellStyle34 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle35 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle36 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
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
        Me.FrSrpay = New System.Windows.Forms.GroupBox()
        Me.CmdSrpayExit = New System.Windows.Forms.Button()
        Me.CmdSrpayPrint = New System.Windows.Forms.Button()
        Me.TxtSrpaycardno = New System.Windows.Forms.TextBox()
        Me.ListHold = New System.Windows.Forms.ListBox()
        Me.AltGrid = New BrideMex.AlteaPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.Altbot = New System.Windows.Forms.GroupBox()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.ChkPrint = New System.Windows.Forms.CheckBox()
        Me.LblDnet = New System.Windows.Forms.Label()
        Me.Lbl = New System.Windows.Forms.Label()
        Me.LblTax = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnCopy = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblNet = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblDis = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTot = New System.Windows.Forms.Label()
        Me.LblError = New System.Windows.Forms.Label()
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
        Me.AltPayment = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FraPartCash = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtCashPartpay = New System.Windows.Forms.TextBox()
        Me.LblCacopayCap = New System.Windows.Forms.Label()
        Me.TxtCoCashPer = New System.Windows.Forms.TextBox()
        Me.BtnPayexit = New System.Windows.Forms.Button()
        Me.FraCredit = New System.Windows.Forms.GroupBox()
        Me.CmbRtyp = New System.Windows.Forms.ComboBox()
        Me.LblRc = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtRc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPc = New System.Windows.Forms.TextBox()
        Me.lblpc = New System.Windows.Forms.Label()
        Me.TxtBillno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpBdt = New System.Windows.Forms.DateTimePicker()
        Me.ChkTax = New System.Windows.Forms.CheckBox()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraStock.SuspendLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCancel.SuspendLayout()
        Me.GrpCopy.SuspendLayout()
        Me.FraKey.SuspendLayout()
        Me.FraAlpha.SuspendLayout()
        Me.FrSrpay.SuspendLayout()
        Me.AltGrid.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.Altbot.SuspendLayout()
        Me.AltTop.SuspendLayout()
        Me.AltPayment.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraPartCash.SuspendLayout()
        Me.FraCredit.SuspendLayout()
        Me.SuspendLayout()
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'FraStock
        '
        Me.FraStock.BackColor = System.Drawing.Color.Transparent
        Me.FraStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraStock.Controls.Add(Me.DgStock)
        Me.FraStock.Controls.Add(Me.Label17)
        Me.FraStock.Controls.Add(Me.LblStock)
        Me.FraStock.Location = New System.Drawing.Point(656, 3)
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
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.AliceBlue
        Me.DgStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle37
        Me.DgStock.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgStock.DefaultCellStyle = DataGridViewCellStyle39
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
        Me.GrpCancel.Text = "Cancel"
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
        Me.BtnCancelOk.BackColor = System.Drawing.Color.Pink
        Me.BtnCancelOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelOk.ForeColor = System.Drawing.Color.Firebrick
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
        Me.Label54.Visible = False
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
        Me.CmbCtype.Visible = False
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
        Me.GrpCopy.Location = New System.Drawing.Point(484, 239)
        Me.GrpCopy.Name = "GrpCopy"
        Me.GrpCopy.Size = New System.Drawing.Size(391, 248)
        Me.GrpCopy.TabIndex = 98
        Me.GrpCopy.TabStop = False
        Me.GrpCopy.Text = "Copy"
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
        Me.BtnCopyOk.BackColor = System.Drawing.Color.Pink
        Me.BtnCopyOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopyOk.ForeColor = System.Drawing.Color.Firebrick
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
        Me.BtnCopyExit.BackColor = System.Drawing.Color.Pink
        Me.BtnCopyExit.CausesValidation = False
        Me.BtnCopyExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopyExit.ForeColor = System.Drawing.Color.Firebrick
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
        Me.Label58.Visible = False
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
        Me.LblCopydate.Visible = False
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
        Me.Label60.Visible = False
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
        Me.LblCopyAmt.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DimGray
        Me.Label62.Location = New System.Drawing.Point(47, 81)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(33, 19)
        Me.Label62.TabIndex = 144
        Me.Label62.Text = "No."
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
        Me.Label63.Visible = False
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
        Me.CmbCtyp.Visible = False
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
        '
        'CmdS
        '
        Me.CmdS.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdS.CausesValidation = False
        Me.CmdS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdS.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdS.ForeColor = System.Drawing.Color.White
        Me.CmdS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdS.Location = New System.Drawing.Point(337, 44)
        Me.CmdS.Name = "CmdS"
        Me.CmdS.Size = New System.Drawing.Size(44, 42)
        Me.CmdS.TabIndex = 78
        Me.CmdS.TabStop = False
        Me.CmdS.Text = "S"
        Me.CmdS.UseVisualStyleBackColor = False
        '
        'CmdR
        '
        Me.CmdR.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdR.CausesValidation = False
        Me.CmdR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdR.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdR.ForeColor = System.Drawing.Color.White
        Me.CmdR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdR.Location = New System.Drawing.Point(287, 44)
        Me.CmdR.Name = "CmdR"
        Me.CmdR.Size = New System.Drawing.Size(44, 42)
        Me.CmdR.TabIndex = 77
        Me.CmdR.TabStop = False
        Me.CmdR.Text = "R"
        Me.CmdR.UseVisualStyleBackColor = False
        '
        'CmdQ
        '
        Me.CmdQ.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdQ.CausesValidation = False
        Me.CmdQ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdQ.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdQ.ForeColor = System.Drawing.Color.White
        Me.CmdQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdQ.Location = New System.Drawing.Point(241, 44)
        Me.CmdQ.Name = "CmdQ"
        Me.CmdQ.Size = New System.Drawing.Size(44, 42)
        Me.CmdQ.TabIndex = 76
        Me.CmdQ.TabStop = False
        Me.CmdQ.Text = "Q"
        Me.CmdQ.UseVisualStyleBackColor = False
        '
        'CmdP
        '
        Me.CmdP.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdP.CausesValidation = False
        Me.CmdP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdP.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdP.ForeColor = System.Drawing.Color.White
        Me.CmdP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdP.Location = New System.Drawing.Point(196, 44)
        Me.CmdP.Name = "CmdP"
        Me.CmdP.Size = New System.Drawing.Size(44, 42)
        Me.CmdP.TabIndex = 75
        Me.CmdP.TabStop = False
        Me.CmdP.Text = "P"
        Me.CmdP.UseVisualStyleBackColor = False
        '
        'CmdO
        '
        Me.CmdO.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdO.CausesValidation = False
        Me.CmdO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdO.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdO.ForeColor = System.Drawing.Color.White
        Me.CmdO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdO.Location = New System.Drawing.Point(152, 44)
        Me.CmdO.Name = "CmdO"
        Me.CmdO.Size = New System.Drawing.Size(44, 42)
        Me.CmdO.TabIndex = 74
        Me.CmdO.TabStop = False
        Me.CmdO.Text = "O"
        Me.CmdO.UseVisualStyleBackColor = False
        '
        'CmdN
        '
        Me.CmdN.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdN.CausesValidation = False
        Me.CmdN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdN.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdN.ForeColor = System.Drawing.Color.White
        Me.CmdN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdN.Location = New System.Drawing.Point(102, 44)
        Me.CmdN.Name = "CmdN"
        Me.CmdN.Size = New System.Drawing.Size(44, 42)
        Me.CmdN.TabIndex = 73
        Me.CmdN.TabStop = False
        Me.CmdN.Text = "N"
        Me.CmdN.UseVisualStyleBackColor = False
        '
        'cmdM
        '
        Me.cmdM.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdM.CausesValidation = False
        Me.cmdM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdM.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdM.ForeColor = System.Drawing.Color.White
        Me.cmdM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdM.Location = New System.Drawing.Point(53, 44)
        Me.cmdM.Name = "cmdM"
        Me.cmdM.Size = New System.Drawing.Size(44, 42)
        Me.cmdM.TabIndex = 72
        Me.cmdM.TabStop = False
        Me.cmdM.Text = "M"
        Me.cmdM.UseVisualStyleBackColor = False
        '
        'CmdG
        '
        Me.CmdG.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdG.CausesValidation = False
        Me.CmdG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdG.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdG.ForeColor = System.Drawing.Color.White
        Me.CmdG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdG.Location = New System.Drawing.Point(284, 0)
        Me.CmdG.Name = "CmdG"
        Me.CmdG.Size = New System.Drawing.Size(44, 42)
        Me.CmdG.TabIndex = 71
        Me.CmdG.TabStop = False
        Me.CmdG.Text = "G"
        Me.CmdG.UseVisualStyleBackColor = False
        '
        'CmdF
        '
        Me.CmdF.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdF.CausesValidation = False
        Me.CmdF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdF.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdF.ForeColor = System.Drawing.Color.White
        Me.CmdF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdF.Location = New System.Drawing.Point(234, 0)
        Me.CmdF.Name = "CmdF"
        Me.CmdF.Size = New System.Drawing.Size(44, 42)
        Me.CmdF.TabIndex = 70
        Me.CmdF.TabStop = False
        Me.CmdF.Text = "F"
        Me.CmdF.UseVisualStyleBackColor = False
        '
        'CmdL
        '
        Me.CmdL.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdL.CausesValidation = False
        Me.CmdL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdL.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdL.ForeColor = System.Drawing.Color.White
        Me.CmdL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdL.Location = New System.Drawing.Point(4, 44)
        Me.CmdL.Name = "CmdL"
        Me.CmdL.Size = New System.Drawing.Size(44, 42)
        Me.CmdL.TabIndex = 69
        Me.CmdL.TabStop = False
        Me.CmdL.Text = "L"
        Me.CmdL.UseVisualStyleBackColor = False
        '
        'CmdK
        '
        Me.CmdK.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdK.CausesValidation = False
        Me.CmdK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdK.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdK.ForeColor = System.Drawing.Color.White
        Me.CmdK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdK.Location = New System.Drawing.Point(484, 0)
        Me.CmdK.Name = "CmdK"
        Me.CmdK.Size = New System.Drawing.Size(44, 42)
        Me.CmdK.TabIndex = 68
        Me.CmdK.TabStop = False
        Me.CmdK.Text = "K"
        Me.CmdK.UseVisualStyleBackColor = False
        '
        'CmdJ
        '
        Me.CmdJ.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdJ.CausesValidation = False
        Me.CmdJ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdJ.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdJ.ForeColor = System.Drawing.Color.White
        Me.CmdJ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdJ.Location = New System.Drawing.Point(433, 0)
        Me.CmdJ.Name = "CmdJ"
        Me.CmdJ.Size = New System.Drawing.Size(44, 42)
        Me.CmdJ.TabIndex = 67
        Me.CmdJ.TabStop = False
        Me.CmdJ.Text = "J"
        Me.CmdJ.UseVisualStyleBackColor = False
        '
        'CmdI
        '
        Me.CmdI.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdI.CausesValidation = False
        Me.CmdI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdI.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdI.ForeColor = System.Drawing.Color.White
        Me.CmdI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdI.Location = New System.Drawing.Point(384, 0)
        Me.CmdI.Name = "CmdI"
        Me.CmdI.Size = New System.Drawing.Size(44, 42)
        Me.CmdI.TabIndex = 66
        Me.CmdI.TabStop = False
        Me.CmdI.Text = "I"
        Me.CmdI.UseVisualStyleBackColor = False
        '
        'CmdH
        '
        Me.CmdH.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdH.CausesValidation = False
        Me.CmdH.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdH.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdH.ForeColor = System.Drawing.Color.White
        Me.CmdH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdH.Location = New System.Drawing.Point(334, 0)
        Me.CmdH.Name = "CmdH"
        Me.CmdH.Size = New System.Drawing.Size(44, 42)
        Me.CmdH.TabIndex = 65
        Me.CmdH.TabStop = False
        Me.CmdH.Text = "H"
        Me.CmdH.UseVisualStyleBackColor = False
        '
        'CmdE
        '
        Me.CmdE.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdE.CausesValidation = False
        Me.CmdE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdE.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdE.ForeColor = System.Drawing.Color.White
        Me.CmdE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdE.Location = New System.Drawing.Point(187, 0)
        Me.CmdE.Name = "CmdE"
        Me.CmdE.Size = New System.Drawing.Size(44, 42)
        Me.CmdE.TabIndex = 64
        Me.CmdE.TabStop = False
        Me.CmdE.Text = "E"
        Me.CmdE.UseVisualStyleBackColor = False
        '
        'CmdD
        '
        Me.CmdD.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdD.CausesValidation = False
        Me.CmdD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdD.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdD.ForeColor = System.Drawing.Color.White
        Me.CmdD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdD.Location = New System.Drawing.Point(137, 0)
        Me.CmdD.Name = "CmdD"
        Me.CmdD.Size = New System.Drawing.Size(44, 42)
        Me.CmdD.TabIndex = 63
        Me.CmdD.TabStop = False
        Me.CmdD.Text = "D"
        Me.CmdD.UseVisualStyleBackColor = False
        '
        'CmdC
        '
        Me.CmdC.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdC.CausesValidation = False
        Me.CmdC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdC.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdC.ForeColor = System.Drawing.Color.White
        Me.CmdC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdC.Location = New System.Drawing.Point(91, 0)
        Me.CmdC.Name = "CmdC"
        Me.CmdC.Size = New System.Drawing.Size(44, 42)
        Me.CmdC.TabIndex = 62
        Me.CmdC.TabStop = False
        Me.CmdC.Text = "C"
        Me.CmdC.UseVisualStyleBackColor = False
        '
        'CmdB
        '
        Me.CmdB.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdB.CausesValidation = False
        Me.CmdB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdB.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdB.ForeColor = System.Drawing.Color.White
        Me.CmdB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdB.Location = New System.Drawing.Point(46, 0)
        Me.CmdB.Name = "CmdB"
        Me.CmdB.Size = New System.Drawing.Size(44, 42)
        Me.CmdB.TabIndex = 61
        Me.CmdB.TabStop = False
        Me.CmdB.Text = "B"
        Me.CmdB.UseVisualStyleBackColor = False
        '
        'CmdA
        '
        Me.CmdA.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdA.CausesValidation = False
        Me.CmdA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdA.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdA.ForeColor = System.Drawing.Color.White
        Me.CmdA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdA.Location = New System.Drawing.Point(2, 0)
        Me.CmdA.Name = "CmdA"
        Me.CmdA.Size = New System.Drawing.Size(44, 42)
        Me.CmdA.TabIndex = 60
        Me.CmdA.TabStop = False
        Me.CmdA.Text = "A"
        Me.CmdA.UseVisualStyleBackColor = False
        '
        'Cmdpoint
        '
        Me.Cmdpoint.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmdpoint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmdpoint.CausesValidation = False
        Me.Cmdpoint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmdpoint.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdpoint.ForeColor = System.Drawing.Color.White
        Me.Cmdpoint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdpoint.Location = New System.Drawing.Point(487, 13)
        Me.Cmdpoint.Name = "Cmdpoint"
        Me.Cmdpoint.Size = New System.Drawing.Size(44, 42)
        Me.Cmdpoint.TabIndex = 71
        Me.Cmdpoint.TabStop = False
        Me.Cmdpoint.Text = "."
        Me.Cmdpoint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmdpoint.UseVisualStyleBackColor = False
        '
        'Cmd0
        '
        Me.Cmd0.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd0.CausesValidation = False
        Me.Cmd0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd0.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd0.ForeColor = System.Drawing.Color.White
        Me.Cmd0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd0.Location = New System.Drawing.Point(437, 14)
        Me.Cmd0.Name = "Cmd0"
        Me.Cmd0.Size = New System.Drawing.Size(44, 42)
        Me.Cmd0.TabIndex = 69
        Me.Cmd0.TabStop = False
        Me.Cmd0.Text = "0"
        Me.Cmd0.UseVisualStyleBackColor = False
        '
        'Cmd9
        '
        Me.Cmd9.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd9.CausesValidation = False
        Me.Cmd9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd9.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd9.ForeColor = System.Drawing.Color.White
        Me.Cmd9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd9.Location = New System.Drawing.Point(388, 14)
        Me.Cmd9.Name = "Cmd9"
        Me.Cmd9.Size = New System.Drawing.Size(44, 42)
        Me.Cmd9.TabIndex = 68
        Me.Cmd9.TabStop = False
        Me.Cmd9.Text = "9"
        Me.Cmd9.UseVisualStyleBackColor = False
        '
        'Cmd8
        '
        Me.Cmd8.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd8.CausesValidation = False
        Me.Cmd8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd8.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd8.ForeColor = System.Drawing.Color.White
        Me.Cmd8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd8.Location = New System.Drawing.Point(338, 14)
        Me.Cmd8.Name = "Cmd8"
        Me.Cmd8.Size = New System.Drawing.Size(44, 42)
        Me.Cmd8.TabIndex = 67
        Me.Cmd8.TabStop = False
        Me.Cmd8.Text = "8"
        Me.Cmd8.UseVisualStyleBackColor = False
        '
        'Cmd7
        '
        Me.Cmd7.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd7.CausesValidation = False
        Me.Cmd7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd7.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd7.ForeColor = System.Drawing.Color.White
        Me.Cmd7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd7.Location = New System.Drawing.Point(288, 14)
        Me.Cmd7.Name = "Cmd7"
        Me.Cmd7.Size = New System.Drawing.Size(44, 42)
        Me.Cmd7.TabIndex = 66
        Me.Cmd7.TabStop = False
        Me.Cmd7.Text = "7"
        Me.Cmd7.UseVisualStyleBackColor = False
        '
        'Cmd6
        '
        Me.Cmd6.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd6.CausesValidation = False
        Me.Cmd6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd6.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd6.ForeColor = System.Drawing.Color.White
        Me.Cmd6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd6.Location = New System.Drawing.Point(238, 14)
        Me.Cmd6.Name = "Cmd6"
        Me.Cmd6.Size = New System.Drawing.Size(44, 42)
        Me.Cmd6.TabIndex = 65
        Me.Cmd6.TabStop = False
        Me.Cmd6.Text = "6"
        Me.Cmd6.UseVisualStyleBackColor = False
        '
        'Cmd5
        '
        Me.Cmd5.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd5.CausesValidation = False
        Me.Cmd5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd5.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd5.ForeColor = System.Drawing.Color.White
        Me.Cmd5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd5.Location = New System.Drawing.Point(188, 14)
        Me.Cmd5.Name = "Cmd5"
        Me.Cmd5.Size = New System.Drawing.Size(44, 42)
        Me.Cmd5.TabIndex = 64
        Me.Cmd5.TabStop = False
        Me.Cmd5.Text = "5"
        Me.Cmd5.UseVisualStyleBackColor = False
        '
        'Cmd4
        '
        Me.Cmd4.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd4.CausesValidation = False
        Me.Cmd4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd4.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd4.ForeColor = System.Drawing.Color.White
        Me.Cmd4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd4.Location = New System.Drawing.Point(141, 14)
        Me.Cmd4.Name = "Cmd4"
        Me.Cmd4.Size = New System.Drawing.Size(44, 42)
        Me.Cmd4.TabIndex = 63
        Me.Cmd4.TabStop = False
        Me.Cmd4.Text = "4"
        Me.Cmd4.UseVisualStyleBackColor = False
        '
        'Cmd3
        '
        Me.Cmd3.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd3.CausesValidation = False
        Me.Cmd3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd3.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd3.ForeColor = System.Drawing.Color.White
        Me.Cmd3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd3.Location = New System.Drawing.Point(95, 14)
        Me.Cmd3.Name = "Cmd3"
        Me.Cmd3.Size = New System.Drawing.Size(44, 42)
        Me.Cmd3.TabIndex = 62
        Me.Cmd3.TabStop = False
        Me.Cmd3.Text = "3"
        Me.Cmd3.UseVisualStyleBackColor = False
        '
        'Cmd2
        '
        Me.Cmd2.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd2.CausesValidation = False
        Me.Cmd2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd2.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd2.ForeColor = System.Drawing.Color.White
        Me.Cmd2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd2.Location = New System.Drawing.Point(50, 14)
        Me.Cmd2.Name = "Cmd2"
        Me.Cmd2.Size = New System.Drawing.Size(44, 42)
        Me.Cmd2.TabIndex = 61
        Me.Cmd2.TabStop = False
        Me.Cmd2.Text = "2"
        Me.Cmd2.UseVisualStyleBackColor = False
        '
        'Cmd1
        '
        Me.Cmd1.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd1.CausesValidation = False
        Me.Cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd1.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1.ForeColor = System.Drawing.Color.White
        Me.Cmd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd1.Location = New System.Drawing.Point(6, 14)
        Me.Cmd1.Name = "Cmd1"
        Me.Cmd1.Size = New System.Drawing.Size(44, 42)
        Me.Cmd1.TabIndex = 60
        Me.Cmd1.TabStop = False
        Me.Cmd1.Text = "1"
        Me.Cmd1.UseVisualStyleBackColor = False
        '
        'FrSrpay
        '
        Me.FrSrpay.BackColor = System.Drawing.Color.Transparent
        Me.FrSrpay.Controls.Add(Me.CmdSrpayExit)
        Me.FrSrpay.Controls.Add(Me.CmdSrpayPrint)
        Me.FrSrpay.Controls.Add(Me.TxtSrpaycardno)
        Me.FrSrpay.Location = New System.Drawing.Point(378, 239)
        Me.FrSrpay.Name = "FrSrpay"
        Me.FrSrpay.Size = New System.Drawing.Size(253, 141)
        Me.FrSrpay.TabIndex = 95
        Me.FrSrpay.TabStop = False
        Me.FrSrpay.Text = "Scan/Return No."
        Me.FrSrpay.Visible = False
        '
        'CmdSrpayExit
        '
        Me.CmdSrpayExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSrpayExit.CausesValidation = False
        Me.CmdSrpayExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrpayExit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSrpayExit.Image = CType(resources.GetObject("CmdSrpayExit.Image"), System.Drawing.Image)
        Me.CmdSrpayExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSrpayExit.Location = New System.Drawing.Point(127, 85)
        Me.CmdSrpayExit.Name = "CmdSrpayExit"
        Me.CmdSrpayExit.Size = New System.Drawing.Size(74, 32)
        Me.CmdSrpayExit.TabIndex = 98
        Me.CmdSrpayExit.TabStop = False
        Me.CmdSrpayExit.Text = "&Close"
        Me.CmdSrpayExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSrpayExit.UseVisualStyleBackColor = False
        '
        'CmdSrpayPrint
        '
        Me.CmdSrpayPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSrpayPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrpayPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSrpayPrint.Image = CType(resources.GetObject("CmdSrpayPrint.Image"), System.Drawing.Image)
        Me.CmdSrpayPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSrpayPrint.Location = New System.Drawing.Point(48, 85)
        Me.CmdSrpayPrint.Name = "CmdSrpayPrint"
        Me.CmdSrpayPrint.Size = New System.Drawing.Size(74, 32)
        Me.CmdSrpayPrint.TabIndex = 97
        Me.CmdSrpayPrint.Text = "Print"
        Me.CmdSrpayPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSrpayPrint.UseVisualStyleBackColor = False
        '
        'TxtSrpaycardno
        '
        Me.TxtSrpaycardno.BackColor = System.Drawing.Color.White
        Me.TxtSrpaycardno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrpaycardno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSrpaycardno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSrpaycardno.Location = New System.Drawing.Point(39, 41)
        Me.TxtSrpaycardno.MaxLength = 0
        Me.TxtSrpaycardno.Name = "TxtSrpaycardno"
        Me.TxtSrpaycardno.Size = New System.Drawing.Size(148, 27)
        Me.TxtSrpaycardno.TabIndex = 96
        '
        'ListHold
        '
        Me.ListHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListHold.ForeColor = System.Drawing.Color.Firebrick
        Me.ListHold.FormattingEnabled = True
        Me.ListHold.ItemHeight = 20
        Me.ListHold.Location = New System.Drawing.Point(935, 182)
        Me.ListHold.Name = "ListHold"
        Me.ListHold.Size = New System.Drawing.Size(136, 224)
        Me.ListHold.TabIndex = 142
        Me.ListHold.Visible = False
        '
        'AltGrid
        '
        Me.AltGrid.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AltGrid.BackColor2 = System.Drawing.Color.White
        Me.AltGrid.BorderBottom = System.Drawing.Color.Black
        Me.AltGrid.BorderLeft = System.Drawing.Color.Black
        Me.AltGrid.BorderRight = System.Drawing.Color.Black
        Me.AltGrid.BorderTop = System.Drawing.Color.Black
        Me.AltGrid.Controls.Add(Me.DgvItem)
        Me.AltGrid.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AltGrid.Location = New System.Drawing.Point(0, 163)
        Me.AltGrid.Name = "AltGrid"
        Me.AltGrid.Size = New System.Drawing.Size(1126, 312)
        Me.AltGrid.TabIndex = 15
        '
        'DgvItem
        '
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle34
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        Me.DgvItem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvItem.Location = New System.Drawing.Point(5, 2)
        Me.DgvItem.Name = "DgvItem"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.DgvItem.RowHeadersVisible = False
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvItem.Size = New System.Drawing.Size(1114, 306)
        Me.DgvItem.TabIndex = 15
        '
        'AlteaPanel2
        '
        Me.AlteaPanel2.BackColor = System.Drawing.Color.LightPink
        Me.AlteaPanel2.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel2.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel2.BorderRight = System.Drawing.Color.Gold
        Me.AlteaPanel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.AlteaPanel2.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel2.Controls.Add(Me.Altbot)
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(-6, 331)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(1132, 249)
        Me.AlteaPanel2.TabIndex = 2
        '
        'Altbot
        '
        Me.Altbot.BackColor = System.Drawing.Color.Transparent
        Me.Altbot.Controls.Add(Me.BtnUpdate)
        Me.Altbot.Controls.Add(Me.Btnsave)
        Me.Altbot.Controls.Add(Me.ChkPrint)
        Me.Altbot.Controls.Add(Me.LblDnet)
        Me.Altbot.Controls.Add(Me.Lbl)
        Me.Altbot.Controls.Add(Me.LblTax)
        Me.Altbot.Controls.Add(Me.BtnCancel)
        Me.Altbot.Controls.Add(Me.BtnCopy)
        Me.Altbot.Controls.Add(Me.btnexit)
        Me.Altbot.Controls.Add(Me.BtnPrint)
        Me.Altbot.Controls.Add(Me.Label11)
        Me.Altbot.Controls.Add(Me.LblNet)
        Me.Altbot.Controls.Add(Me.Label12)
        Me.Altbot.Controls.Add(Me.LblDis)
        Me.Altbot.Controls.Add(Me.Label3)
        Me.Altbot.Controls.Add(Me.LblTot)
        Me.Altbot.Controls.Add(Me.LblError)
        Me.Altbot.Location = New System.Drawing.Point(3, 142)
        Me.Altbot.Name = "Altbot"
        Me.Altbot.Size = New System.Drawing.Size(1124, 116)
        Me.Altbot.TabIndex = 20
        Me.Altbot.TabStop = False
        '
        'BtnUpdate
        '
        Me.BtnUpdate.BackColor = System.Drawing.Color.Pink
        Me.BtnUpdate.CausesValidation = False
        Me.BtnUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdate.ForeColor = System.Drawing.Color.Firebrick
        Me.BtnUpdate.Image = CType(resources.GetObject("BtnUpdate.Image"), System.Drawing.Image)
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUpdate.Location = New System.Drawing.Point(184, 49)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(85, 56)
        Me.BtnUpdate.TabIndex = 143
        Me.BtnUpdate.TabStop = False
        Me.BtnUpdate.Text = "F6 &Recall"
        Me.BtnUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUpdate.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.Pink
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.Firebrick
        Me.Btnsave.Image = CType(resources.GetObject("Btnsave.Image"), System.Drawing.Image)
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btnsave.Location = New System.Drawing.Point(97, 49)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 56)
        Me.Btnsave.TabIndex = 142
        Me.Btnsave.TabStop = False
        Me.Btnsave.Text = "F4 &Hold"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'ChkPrint
        '
        Me.ChkPrint.AutoSize = True
        Me.ChkPrint.Location = New System.Drawing.Point(917, 85)
        Me.ChkPrint.Name = "ChkPrint"
        Me.ChkPrint.Size = New System.Drawing.Size(47, 17)
        Me.ChkPrint.TabIndex = 141
        Me.ChkPrint.Text = "Print"
        Me.ChkPrint.UseVisualStyleBackColor = True
        '
        'LblDnet
        '
        Me.LblDnet.AutoSize = True
        Me.LblDnet.BackColor = System.Drawing.Color.Transparent
        Me.LblDnet.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDnet.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblDnet.Location = New System.Drawing.Point(929, 52)
        Me.LblDnet.Name = "LblDnet"
        Me.LblDnet.Size = New System.Drawing.Size(0, 37)
        Me.LblDnet.TabIndex = 140
        Me.LblDnet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl
        '
        Me.Lbl.AutoSize = True
        Me.Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Lbl.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl.ForeColor = System.Drawing.Color.DimGray
        Me.Lbl.Location = New System.Drawing.Point(520, 19)
        Me.Lbl.Name = "Lbl"
        Me.Lbl.Size = New System.Drawing.Size(24, 15)
        Me.Lbl.TabIndex = 125
        Me.Lbl.Text = "Tax"
        Me.Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTax
        '
        Me.LblTax.BackColor = System.Drawing.Color.White
        Me.LblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTax.Location = New System.Drawing.Point(553, 15)
        Me.LblTax.Name = "LblTax"
        Me.LblTax.Size = New System.Drawing.Size(186, 22)
        Me.LblTax.TabIndex = 124
        Me.LblTax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Pink
        Me.BtnCancel.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.Firebrick
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancel.Location = New System.Drawing.Point(275, 51)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 56)
        Me.BtnCancel.TabIndex = 115
        Me.BtnCancel.TabStop = False
        Me.BtnCancel.Text = "Canc&el"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnCopy
        '
        Me.BtnCopy.BackColor = System.Drawing.Color.Pink
        Me.BtnCopy.CausesValidation = False
        Me.BtnCopy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopy.ForeColor = System.Drawing.Color.Firebrick
        Me.BtnCopy.Image = CType(resources.GetObject("BtnCopy.Image"), System.Drawing.Image)
        Me.BtnCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCopy.Location = New System.Drawing.Point(6, 50)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(85, 56)
        Me.BtnCopy.TabIndex = 112
        Me.BtnCopy.TabStop = False
        Me.BtnCopy.Text = "Cop&y"
        Me.BtnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCopy.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.Pink
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.Firebrick
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnexit.Location = New System.Drawing.Point(454, 50)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 108
        Me.btnexit.TabStop = False
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.Pink
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.Firebrick
        Me.BtnPrint.Image = Global.BrideMex.My.Resources.Resources.PRINTFLD
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrint.Location = New System.Drawing.Point(363, 51)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 56)
        Me.BtnPrint.TabIndex = 106
        Me.BtnPrint.TabStop = False
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(893, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 15)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "NET"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNet
        '
        Me.LblNet.BackColor = System.Drawing.Color.White
        Me.LblNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNet.Location = New System.Drawing.Point(932, 15)
        Me.LblNet.Name = "LblNet"
        Me.LblNet.Size = New System.Drawing.Size(186, 22)
        Me.LblNet.TabIndex = 100
        Me.LblNet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(255, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 15)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "Discount"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDis
        '
        Me.LblDis.BackColor = System.Drawing.Color.White
        Me.LblDis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDis.Location = New System.Drawing.Point(318, 15)
        Me.LblDis.Name = "LblDis"
        Me.LblDis.Size = New System.Drawing.Size(186, 22)
        Me.LblDis.TabIndex = 98
        Me.LblDis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(18, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 97
        Me.Label3.Text = "Total"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTot
        '
        Me.LblTot.BackColor = System.Drawing.Color.White
        Me.LblTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTot.Location = New System.Drawing.Point(60, 15)
        Me.LblTot.Name = "LblTot"
        Me.LblTot.Size = New System.Drawing.Size(186, 22)
        Me.LblTot.TabIndex = 96
        Me.LblTot.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        'AltTop
        '
        Me.AltTop.BackColor = System.Drawing.Color.LightPink
        Me.AltTop.BackColor2 = System.Drawing.Color.White
        Me.AltTop.BorderBottom = System.Drawing.Color.Black
        Me.AltTop.BorderLeft = System.Drawing.Color.Black
        Me.AltTop.BorderRight = System.Drawing.Color.Gold
        Me.AltTop.BorderTop = System.Drawing.Color.Black
        Me.AltTop.Controls.Add(Me.Label36)
        Me.AltTop.Controls.Add(Me.Label35)
        Me.AltTop.Controls.Add(Me.Txtamt)
        Me.AltTop.Controls.Add(Me.TxtTax)
        Me.AltTop.Controls.Add(Me.Label34)
        Me.AltTop.Controls.Add(Me.TxtIdisper)
        Me.AltTop.Controls.Add(Me.Label33)
        Me.AltTop.Controls.Add(Me.TxtMrp)
        Me.AltTop.Controls.Add(Me.Label29)
        Me.AltTop.Controls.Add(Me.Label27)
        Me.AltTop.Controls.Add(Me.Label26)
        Me.AltTop.Controls.Add(Me.LblSlno)
        Me.AltTop.Controls.Add(Me.TxtFrq)
        Me.AltTop.Controls.Add(Me.Label25)
        Me.AltTop.Controls.Add(Me.Label23)
        Me.AltTop.Controls.Add(Me.AltPayment)
        Me.AltTop.Controls.Add(Me.Label21)
        Me.AltTop.Controls.Add(Me.TxtDes)
        Me.AltTop.Controls.Add(Me.TxtRate)
        Me.AltTop.Controls.Add(Me.ChkWeight)
        Me.AltTop.Controls.Add(Me.TxtQty)
        Me.AltTop.Controls.Add(Me.Label1)
        Me.AltTop.Controls.Add(Me.TxtPc)
        Me.AltTop.Controls.Add(Me.lblpc)
        Me.AltTop.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.AltTop.Location = New System.Drawing.Point(-1, 0)
        Me.AltTop.Name = "AltTop"
        Me.AltTop.Size = New System.Drawing.Size(1127, 217)
        Me.AltTop.TabIndex = 0
        Me.AltTop.TabStop = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.SteelBlue
        Me.Label36.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(987, 165)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(108, 19)
        Me.Label36.TabIndex = 168
        Me.Label36.Text = "Amount"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label36.Visible = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.SteelBlue
        Me.Label35.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(910, 165)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 19)
        Me.Label35.TabIndex = 167
        Me.Label35.Text = "Tax"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Visible = False
        '
        'Txtamt
        '
        Me.Txtamt.BackColor = System.Drawing.Color.White
        Me.Txtamt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtamt.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Txtamt.Location = New System.Drawing.Point(986, 187)
        Me.Txtamt.MaxLength = 0
        Me.Txtamt.Name = "Txtamt"
        Me.Txtamt.ReadOnly = True
        Me.Txtamt.Size = New System.Drawing.Size(109, 27)
        Me.Txtamt.TabIndex = 166
        Me.Txtamt.TabStop = False
        Me.Txtamt.Visible = False
        '
        'TxtTax
        '
        Me.TxtTax.BackColor = System.Drawing.Color.White
        Me.TxtTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTax.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTax.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtTax.Location = New System.Drawing.Point(906, 187)
        Me.TxtTax.MaxLength = 0
        Me.TxtTax.Name = "TxtTax"
        Me.TxtTax.ReadOnly = True
        Me.TxtTax.Size = New System.Drawing.Size(79, 27)
        Me.TxtTax.TabIndex = 165
        Me.TxtTax.TabStop = False
        Me.TxtTax.Visible = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.SteelBlue
        Me.Label34.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(834, 165)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 19)
        Me.Label34.TabIndex = 164
        Me.Label34.Text = "Dis%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Visible = False
        '
        'TxtIdisper
        '
        Me.TxtIdisper.BackColor = System.Drawing.Color.White
        Me.TxtIdisper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIdisper.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIdisper.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtIdisper.Location = New System.Drawing.Point(831, 186)
        Me.TxtIdisper.MaxLength = 0
        Me.TxtIdisper.Name = "TxtIdisper"
        Me.TxtIdisper.ReadOnly = True
        Me.TxtIdisper.Size = New System.Drawing.Size(73, 27)
        Me.TxtIdisper.TabIndex = 163
        Me.TxtIdisper.TabStop = False
        Me.TxtIdisper.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.SteelBlue
        Me.Label33.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(759, 165)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 19)
        Me.Label33.TabIndex = 162
        Me.Label33.Text = "M.R.P"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Visible = False
        '
        'TxtMrp
        '
        Me.TxtMrp.BackColor = System.Drawing.Color.White
        Me.TxtMrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMrp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMrp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtMrp.Location = New System.Drawing.Point(754, 186)
        Me.TxtMrp.MaxLength = 0
        Me.TxtMrp.Name = "TxtMrp"
        Me.TxtMrp.ReadOnly = True
        Me.TxtMrp.Size = New System.Drawing.Size(76, 27)
        Me.TxtMrp.TabIndex = 161
        Me.TxtMrp.TabStop = False
        Me.TxtMrp.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.SteelBlue
        Me.Label29.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(681, 165)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(74, 19)
        Me.Label29.TabIndex = 159
        Me.Label29.Text = "Rate"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Visible = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.SteelBlue
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(602, 165)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 19)
        Me.Label27.TabIndex = 158
        Me.Label27.Text = "Free"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.SteelBlue
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(11, 165)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 19)
        Me.Label26.TabIndex = 157
        Me.Label26.Text = "Sn"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label26.Visible = False
        '
        'LblSlno
        '
        Me.LblSlno.BackColor = System.Drawing.Color.AliceBlue
        Me.LblSlno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSlno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSlno.Location = New System.Drawing.Point(11, 187)
        Me.LblSlno.Name = "LblSlno"
        Me.LblSlno.Size = New System.Drawing.Size(44, 25)
        Me.LblSlno.TabIndex = 156
        Me.LblSlno.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblSlno.Visible = False
        '
        'TxtFrq
        '
        Me.TxtFrq.BackColor = System.Drawing.Color.White
        Me.TxtFrq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFrq.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrq.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtFrq.Location = New System.Drawing.Point(596, 187)
        Me.TxtFrq.MaxLength = 0
        Me.TxtFrq.Name = "TxtFrq"
        Me.TxtFrq.Size = New System.Drawing.Size(77, 27)
        Me.TxtFrq.TabIndex = 5
        Me.TxtFrq.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.SteelBlue
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(518, 165)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 19)
        Me.Label25.TabIndex = 154
        Me.Label25.Text = "Qty"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.SteelBlue
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(192, 165)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(323, 19)
        Me.Label23.TabIndex = 153
        Me.Label23.Text = "Product"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Visible = False
        '
        'AltPayment
        '
        Me.AltPayment.BackColor = System.Drawing.Color.LightPink
        Me.AltPayment.BackColor2 = System.Drawing.Color.White
        Me.AltPayment.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderRight = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderTop = System.Drawing.Color.GreenYellow
        Me.AltPayment.Controls.Add(Me.PictureBox1)
        Me.AltPayment.Controls.Add(Me.FraPartCash)
        Me.AltPayment.Controls.Add(Me.BtnPayexit)
        Me.AltPayment.Controls.Add(Me.FraCredit)
        Me.AltPayment.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AltPayment.Location = New System.Drawing.Point(10, 3)
        Me.AltPayment.Name = "AltPayment"
        Me.AltPayment.Size = New System.Drawing.Size(1114, 162)
        Me.AltPayment.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1057, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 171
        Me.PictureBox1.TabStop = False
        '
        'FraPartCash
        '
        Me.FraPartCash.BackColor = System.Drawing.Color.Transparent
        Me.FraPartCash.Controls.Add(Me.Label32)
        Me.FraPartCash.Controls.Add(Me.TxtCashPartpay)
        Me.FraPartCash.Controls.Add(Me.LblCacopayCap)
        Me.FraPartCash.Controls.Add(Me.TxtCoCashPer)
        Me.FraPartCash.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraPartCash.Location = New System.Drawing.Point(450, 213)
        Me.FraPartCash.Name = "FraPartCash"
        Me.FraPartCash.Size = New System.Drawing.Size(417, 110)
        Me.FraPartCash.TabIndex = 123
        Me.FraPartCash.TabStop = False
        Me.FraPartCash.Text = "Part Cash"
        Me.FraPartCash.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(19, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 19)
        Me.Label32.TabIndex = 148
        Me.Label32.Text = "Amount"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCashPartpay
        '
        Me.TxtCashPartpay.BackColor = System.Drawing.Color.White
        Me.TxtCashPartpay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCashPartpay.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCashPartpay.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtCashPartpay.Location = New System.Drawing.Point(90, 58)
        Me.TxtCashPartpay.MaxLength = 0
        Me.TxtCashPartpay.Name = "TxtCashPartpay"
        Me.TxtCashPartpay.Size = New System.Drawing.Size(127, 27)
        Me.TxtCashPartpay.TabIndex = 61
        '
        'LblCacopayCap
        '
        Me.LblCacopayCap.AutoSize = True
        Me.LblCacopayCap.BackColor = System.Drawing.Color.Transparent
        Me.LblCacopayCap.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCacopayCap.ForeColor = System.Drawing.Color.DimGray
        Me.LblCacopayCap.Location = New System.Drawing.Point(17, 27)
        Me.LblCacopayCap.Name = "LblCacopayCap"
        Me.LblCacopayCap.Size = New System.Drawing.Size(67, 19)
        Me.LblCacopayCap.TabIndex = 146
        Me.LblCacopayCap.Text = "Co Pay%"
        Me.LblCacopayCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCacopayCap.Visible = False
        '
        'TxtCoCashPer
        '
        Me.TxtCoCashPer.BackColor = System.Drawing.Color.White
        Me.TxtCoCashPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCoCashPer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCoCashPer.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtCoCashPer.Location = New System.Drawing.Point(90, 25)
        Me.TxtCoCashPer.MaxLength = 0
        Me.TxtCoCashPer.Name = "TxtCoCashPer"
        Me.TxtCoCashPer.Size = New System.Drawing.Size(75, 27)
        Me.TxtCoCashPer.TabIndex = 60
        Me.TxtCoCashPer.Visible = False
        '
        'BtnPayexit
        '
        Me.BtnPayexit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPayexit.CausesValidation = False
        Me.BtnPayexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPayexit.ForeColor = System.Drawing.Color.DarkRed
        Me.BtnPayexit.Image = CType(resources.GetObject("BtnPayexit.Image"), System.Drawing.Image)
        Me.BtnPayexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPayexit.Location = New System.Drawing.Point(190, 215)
        Me.BtnPayexit.Name = "BtnPayexit"
        Me.BtnPayexit.Size = New System.Drawing.Size(69, 48)
        Me.BtnPayexit.TabIndex = 59
        Me.BtnPayexit.TabStop = False
        Me.BtnPayexit.Text = "&Close"
        Me.BtnPayexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPayexit.UseVisualStyleBackColor = False
        Me.BtnPayexit.Visible = False
        '
        'FraCredit
        '
        Me.FraCredit.BackColor = System.Drawing.Color.Transparent
        Me.FraCredit.Controls.Add(Me.ChkTax)
        Me.FraCredit.Controls.Add(Me.Label10)
        Me.FraCredit.Controls.Add(Me.DtpBdt)
        Me.FraCredit.Controls.Add(Me.TxtBillno)
        Me.FraCredit.Controls.Add(Me.Label2)
        Me.FraCredit.Controls.Add(Me.CmbRtyp)
        Me.FraCredit.Controls.Add(Me.LblRc)
        Me.FraCredit.Controls.Add(Me.Label19)
        Me.FraCredit.Controls.Add(Me.TxtRc)
        Me.FraCredit.Controls.Add(Me.Label16)
        Me.FraCredit.Controls.Add(Me.TxtMob)
        Me.FraCredit.Controls.Add(Me.Label8)
        Me.FraCredit.Controls.Add(Me.LblCrcode)
        Me.FraCredit.Controls.Add(Me.BtnSearch)
        Me.FraCredit.Controls.Add(Me.Label31)
        Me.FraCredit.Controls.Add(Me.TxtCrCode)
        Me.FraCredit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraCredit.Location = New System.Drawing.Point(5, 3)
        Me.FraCredit.Name = "FraCredit"
        Me.FraCredit.Size = New System.Drawing.Size(1109, 154)
        Me.FraCredit.TabIndex = 0
        Me.FraCredit.TabStop = False
        Me.FraCredit.Text = "Customer Detail"
        '
        'CmbRtyp
        '
        Me.CmbRtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRtyp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRtyp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbRtyp.FormattingEnabled = True
        Me.CmbRtyp.Items.AddRange(New Object() {"Retail", "Wholesale", "Contract"})
        Me.CmbRtyp.Location = New System.Drawing.Point(225, 58)
        Me.CmbRtyp.Name = "CmbRtyp"
        Me.CmbRtyp.Size = New System.Drawing.Size(162, 27)
        Me.CmbRtyp.TabIndex = 2
        '
        'LblRc
        '
        Me.LblRc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblRc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblRc.Location = New System.Drawing.Point(169, 122)
        Me.LblRc.Name = "LblRc"
        Me.LblRc.Size = New System.Drawing.Size(203, 26)
        Me.LblRc.TabIndex = 149
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(8, 124)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 19)
        Me.Label19.TabIndex = 148
        Me.Label19.Text = "Rep"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRc
        '
        Me.TxtRc.BackColor = System.Drawing.Color.White
        Me.TxtRc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRc.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRc.HideSelection = False
        Me.TxtRc.Location = New System.Drawing.Point(55, 122)
        Me.TxtRc.MaxLength = 15
        Me.TxtRc.Name = "TxtRc"
        Me.TxtRc.Size = New System.Drawing.Size(111, 27)
        Me.TxtRc.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(2, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 19)
        Me.Label16.TabIndex = 147
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMob
        '
        Me.TxtMob.BackColor = System.Drawing.Color.White
        Me.TxtMob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMob.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMob.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtMob.HideSelection = False
        Me.TxtMob.Location = New System.Drawing.Point(59, 22)
        Me.TxtMob.MaxLength = 20
        Me.TxtMob.Name = "TxtMob"
        Me.TxtMob.Size = New System.Drawing.Size(164, 27)
        Me.TxtMob.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 19)
        Me.Label8.TabIndex = 145
        Me.Label8.Text = "Mobile"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCrcode
        '
        Me.LblCrcode.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCrcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCrcode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCrcode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCrcode.Location = New System.Drawing.Point(54, 89)
        Me.LblCrcode.Name = "LblCrcode"
        Me.LblCrcode.Size = New System.Drawing.Size(318, 26)
        Me.LblCrcode.TabIndex = 144
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnSearch.CausesValidation = False
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = CType(resources.GetObject("BtnSearch.Image"), System.Drawing.Image)
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.Location = New System.Drawing.Point(54, 61)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnSearch.TabIndex = 143
        Me.BtnSearch.TabStop = False
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(6, 61)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 19)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "Code"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCrCode
        '
        Me.TxtCrCode.BackColor = System.Drawing.Color.White
        Me.TxtCrCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCrCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCrCode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtCrCode.Location = New System.Drawing.Point(92, 59)
        Me.TxtCrCode.MaxLength = 15
        Me.TxtCrCode.Name = "TxtCrCode"
        Me.TxtCrCode.Size = New System.Drawing.Size(127, 27)
        Me.TxtCrCode.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(223, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 19)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "Description"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Visible = False
        '
        'TxtDes
        '
        Me.TxtDes.BackColor = System.Drawing.Color.White
        Me.TxtDes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDes.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDes.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtDes.Location = New System.Drawing.Point(317, 43)
        Me.TxtDes.MaxLength = 25
        Me.TxtDes.Name = "TxtDes"
        Me.TxtDes.Size = New System.Drawing.Size(318, 27)
        Me.TxtDes.TabIndex = 1
        Me.TxtDes.Visible = False
        '
        'TxtRate
        '
        Me.TxtRate.BackColor = System.Drawing.Color.White
        Me.TxtRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRate.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtRate.Location = New System.Drawing.Point(674, 187)
        Me.TxtRate.MaxLength = 0
        Me.TxtRate.Name = "TxtRate"
        Me.TxtRate.Size = New System.Drawing.Size(79, 27)
        Me.TxtRate.TabIndex = 3
        Me.TxtRate.Visible = False
        '
        'ChkWeight
        '
        Me.ChkWeight.AutoSize = True
        Me.ChkWeight.BackColor = System.Drawing.Color.Transparent
        Me.ChkWeight.CausesValidation = False
        Me.ChkWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.ChkWeight.Location = New System.Drawing.Point(643, 17)
        Me.ChkWeight.Name = "ChkWeight"
        Me.ChkWeight.Size = New System.Drawing.Size(42, 17)
        Me.ChkWeight.TabIndex = 148
        Me.ChkWeight.TabStop = False
        Me.ChkWeight.Text = "Qty"
        Me.ChkWeight.UseVisualStyleBackColor = False
        Me.ChkWeight.Visible = False
        '
        'TxtQty
        '
        Me.TxtQty.BackColor = System.Drawing.Color.White
        Me.TxtQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtQty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQty.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtQty.Location = New System.Drawing.Point(515, 187)
        Me.TxtQty.MaxLength = 0
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.Size = New System.Drawing.Size(81, 27)
        Me.TxtQty.TabIndex = 4
        Me.TxtQty.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(57, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 19)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "Code"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'TxtPc
        '
        Me.TxtPc.BackColor = System.Drawing.Color.White
        Me.TxtPc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtPc.Location = New System.Drawing.Point(57, 187)
        Me.TxtPc.MaxLength = 0
        Me.TxtPc.Name = "TxtPc"
        Me.TxtPc.Size = New System.Drawing.Size(133, 27)
        Me.TxtPc.TabIndex = 3
        Me.TxtPc.Text = "123456789012345"
        Me.TxtPc.Visible = False
        '
        'lblpc
        '
        Me.lblpc.BackColor = System.Drawing.Color.White
        Me.lblpc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblpc.Location = New System.Drawing.Point(192, 187)
        Me.lblpc.Name = "lblpc"
        Me.lblpc.Size = New System.Drawing.Size(323, 27)
        Me.lblpc.TabIndex = 37
        Me.lblpc.Visible = False
        '
        'TxtBillno
        '
        Me.TxtBillno.BackColor = System.Drawing.Color.White
        Me.TxtBillno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBillno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBillno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtBillno.HideSelection = False
        Me.TxtBillno.Location = New System.Drawing.Point(485, 58)
        Me.TxtBillno.MaxLength = 20
        Me.TxtBillno.Name = "TxtBillno"
        Me.TxtBillno.Size = New System.Drawing.Size(164, 27)
        Me.TxtBillno.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(400, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 19)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "Bill Ref.No."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(408, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 19)
        Me.Label10.TabIndex = 154
        Me.Label10.Text = "Bill Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpBdt
        '
        Me.DtpBdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpBdt.Location = New System.Drawing.Point(487, 89)
        Me.DtpBdt.Name = "DtpBdt"
        Me.DtpBdt.Size = New System.Drawing.Size(98, 27)
        Me.DtpBdt.TabIndex = 4
        '
        'ChkTax
        '
        Me.ChkTax.AutoSize = True
        Me.ChkTax.Location = New System.Drawing.Point(485, 125)
        Me.ChkTax.Name = "ChkTax"
        Me.ChkTax.Size = New System.Drawing.Size(50, 23)
        Me.ChkTax.TabIndex = 6
        Me.ChkTax.Text = "Tax"
        Me.ChkTax.UseVisualStyleBackColor = True
        '
        'SalesReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightPink
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1126, 588)
        Me.Controls.Add(Me.ListHold)
        Me.Controls.Add(Me.GrpCopy)
        Me.Controls.Add(Me.GrpCancel)
        Me.Controls.Add(Me.FrSrpay)
        Me.Controls.Add(Me.FraStock)
        Me.Controls.Add(Me.AltGrid)
        Me.Controls.Add(Me.FraKey)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AltTop)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "SalesReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Return"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraStock.ResumeLayout(False)
        Me.FraStock.PerformLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCancel.ResumeLayout(False)
        Me.GrpCancel.PerformLayout()
        Me.GrpCopy.ResumeLayout(False)
        Me.GrpCopy.PerformLayout()
        Me.FraKey.ResumeLayout(False)
        Me.FraAlpha.ResumeLayout(False)
        Me.FrSrpay.ResumeLayout(False)
        Me.FrSrpay.PerformLayout()
        Me.AltGrid.ResumeLayout(False)
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.Altbot.ResumeLayout(False)
        Me.Altbot.PerformLayout()
        Me.AltTop.ResumeLayout(False)
        Me.AltTop.PerformLayout()
        Me.AltPayment.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraPartCash.ResumeLayout(False)
        Me.FraPartCash.PerformLayout()
        Me.FraCredit.ResumeLayout(False)
        Me.FraCredit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
