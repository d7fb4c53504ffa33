Partial Class GRct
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.FraAc = New System.Windows.Forms.GroupBox()
        Me.AcGrid = New System.Windows.Forms.DataGridView()
        Me.FraBarcode = New System.Windows.Forms.GroupBox()
        Me.ChkMrp = New System.Windows.Forms.CheckBox()
        Me.DgBarcode = New System.Windows.Forms.DataGridView()
        Me.BtnBarclose = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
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
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblCoin = New System.Windows.Forms.Label()
        Me.TxtExpPer = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtExp = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LblActot = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblTax = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtLess = New System.Windows.Forms.TextBox()
        Me.TxtAdd = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblNet = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblDis = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTot = New System.Windows.Forms.Label()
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
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ChkAfterdis = New System.Windows.Forms.CheckBox()
        Me.ChkBarcode = New System.Windows.Forms.CheckBox()
        Me.LblGrn = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ChkIncl = New System.Windows.Forms.CheckBox()
        Me.Txtdisper = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ChkShort = New System.Windows.Forms.CheckBox()
        Me.ChkRepl = New System.Windows.Forms.CheckBox()
        Me.ChkFree = New System.Windows.Forms.CheckBox()
        Me.ChkBatch = New System.Windows.Forms.CheckBox()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.CmbRtyp = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtCrp = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtOrdno = New System.Windows.Forms.TextBox()
        Me.DtpBdt = New System.Windows.Forms.DateTimePicker()
        Me.lblSuplier = New System.Windows.Forms.Label()
        Me.txtSupCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBillNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVouNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.LblBranchCap = New System.Windows.Forms.Label()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.FraAcpost = New System.Windows.Forms.GroupBox()
        Me.DgvAcpost = New System.Windows.Forms.DataGridView()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Lblacposttotal = New System.Windows.Forms.Label()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdUexit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LblTxble0 = New System.Windows.Forms.Label()
        Me.LblTxble1 = New System.Windows.Forms.Label()
        Me.LblTxble2 = New System.Windows.Forms.Label()
        Me.LblTxble3 = New System.Windows.Forms.Label()
        Me.LblTxble4 = New System.Windows.Forms.Label()
        Me.LblTotTxble = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LblSgst0 = New System.Windows.Forms.Label()
        Me.LblSgst1 = New System.Windows.Forms.Label()
        Me.LblSgst2 = New System.Windows.Forms.Label()
        Me.LblSgst3 = New System.Windows.Forms.Label()
        Me.LblSgst4 = New System.Windows.Forms.Label()
        Me.LblTotSgst = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.LblCgst0 = New System.Windows.Forms.Label()
        Me.LblCgst1 = New System.Windows.Forms.Label()
        Me.LblCgst2 = New System.Windows.Forms.Label()
        Me.LblCgst3 = New System.Windows.Forms.Label()
        Me.LblCgst4 = New System.Windows.Forms.Label()
        Me.LblTotCgst = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Lbligst0 = New System.Windows.Forms.Label()
        Me.Lbligst1 = New System.Windows.Forms.Label()
        Me.Lbligst2 = New System.Windows.Forms.Label()
        Me.Lbligst3 = New System.Windows.Forms.Label()
        Me.Lbligst4 = New System.Windows.Forms.Label()
        Me.LblTotIgst = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LblCess0 = New System.Windows.Forms.Label()
        Me.LblCess1 = New System.Windows.Forms.Label()
        Me.LblCess2 = New System.Windows.Forms.Label()
        Me.LblCess3 = New System.Windows.Forms.Label()
        Me.LblCess4 = New System.Windows.Forms.Label()
        Me.LblTotCess = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.LblCess20 = New System.Windows.Forms.Label()
        Me.LblCess21 = New System.Windows.Forms.Label()
        Me.LblCess22 = New System.Windows.Forms.Label()
        Me.LblCess23 = New System.Windows.Forms.Label()
        Me.LblCess24 = New System.Windows.Forms.Label()
        Me.LblTotcess2 = New System.Windows.Forms.Label()
        Me.LblQty = New System.Windows.Forms.Label()
        Me.ChkSearch = New System.Windows.Forms.CheckBox()
        Me.CmdScan = New System.Windows.Forms.Button()
        Me.Txtstid = New System.Windows.Forms.TextBox()
        Me.LblTin = New System.Windows.Forms.Label()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraAc.SuspendLayout()
        CType(Me.AcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraBarcode.SuspendLayout()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlpnlStock.SuspendLayout()
        Me.AlteaPanel6.SuspendLayout()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvPack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraAcpost.SuspendLayout()
        CType(Me.DgvAcpost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        'FraAc
        '
        Me.FraAc.BackColor = System.Drawing.Color.Transparent
        Me.FraAc.Controls.Add(Me.AcGrid)
        Me.FraAc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraAc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FraAc.Location = New System.Drawing.Point(15, 403)
        Me.FraAc.Name = "FraAc"
        Me.FraAc.Size = New System.Drawing.Size(710, 145)
        Me.FraAc.TabIndex = 92
        Me.FraAc.TabStop = False
        Me.FraAc.Text = "Adjustements"
        Me.FraAc.Visible = False
        '
        'AcGrid
        '
        Me.AcGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AcGrid.Location = New System.Drawing.Point(5, 22)
        Me.AcGrid.Name = "AcGrid"
        Me.AcGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcGrid.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.AcGrid.Size = New System.Drawing.Size(698, 119)
        Me.AcGrid.TabIndex = 0
        '
        'FraBarcode
        '
        Me.FraBarcode.BackColor = System.Drawing.Color.AliceBlue
        Me.FraBarcode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraBarcode.Controls.Add(Me.ChkMrp)
        Me.FraBarcode.Controls.Add(Me.DgBarcode)
        Me.FraBarcode.Controls.Add(Me.BtnBarclose)
        Me.FraBarcode.Controls.Add(Me.BtnPrint)
        Me.FraBarcode.Location = New System.Drawing.Point(228, 146)
        Me.FraBarcode.Name = "FraBarcode"
        Me.FraBarcode.Size = New System.Drawing.Size(919, 387)
        Me.FraBarcode.TabIndex = 93
        Me.FraBarcode.TabStop = False
        Me.FraBarcode.Visible = False
        '
        'ChkMrp
        '
        Me.ChkMrp.AutoSize = True
        Me.ChkMrp.Location = New System.Drawing.Point(506, 355)
        Me.ChkMrp.Name = "ChkMrp"
        Me.ChkMrp.Size = New System.Drawing.Size(50, 17)
        Me.ChkMrp.TabIndex = 96
        Me.ChkMrp.Text = "MRP"
        Me.ChkMrp.UseVisualStyleBackColor = True
        '
        'DgBarcode
        '
        Me.DgBarcode.AllowUserToAddRows = False
        Me.DgBarcode.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.AliceBlue
        Me.DgBarcode.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DgBarcode.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgBarcode.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DgBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgBarcode.Location = New System.Drawing.Point(6, 14)
        Me.DgBarcode.Name = "DgBarcode"
        Me.DgBarcode.RowHeadersVisible = False
        Me.DgBarcode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgBarcode.Size = New System.Drawing.Size(905, 330)
        Me.DgBarcode.TabIndex = 52
        '
        'BtnBarclose
        '
        Me.BtnBarclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBarclose.CausesValidation = False
        Me.BtnBarclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBarclose.ForeColor = System.Drawing.Color.White
        Me.BtnBarclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBarclose.Location = New System.Drawing.Point(700, 343)
        Me.BtnBarclose.Name = "BtnBarclose"
        Me.BtnBarclose.Size = New System.Drawing.Size(77, 38)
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
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrint.Location = New System.Drawing.Point(617, 343)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(77, 38)
        Me.BtnPrint.TabIndex = 50
        Me.BtnPrint.Text = "Done"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'AlpnlStock
        '
        Me.AlpnlStock.BackColor = System.Drawing.Color.LightYellow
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
        Me.BtnAddcom.Image = My.Resources.Resources.add1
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
        Me.BtnAddsg.Image = My.Resources.Resources.add1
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
        Me.BtnAddGm.Image = My.Resources.Resources.add1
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
        '
        'Btngensrch
        '
        Me.Btngensrch.BackColor = System.Drawing.Color.Transparent
        Me.Btngensrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btngensrch.CausesValidation = False
        Me.Btngensrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btngensrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btngensrch.ForeColor = System.Drawing.Color.White
        Me.Btngensrch.Image = My.Resources.Resources.zoom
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
        Me.BtnCatSearch.Image = My.Resources.Resources.zoom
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
        Me.BtnComSearch.Image = My.Resources.Resources.zoom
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
        Me.BtnSclose.Image = My.Resources.Resources.close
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
        Me.BtnSsave.Image = My.Resources.Resources.save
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
        Me.AlteaPanel6.BackColor = System.Drawing.Color.LightYellow
        Me.AlteaPanel6.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.Controls.Add(Me.Label34)
        Me.AlteaPanel6.Controls.Add(Me.LblCoin)
        Me.AlteaPanel6.Controls.Add(Me.TxtExpPer)
        Me.AlteaPanel6.Controls.Add(Me.Label32)
        Me.AlteaPanel6.Controls.Add(Me.TxtExp)
        Me.AlteaPanel6.Controls.Add(Me.Label31)
        Me.AlteaPanel6.Controls.Add(Me.LblActot)
        Me.AlteaPanel6.Controls.Add(Me.Label2)
        Me.AlteaPanel6.Controls.Add(Me.LblTax)
        Me.AlteaPanel6.Controls.Add(Me.Label16)
        Me.AlteaPanel6.Controls.Add(Me.TxtLess)
        Me.AlteaPanel6.Controls.Add(Me.TxtAdd)
        Me.AlteaPanel6.Controls.Add(Me.Label14)
        Me.AlteaPanel6.Controls.Add(Me.Label11)
        Me.AlteaPanel6.Controls.Add(Me.LblNet)
        Me.AlteaPanel6.Controls.Add(Me.Label12)
        Me.AlteaPanel6.Controls.Add(Me.LblDis)
        Me.AlteaPanel6.Controls.Add(Me.Label3)
        Me.AlteaPanel6.Controls.Add(Me.LblTot)
        Me.AlteaPanel6.Controls.Add(Me.BtnSeRate)
        Me.AlteaPanel6.Controls.Add(Me.BtnReorder)
        Me.AlteaPanel6.Controls.Add(Me.BtnList)
        Me.AlteaPanel6.Controls.Add(Me.BtnUpdate)
        Me.AlteaPanel6.Controls.Add(Me.btnexit)
        Me.AlteaPanel6.Controls.Add(Me.Btnsave)
        Me.AlteaPanel6.Controls.Add(Me.Panel1)
        Me.AlteaPanel6.Controls.Add(Me.Label36)
        Me.AlteaPanel6.Controls.Add(Me.LblQty)
        Me.AlteaPanel6.Controls.Add(Me.ChkSearch)
        Me.AlteaPanel6.Controls.Add(Me.CmdScan)
        Me.AlteaPanel6.Controls.Add(Me.Txtstid)
        Me.AlteaPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel6.Location = New System.Drawing.Point(7, 405)
        Me.AlteaPanel6.Name = "AlteaPanel6"
        Me.AlteaPanel6.Size = New System.Drawing.Size(1255, 190)
        Me.AlteaPanel6.TabIndex = 90
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label34.Location = New System.Drawing.Point(995, 85)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 15)
        Me.Label34.TabIndex = 90
        Me.Label34.Text = "Round Off"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCoin
        '
        Me.LblCoin.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCoin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCoin.Location = New System.Drawing.Point(1061, 80)
        Me.LblCoin.Name = "LblCoin"
        Me.LblCoin.Size = New System.Drawing.Size(186, 22)
        Me.LblCoin.TabIndex = 89
        Me.LblCoin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtExpPer
        '
        Me.TxtExpPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtExpPer.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExpPer.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtExpPer.Location = New System.Drawing.Point(803, 82)
        Me.TxtExpPer.MaxLength = 20
        Me.TxtExpPer.Name = "TxtExpPer"
        Me.TxtExpPer.Size = New System.Drawing.Size(53, 23)
        Me.TxtExpPer.TabIndex = 16
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label32.Location = New System.Drawing.Point(717, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 15)
        Me.Label32.TabIndex = 88
        Me.Label32.Text = "Expense(Cost)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExp
        '
        Me.TxtExp.BackColor = System.Drawing.Color.White
        Me.TxtExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtExp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtExp.Location = New System.Drawing.Point(858, 84)
        Me.TxtExp.MaxLength = 15
        Me.TxtExp.Name = "TxtExp"
        Me.TxtExp.Size = New System.Drawing.Size(130, 22)
        Me.TxtExp.TabIndex = 16
        Me.TxtExp.TabStop = False
        Me.TxtExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label31.Location = New System.Drawing.Point(749, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 15)
        Me.Label31.TabIndex = 86
        Me.Label31.Text = "Adj.Amt"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblActot
        '
        Me.LblActot.BackColor = System.Drawing.Color.AliceBlue
        Me.LblActot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblActot.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblActot.Location = New System.Drawing.Point(803, 52)
        Me.LblActot.Name = "LblActot"
        Me.LblActot.Size = New System.Drawing.Size(186, 22)
        Me.LblActot.TabIndex = 85
        Me.LblActot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(1033, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 15)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Tax"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTax
        '
        Me.LblTax.BackColor = System.Drawing.Color.AliceBlue
        Me.LblTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTax.Location = New System.Drawing.Point(1063, 52)
        Me.LblTax.Name = "LblTax"
        Me.LblTax.Size = New System.Drawing.Size(186, 22)
        Me.LblTax.TabIndex = 83
        Me.LblTax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label16.Location = New System.Drawing.Point(771, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 15)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "Less"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLess
        '
        Me.TxtLess.BackColor = System.Drawing.Color.White
        Me.TxtLess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLess.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLess.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtLess.Location = New System.Drawing.Point(803, 25)
        Me.TxtLess.MaxLength = 0
        Me.TxtLess.Name = "TxtLess"
        Me.TxtLess.Size = New System.Drawing.Size(186, 22)
        Me.TxtLess.TabIndex = 16
        Me.TxtLess.TabStop = False
        Me.TxtLess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtAdd
        '
        Me.TxtAdd.BackColor = System.Drawing.Color.White
        Me.TxtAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAdd.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtAdd.HideSelection = False
        Me.TxtAdd.Location = New System.Drawing.Point(803, 1)
        Me.TxtAdd.MaxLength = 0
        Me.TxtAdd.Name = "TxtAdd"
        Me.TxtAdd.Size = New System.Drawing.Size(186, 22)
        Me.TxtAdd.TabIndex = 16
        Me.TxtAdd.TabStop = False
        Me.TxtAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label14.Location = New System.Drawing.Point(772, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 15)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Add"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(1029, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 15)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "NET"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNet
        '
        Me.LblNet.BackColor = System.Drawing.Color.AliceBlue
        Me.LblNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNet.Location = New System.Drawing.Point(1063, 105)
        Me.LblNet.Name = "LblNet"
        Me.LblNet.Size = New System.Drawing.Size(186, 22)
        Me.LblNet.TabIndex = 77
        Me.LblNet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label12.Location = New System.Drawing.Point(1003, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 15)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Discount"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDis
        '
        Me.LblDis.BackColor = System.Drawing.Color.AliceBlue
        Me.LblDis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDis.Location = New System.Drawing.Point(1063, 25)
        Me.LblDis.Name = "LblDis"
        Me.LblDis.Size = New System.Drawing.Size(186, 22)
        Me.LblDis.TabIndex = 75
        Me.LblDis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(1024, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 15)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Total"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTot
        '
        Me.LblTot.BackColor = System.Drawing.Color.AliceBlue
        Me.LblTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTot.Location = New System.Drawing.Point(1063, 1)
        Me.LblTot.Name = "LblTot"
        Me.LblTot.Size = New System.Drawing.Size(186, 22)
        Me.LblTot.TabIndex = 73
        Me.LblTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnSeRate
        '
        Me.BtnSeRate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSeRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSeRate.ForeColor = System.Drawing.Color.White
        Me.BtnSeRate.Image = My.Resources.Resources.update
        Me.BtnSeRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSeRate.Location = New System.Drawing.Point(768, 149)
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
        Me.BtnReorder.Image = My.Resources.Resources.applications
        Me.BtnReorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReorder.Location = New System.Drawing.Point(859, 147)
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
        Me.BtnList.Image = My.Resources.Resources.check
        Me.BtnList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnList.Location = New System.Drawing.Point(678, 147)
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
        Me.BtnUpdate.Image = My.Resources.Resources.update
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUpdate.Location = New System.Drawing.Point(1055, 147)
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
        Me.btnexit.Image = My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(1148, 147)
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
        Me.Btnsave.Image = My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(962, 147)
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
        Me.AlteaPanel5.Size = New System.Drawing.Size(1268, 293)
        Me.AlteaPanel5.TabIndex = 14
        '
        'DgvItem
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvItem.GridColor = System.Drawing.Color.Gray
        Me.DgvItem.Location = New System.Drawing.Point(5, 8)
        Me.DgvItem.Name = "DgvItem"
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.Size = New System.Drawing.Size(1239, 253)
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
        Me.BtnAdd.Image = My.Resources.Resources.add1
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
        Me.AlteaPanel2.BackColor = System.Drawing.Color.LightYellow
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
        Me.GroupBox2.Controls.Add(Me.ChkAfterdis)
        Me.GroupBox2.Controls.Add(Me.ChkBarcode)
        Me.GroupBox2.Controls.Add(Me.LblGrn)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.ChkIncl)
        Me.GroupBox2.Controls.Add(Me.Txtdisper)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.ChkShort)
        Me.GroupBox2.Controls.Add(Me.ChkRepl)
        Me.GroupBox2.Controls.Add(Me.ChkFree)
        Me.GroupBox2.Controls.Add(Me.ChkBatch)
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.CmbRtyp)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtCrp)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TxtOrdno)
        Me.GroupBox2.Controls.Add(Me.DtpBdt)
        Me.GroupBox2.Controls.Add(Me.lblSuplier)
        Me.GroupBox2.Controls.Add(Me.txtSupCode)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cmbType)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtBillNo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Controls.Add(Me.LblTin)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1246, 82)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label36.Location = New System.Drawing.Point(585, 8)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 15)
        Me.Label36.TabIndex = 97
        Me.Label36.Text = "Total Qty"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkAfterdis
        '
        Me.ChkAfterdis.AutoSize = True
        Me.ChkAfterdis.Location = New System.Drawing.Point(1112, 24)
        Me.ChkAfterdis.Name = "ChkAfterdis"
        Me.ChkAfterdis.Size = New System.Drawing.Size(48, 17)
        Me.ChkAfterdis.TabIndex = 95
        Me.ChkAfterdis.Text = "After"
        Me.ChkAfterdis.UseVisualStyleBackColor = True
        '
        'ChkBarcode
        '
        Me.ChkBarcode.AutoSize = True
        Me.ChkBarcode.Location = New System.Drawing.Point(1003, 59)
        Me.ChkBarcode.Name = "ChkBarcode"
        Me.ChkBarcode.Size = New System.Drawing.Size(66, 17)
        Me.ChkBarcode.TabIndex = 87
        Me.ChkBarcode.Text = "Barcode"
        Me.ChkBarcode.UseVisualStyleBackColor = True
        '
        'LblGrn
        '
        Me.LblGrn.BackColor = System.Drawing.Color.AliceBlue
        Me.LblGrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblGrn.Location = New System.Drawing.Point(1136, 44)
        Me.LblGrn.Name = "LblGrn"
        Me.LblGrn.Size = New System.Drawing.Size(95, 22)
        Me.LblGrn.TabIndex = 94
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(1178, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 15)
        Me.Label35.TabIndex = 93
        Me.Label35.Text = "GRN No."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkIncl
        '
        Me.ChkIncl.AutoSize = True
        Me.ChkIncl.Location = New System.Drawing.Point(1069, 59)
        Me.ChkIncl.Name = "ChkIncl"
        Me.ChkIncl.Size = New System.Drawing.Size(68, 17)
        Me.ChkIncl.TabIndex = 92
        Me.ChkIncl.Text = "Inclusive"
        Me.ChkIncl.UseVisualStyleBackColor = True
        '
        'Txtdisper
        '
        Me.Txtdisper.BackColor = System.Drawing.Color.White
        Me.Txtdisper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtdisper.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtdisper.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Txtdisper.Location = New System.Drawing.Point(1053, 20)
        Me.Txtdisper.MaxLength = 15
        Me.Txtdisper.Name = "Txtdisper"
        Me.Txtdisper.Size = New System.Drawing.Size(53, 22)
        Me.Txtdisper.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(1010, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 15)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "Disc%"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkShort
        '
        Me.ChkShort.AutoSize = True
        Me.ChkShort.Location = New System.Drawing.Point(946, 59)
        Me.ChkShort.Name = "ChkShort"
        Me.ChkShort.Size = New System.Drawing.Size(51, 17)
        Me.ChkShort.TabIndex = 89
        Me.ChkShort.Text = "Short"
        Me.ChkShort.UseVisualStyleBackColor = True
        '
        'ChkRepl
        '
        Me.ChkRepl.AutoSize = True
        Me.ChkRepl.Location = New System.Drawing.Point(890, 61)
        Me.ChkRepl.Name = "ChkRepl"
        Me.ChkRepl.Size = New System.Drawing.Size(48, 17)
        Me.ChkRepl.TabIndex = 88
        Me.ChkRepl.Text = "Repl"
        Me.ChkRepl.UseVisualStyleBackColor = True
        '
        'ChkFree
        '
        Me.ChkFree.AutoSize = True
        Me.ChkFree.Location = New System.Drawing.Point(837, 61)
        Me.ChkFree.Name = "ChkFree"
        Me.ChkFree.Size = New System.Drawing.Size(47, 17)
        Me.ChkFree.TabIndex = 87
        Me.ChkFree.Text = "Free"
        Me.ChkFree.UseVisualStyleBackColor = True
        '
        'ChkBatch
        '
        Me.ChkBatch.AutoSize = True
        Me.ChkBatch.Location = New System.Drawing.Point(777, 62)
        Me.ChkBatch.Name = "ChkBatch"
        Me.ChkBatch.Size = New System.Drawing.Size(54, 17)
        Me.ChkBatch.TabIndex = 86
        Me.ChkBatch.Text = "Batch"
        Me.ChkBatch.UseVisualStyleBackColor = True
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
        'CmbRtyp
        '
        Me.CmbRtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRtyp.FormattingEnabled = True
        Me.CmbRtyp.Items.AddRange(New Object() {"By.Rate*Qty", "Value/Qty"})
        Me.CmbRtyp.Location = New System.Drawing.Point(626, 57)
        Me.CmbRtyp.Name = "CmbRtyp"
        Me.CmbRtyp.Size = New System.Drawing.Size(137, 21)
        Me.CmbRtyp.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(566, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 15)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "Format"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(177, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Bill Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCrp
        '
        Me.TxtCrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCrp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCrp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCrp.Location = New System.Drawing.Point(954, 21)
        Me.TxtCrp.MaxLength = 6
        Me.TxtCrp.Name = "TxtCrp"
        Me.TxtCrp.Size = New System.Drawing.Size(49, 22)
        Me.TxtCrp.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(879, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 15)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Credit Days"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(727, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 15)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "Order No."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Visible = False
        '
        'TxtOrdno
        '
        Me.TxtOrdno.BackColor = System.Drawing.Color.White
        Me.TxtOrdno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOrdno.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOrdno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtOrdno.Location = New System.Drawing.Point(791, 20)
        Me.TxtOrdno.MaxLength = 10
        Me.TxtOrdno.Name = "TxtOrdno"
        Me.TxtOrdno.Size = New System.Drawing.Size(82, 22)
        Me.TxtOrdno.TabIndex = 7
        Me.TxtOrdno.Visible = False
        '
        'DtpBdt
        '
        Me.DtpBdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpBdt.Location = New System.Drawing.Point(235, 51)
        Me.DtpBdt.Name = "DtpBdt"
        Me.DtpBdt.Size = New System.Drawing.Size(98, 20)
        Me.DtpBdt.TabIndex = 3
        '
        'lblSuplier
        '
        Me.lblSuplier.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSuplier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSuplier.Location = New System.Drawing.Point(487, 19)
        Me.lblSuplier.Name = "lblSuplier"
        Me.lblSuplier.Size = New System.Drawing.Size(231, 22)
        Me.lblSuplier.TabIndex = 50
        '
        'txtSupCode
        '
        Me.txtSupCode.BackColor = System.Drawing.Color.White
        Me.txtSupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSupCode.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupCode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtSupCode.Location = New System.Drawing.Point(399, 19)
        Me.txtSupCode.MaxLength = 15
        Me.txtSupCode.Name = "txtSupCode"
        Me.txtSupCode.Size = New System.Drawing.Size(82, 22)
        Me.txtSupCode.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(339, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Supplier :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Credit", "Cash"})
        Me.cmbType.Location = New System.Drawing.Point(399, 55)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(137, 21)
        Me.cmbType.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(339, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 15)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Bill Type :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBillNo
        '
        Me.txtBillNo.BackColor = System.Drawing.Color.White
        Me.txtBillNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillNo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtBillNo.Location = New System.Drawing.Point(221, 19)
        Me.txtBillNo.MaxLength = 25
        Me.txtBillNo.Name = "txtBillNo"
        Me.txtBillNo.Size = New System.Drawing.Size(117, 22)
        Me.txtBillNo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(177, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 15)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Bill No"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.AlteaPanel1.BackColor = System.Drawing.Color.Khaki
        Me.AlteaPanel1.BackColor2 = System.Drawing.Color.Khaki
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
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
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
        Me.Label26.Size = New System.Drawing.Size(217, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Purchase Entry"
        '
        'FraAcpost
        '
        Me.FraAcpost.BackColor = System.Drawing.Color.AliceBlue
        Me.FraAcpost.Controls.Add(Me.DgvAcpost)
        Me.FraAcpost.Controls.Add(Me.Label47)
        Me.FraAcpost.Controls.Add(Me.Lblacposttotal)
        Me.FraAcpost.Controls.Add(Me.CmdOk)
        Me.FraAcpost.Controls.Add(Me.CmdUexit)
        Me.FraAcpost.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraAcpost.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FraAcpost.Location = New System.Drawing.Point(228, 146)
        Me.FraAcpost.Name = "FraAcpost"
        Me.FraAcpost.Size = New System.Drawing.Size(570, 300)
        Me.FraAcpost.TabIndex = 201
        Me.FraAcpost.TabStop = False
        Me.FraAcpost.Text = "Account Posting"
        Me.FraAcpost.Visible = False
        '
        'DgvAcpost
        '
        Me.DgvAcpost.BackgroundColor = System.Drawing.Color.White
        Me.DgvAcpost.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAcpost.Location = New System.Drawing.Point(6, 22)
        Me.DgvAcpost.Name = "DgvAcpost"
        Me.DgvAcpost.Size = New System.Drawing.Size(558, 220)
        Me.DgvAcpost.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(300, 254)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(36, 16)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "Total"
        '
        'Lblacposttotal
        '
        Me.Lblacposttotal.BackColor = System.Drawing.Color.White
        Me.Lblacposttotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblacposttotal.Location = New System.Drawing.Point(342, 250)
        Me.Lblacposttotal.Name = "Lblacposttotal"
        Me.Lblacposttotal.Size = New System.Drawing.Size(140, 22)
        Me.Lblacposttotal.TabIndex = 4
        Me.Lblacposttotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdOk.ForeColor = System.Drawing.Color.White
        Me.CmdOk.Image = My.Resources.Resources.check
        Me.CmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdOk.Location = New System.Drawing.Point(6, 252)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(78, 38)
        Me.CmdOk.TabIndex = 1
        Me.CmdOk.Text = "&Ok"
        Me.CmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdUexit
        '
        Me.CmdUexit.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdUexit.ForeColor = System.Drawing.Color.White
        Me.CmdUexit.Image = My.Resources.Resources.close
        Me.CmdUexit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdUexit.Location = New System.Drawing.Point(90, 252)
        Me.CmdUexit.Name = "CmdUexit"
        Me.CmdUexit.Size = New System.Drawing.Size(78, 38)
        Me.CmdUexit.TabIndex = 2
        Me.CmdUexit.Text = "&Exit"
        Me.CmdUexit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdUexit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.LblTxble0)
        Me.Panel1.Controls.Add(Me.LblTxble1)
        Me.Panel1.Controls.Add(Me.LblTxble2)
        Me.Panel1.Controls.Add(Me.LblTxble3)
        Me.Panel1.Controls.Add(Me.LblTxble4)
        Me.Panel1.Controls.Add(Me.LblTotTxble)
        Me.Panel1.Controls.Add(Me.LblSgst0)
        Me.Panel1.Controls.Add(Me.LblSgst1)
        Me.Panel1.Controls.Add(Me.LblSgst2)
        Me.Panel1.Controls.Add(Me.LblSgst3)
        Me.Panel1.Controls.Add(Me.LblSgst4)
        Me.Panel1.Controls.Add(Me.LblTotSgst)
        Me.Panel1.Controls.Add(Me.LblCgst0)
        Me.Panel1.Controls.Add(Me.LblCgst1)
        Me.Panel1.Controls.Add(Me.LblCgst2)
        Me.Panel1.Controls.Add(Me.LblCgst3)
        Me.Panel1.Controls.Add(Me.LblCgst4)
        Me.Panel1.Controls.Add(Me.LblTotCgst)
        Me.Panel1.Controls.Add(Me.Lbligst0)
        Me.Panel1.Controls.Add(Me.Lbligst1)
        Me.Panel1.Controls.Add(Me.Lbligst2)
        Me.Panel1.Controls.Add(Me.Lbligst3)
        Me.Panel1.Controls.Add(Me.Lbligst4)
        Me.Panel1.Controls.Add(Me.LblTotIgst)
        Me.Panel1.Controls.Add(Me.LblCess0)
        Me.Panel1.Controls.Add(Me.LblCess1)
        Me.Panel1.Controls.Add(Me.LblCess2)
        Me.Panel1.Controls.Add(Me.LblCess3)
        Me.Panel1.Controls.Add(Me.LblCess4)
        Me.Panel1.Controls.Add(Me.LblTotCess)
        Me.Panel1.Controls.Add(Me.LblCess20)
        Me.Panel1.Controls.Add(Me.LblCess21)
        Me.Panel1.Controls.Add(Me.LblCess22)
        Me.Panel1.Controls.Add(Me.LblCess23)
        Me.Panel1.Controls.Add(Me.LblCess24)
        Me.Panel1.Controls.Add(Me.LblTotcess2)
        Me.Panel1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(5, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(572, 146)
        Me.Panel1.TabIndex = 202
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.SteelBlue
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(2, 2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(60, 20)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "GST %"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.SteelBlue
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(62, 2)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(85, 20)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "0%"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.SteelBlue
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(147, 2)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(85, 20)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "5%"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.SteelBlue
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(232, 2)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(85, 20)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "12%"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.SteelBlue
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(317, 2)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(85, 20)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "18%"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.SteelBlue
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(402, 2)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 20)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "28%"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.SteelBlue
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(487, 2)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(85, 20)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Total"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label43.Location = New System.Drawing.Point(2, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 20)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "Taxable"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTxble0
        '
        Me.LblTxble0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTxble0.Location = New System.Drawing.Point(62, 22)
        Me.LblTxble0.Name = "LblTxble0"
        Me.LblTxble0.Size = New System.Drawing.Size(85, 20)
        Me.LblTxble0.TabIndex = 8
        Me.LblTxble0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTxble1
        '
        Me.LblTxble1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTxble1.Location = New System.Drawing.Point(147, 22)
        Me.LblTxble1.Name = "LblTxble1"
        Me.LblTxble1.Size = New System.Drawing.Size(85, 20)
        Me.LblTxble1.TabIndex = 9
        Me.LblTxble1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTxble2
        '
        Me.LblTxble2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTxble2.Location = New System.Drawing.Point(232, 22)
        Me.LblTxble2.Name = "LblTxble2"
        Me.LblTxble2.Size = New System.Drawing.Size(85, 20)
        Me.LblTxble2.TabIndex = 10
        Me.LblTxble2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTxble3
        '
        Me.LblTxble3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTxble3.Location = New System.Drawing.Point(317, 22)
        Me.LblTxble3.Name = "LblTxble3"
        Me.LblTxble3.Size = New System.Drawing.Size(85, 20)
        Me.LblTxble3.TabIndex = 11
        Me.LblTxble3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTxble4
        '
        Me.LblTxble4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTxble4.Location = New System.Drawing.Point(402, 22)
        Me.LblTxble4.Name = "LblTxble4"
        Me.LblTxble4.Size = New System.Drawing.Size(85, 20)
        Me.LblTxble4.TabIndex = 12
        Me.LblTxble4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotTxble
        '
        Me.LblTotTxble.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotTxble.Location = New System.Drawing.Point(487, 22)
        Me.LblTotTxble.Name = "LblTotTxble"
        Me.LblTotTxble.Size = New System.Drawing.Size(85, 20)
        Me.LblTotTxble.TabIndex = 13
        Me.LblTotTxble.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label45.Location = New System.Drawing.Point(2, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(60, 20)
        Me.Label45.TabIndex = 14
        Me.Label45.Text = "SGST"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSgst0
        '
        Me.LblSgst0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSgst0.Location = New System.Drawing.Point(62, 42)
        Me.LblSgst0.Name = "LblSgst0"
        Me.LblSgst0.Size = New System.Drawing.Size(85, 20)
        Me.LblSgst0.TabIndex = 15
        Me.LblSgst0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSgst1
        '
        Me.LblSgst1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSgst1.Location = New System.Drawing.Point(147, 42)
        Me.LblSgst1.Name = "LblSgst1"
        Me.LblSgst1.Size = New System.Drawing.Size(85, 20)
        Me.LblSgst1.TabIndex = 16
        Me.LblSgst1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSgst2
        '
        Me.LblSgst2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSgst2.Location = New System.Drawing.Point(232, 42)
        Me.LblSgst2.Name = "LblSgst2"
        Me.LblSgst2.Size = New System.Drawing.Size(85, 20)
        Me.LblSgst2.TabIndex = 17
        Me.LblSgst2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSgst3
        '
        Me.LblSgst3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSgst3.Location = New System.Drawing.Point(317, 42)
        Me.LblSgst3.Name = "LblSgst3"
        Me.LblSgst3.Size = New System.Drawing.Size(85, 20)
        Me.LblSgst3.TabIndex = 18
        Me.LblSgst3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSgst4
        '
        Me.LblSgst4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSgst4.Location = New System.Drawing.Point(402, 42)
        Me.LblSgst4.Name = "LblSgst4"
        Me.LblSgst4.Size = New System.Drawing.Size(85, 20)
        Me.LblSgst4.TabIndex = 19
        Me.LblSgst4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotSgst
        '
        Me.LblTotSgst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotSgst.Location = New System.Drawing.Point(487, 42)
        Me.LblTotSgst.Name = "LblTotSgst"
        Me.LblTotSgst.Size = New System.Drawing.Size(85, 20)
        Me.LblTotSgst.TabIndex = 20
        Me.LblTotSgst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label59.Location = New System.Drawing.Point(2, 62)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(60, 20)
        Me.Label59.TabIndex = 21
        Me.Label59.Text = "CGST"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCgst0
        '
        Me.LblCgst0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCgst0.Location = New System.Drawing.Point(62, 62)
        Me.LblCgst0.Name = "LblCgst0"
        Me.LblCgst0.Size = New System.Drawing.Size(85, 20)
        Me.LblCgst0.TabIndex = 22
        Me.LblCgst0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCgst1
        '
        Me.LblCgst1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCgst1.Location = New System.Drawing.Point(147, 62)
        Me.LblCgst1.Name = "LblCgst1"
        Me.LblCgst1.Size = New System.Drawing.Size(85, 20)
        Me.LblCgst1.TabIndex = 23
        Me.LblCgst1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCgst2
        '
        Me.LblCgst2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCgst2.Location = New System.Drawing.Point(232, 62)
        Me.LblCgst2.Name = "LblCgst2"
        Me.LblCgst2.Size = New System.Drawing.Size(85, 20)
        Me.LblCgst2.TabIndex = 24
        Me.LblCgst2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCgst3
        '
        Me.LblCgst3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCgst3.Location = New System.Drawing.Point(317, 62)
        Me.LblCgst3.Name = "LblCgst3"
        Me.LblCgst3.Size = New System.Drawing.Size(85, 20)
        Me.LblCgst3.TabIndex = 25
        Me.LblCgst3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCgst4
        '
        Me.LblCgst4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCgst4.Location = New System.Drawing.Point(402, 62)
        Me.LblCgst4.Name = "LblCgst4"
        Me.LblCgst4.Size = New System.Drawing.Size(85, 20)
        Me.LblCgst4.TabIndex = 26
        Me.LblCgst4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotCgst
        '
        Me.LblTotCgst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotCgst.Location = New System.Drawing.Point(487, 62)
        Me.LblTotCgst.Name = "LblTotCgst"
        Me.LblTotCgst.Size = New System.Drawing.Size(85, 20)
        Me.LblTotCgst.TabIndex = 27
        Me.LblTotCgst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label60.Location = New System.Drawing.Point(2, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(60, 20)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "IGST"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbligst0
        '
        Me.Lbligst0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbligst0.Location = New System.Drawing.Point(62, 82)
        Me.Lbligst0.Name = "Lbligst0"
        Me.Lbligst0.Size = New System.Drawing.Size(85, 20)
        Me.Lbligst0.TabIndex = 29
        Me.Lbligst0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbligst1
        '
        Me.Lbligst1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbligst1.Location = New System.Drawing.Point(147, 82)
        Me.Lbligst1.Name = "Lbligst1"
        Me.Lbligst1.Size = New System.Drawing.Size(85, 20)
        Me.Lbligst1.TabIndex = 30
        Me.Lbligst1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbligst2
        '
        Me.Lbligst2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbligst2.Location = New System.Drawing.Point(232, 82)
        Me.Lbligst2.Name = "Lbligst2"
        Me.Lbligst2.Size = New System.Drawing.Size(85, 20)
        Me.Lbligst2.TabIndex = 31
        Me.Lbligst2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbligst3
        '
        Me.Lbligst3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbligst3.Location = New System.Drawing.Point(317, 82)
        Me.Lbligst3.Name = "Lbligst3"
        Me.Lbligst3.Size = New System.Drawing.Size(85, 20)
        Me.Lbligst3.TabIndex = 32
        Me.Lbligst3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbligst4
        '
        Me.Lbligst4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbligst4.Location = New System.Drawing.Point(402, 82)
        Me.Lbligst4.Name = "Lbligst4"
        Me.Lbligst4.Size = New System.Drawing.Size(85, 20)
        Me.Lbligst4.TabIndex = 33
        Me.Lbligst4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotIgst
        '
        Me.LblTotIgst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotIgst.Location = New System.Drawing.Point(487, 82)
        Me.LblTotIgst.Name = "LblTotIgst"
        Me.LblTotIgst.Size = New System.Drawing.Size(85, 20)
        Me.LblTotIgst.TabIndex = 34
        Me.LblTotIgst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label46.Location = New System.Drawing.Point(2, 102)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 20)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Cess"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCess0
        '
        Me.LblCess0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess0.Location = New System.Drawing.Point(62, 102)
        Me.LblCess0.Name = "LblCess0"
        Me.LblCess0.Size = New System.Drawing.Size(85, 20)
        Me.LblCess0.TabIndex = 36
        Me.LblCess0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess1
        '
        Me.LblCess1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess1.Location = New System.Drawing.Point(147, 102)
        Me.LblCess1.Name = "LblCess1"
        Me.LblCess1.Size = New System.Drawing.Size(85, 20)
        Me.LblCess1.TabIndex = 37
        Me.LblCess1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess2
        '
        Me.LblCess2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess2.Location = New System.Drawing.Point(232, 102)
        Me.LblCess2.Name = "LblCess2"
        Me.LblCess2.Size = New System.Drawing.Size(85, 20)
        Me.LblCess2.TabIndex = 38
        Me.LblCess2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess3
        '
        Me.LblCess3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess3.Location = New System.Drawing.Point(317, 102)
        Me.LblCess3.Name = "LblCess3"
        Me.LblCess3.Size = New System.Drawing.Size(85, 20)
        Me.LblCess3.TabIndex = 39
        Me.LblCess3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess4
        '
        Me.LblCess4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess4.Location = New System.Drawing.Point(402, 102)
        Me.LblCess4.Name = "LblCess4"
        Me.LblCess4.Size = New System.Drawing.Size(85, 20)
        Me.LblCess4.TabIndex = 40
        Me.LblCess4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotCess
        '
        Me.LblTotCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotCess.Location = New System.Drawing.Point(487, 102)
        Me.LblTotCess.Name = "LblTotCess"
        Me.LblTotCess.Size = New System.Drawing.Size(85, 20)
        Me.LblTotCess.TabIndex = 41
        Me.LblTotCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label67.Location = New System.Drawing.Point(2, 122)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(60, 20)
        Me.Label67.TabIndex = 42
        Me.Label67.Text = "Cess 2"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCess20
        '
        Me.LblCess20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess20.Location = New System.Drawing.Point(62, 122)
        Me.LblCess20.Name = "LblCess20"
        Me.LblCess20.Size = New System.Drawing.Size(85, 20)
        Me.LblCess20.TabIndex = 43
        Me.LblCess20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess21
        '
        Me.LblCess21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess21.Location = New System.Drawing.Point(147, 122)
        Me.LblCess21.Name = "LblCess21"
        Me.LblCess21.Size = New System.Drawing.Size(85, 20)
        Me.LblCess21.TabIndex = 44
        Me.LblCess21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess22
        '
        Me.LblCess22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess22.Location = New System.Drawing.Point(232, 122)
        Me.LblCess22.Name = "LblCess22"
        Me.LblCess22.Size = New System.Drawing.Size(85, 20)
        Me.LblCess22.TabIndex = 45
        Me.LblCess22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess23
        '
        Me.LblCess23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess23.Location = New System.Drawing.Point(317, 122)
        Me.LblCess23.Name = "LblCess23"
        Me.LblCess23.Size = New System.Drawing.Size(85, 20)
        Me.LblCess23.TabIndex = 46
        Me.LblCess23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCess24
        '
        Me.LblCess24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCess24.Location = New System.Drawing.Point(402, 122)
        Me.LblCess24.Name = "LblCess24"
        Me.LblCess24.Size = New System.Drawing.Size(85, 20)
        Me.LblCess24.TabIndex = 47
        Me.LblCess24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotcess2
        '
        Me.LblTotcess2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotcess2.Location = New System.Drawing.Point(487, 122)
        Me.LblTotcess2.Name = "LblTotcess2"
        Me.LblTotcess2.Size = New System.Drawing.Size(85, 20)
        Me.LblTotcess2.TabIndex = 48
        Me.LblTotcess2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblQty
        '
        Me.LblQty.BackColor = System.Drawing.Color.AliceBlue
        Me.LblQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblQty.Location = New System.Drawing.Point(585, 25)
        Me.LblQty.Name = "LblQty"
        Me.LblQty.Size = New System.Drawing.Size(120, 22)
        Me.LblQty.TabIndex = 203
        Me.LblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSearch
        '
        Me.ChkSearch.AutoSize = True
        Me.ChkSearch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.ChkSearch.Location = New System.Drawing.Point(585, 55)
        Me.ChkSearch.Name = "ChkSearch"
        Me.ChkSearch.Size = New System.Drawing.Size(96, 19)
        Me.ChkSearch.TabIndex = 204
        Me.ChkSearch.Text = "Stock Search"
        Me.ChkSearch.UseVisualStyleBackColor = True
        '
        'Txtstid
        '
        Me.Txtstid.Location = New System.Drawing.Point(585, 80)
        Me.Txtstid.Name = "Txtstid"
        Me.Txtstid.Size = New System.Drawing.Size(60, 20)
        Me.Txtstid.TabIndex = 205
        Me.Txtstid.TabStop = False
        Me.Txtstid.Visible = False
        '
        'CmdScan
        '
        Me.CmdScan.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdScan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdScan.ForeColor = System.Drawing.Color.White
        Me.CmdScan.Location = New System.Drawing.Point(585, 147)
        Me.CmdScan.Name = "CmdScan"
        Me.CmdScan.Size = New System.Drawing.Size(85, 37)
        Me.CmdScan.TabIndex = 206
        Me.CmdScan.Text = "Sc&an"
        Me.CmdScan.UseVisualStyleBackColor = False
        Me.CmdScan.Visible = False
        '
        'LblTin
        '
        Me.LblTin.BackColor = System.Drawing.Color.AliceBlue
        Me.LblTin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTin.Location = New System.Drawing.Point(727, 19)
        Me.LblTin.Name = "LblTin"
        Me.LblTin.Size = New System.Drawing.Size(146, 22)
        Me.LblTin.TabIndex = 207
        '
        'GRct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Khaki
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1260, 601)
        Me.Controls.Add(Me.FraAcpost)
        Me.Controls.Add(Me.FraBarcode)
        Me.Controls.Add(Me.AlpnlStock)
        Me.Controls.Add(Me.FraAc)
        Me.Controls.Add(Me.AlteaPanel6)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "GRct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraAc.ResumeLayout(False)
        CType(Me.AcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraBarcode.ResumeLayout(False)
        Me.FraBarcode.PerformLayout()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlpnlStock.ResumeLayout(False)
        Me.AlpnlStock.PerformLayout()
        Me.AlteaPanel6.ResumeLayout(False)
        Me.AlteaPanel6.PerformLayout()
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
        Me.FraAcpost.ResumeLayout(False)
        Me.FraAcpost.PerformLayout()
        CType(Me.DgvAcpost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
