<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cashier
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cashier))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AltCash = New BrideMex.AlteaPanel()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.DgvSalesjournal = New System.Windows.Forms.DataGridView()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Optall = New System.Windows.Forms.RadioButton()
        Me.OptPaid = New System.Windows.Forms.RadioButton()
        Me.OptNot = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.AlteaPanel2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.AltCash.SuspendLayout()
        Me.FraRedeem.SuspendLayout()
        Me.FraSr.SuspendLayout()
        CType(Me.DgvPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvSalesjournal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(980, 505)
        Me.AlteaPanel2.TabIndex = 5
        '
        'AlteaPanel1
        '
        Me.AlteaPanel1.BackColor = System.Drawing.Color.White
        Me.AlteaPanel1.BackColor2 = System.Drawing.Color.SteelBlue
        Me.AlteaPanel1.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel1.BorderRight = System.Drawing.Color.Gold
        Me.AlteaPanel1.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel1.Controls.Add(Me.Label26)
        Me.AlteaPanel1.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.AlteaPanel1.Location = New System.Drawing.Point(-3, -2)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(979, 57)
        Me.AlteaPanel1.TabIndex = 44
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(7, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(116, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Cashier"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.AltCash)
        Me.GroupBox1.Controls.Add(Me.DgvSalesjournal)
        Me.GroupBox1.Controls.Add(Me.BtnGenerate)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(969, 440)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'AltCash
        '
        Me.AltCash.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AltCash.BackColor2 = System.Drawing.Color.White
        Me.AltCash.BorderBottom = System.Drawing.Color.Black
        Me.AltCash.BorderLeft = System.Drawing.Color.Black
        Me.AltCash.BorderRight = System.Drawing.Color.Black
        Me.AltCash.BorderTop = System.Drawing.Color.White
        Me.AltCash.Controls.Add(Me.Label1)
        Me.AltCash.Controls.Add(Me.CmbType)
        Me.AltCash.Controls.Add(Me.Label15)
        Me.AltCash.Controls.Add(Me.Lblredeemed)
        Me.AltCash.Controls.Add(Me.FraRedeem)
        Me.AltCash.Controls.Add(Me.BtnRedeem)
        Me.AltCash.Controls.Add(Me.Label13)
        Me.AltCash.Controls.Add(Me.LblRtn)
        Me.AltCash.Controls.Add(Me.FraSr)
        Me.AltCash.Controls.Add(Me.CmdSr)
        Me.AltCash.Controls.Add(Me.LblSodamt)
        Me.AltCash.Controls.Add(Me.TxtSodqty)
        Me.AltCash.Controls.Add(Me.TxtSodrate)
        Me.AltCash.Controls.Add(Me.LblSod)
        Me.AltCash.Controls.Add(Me.TxtSod)
        Me.AltCash.Controls.Add(Me.Label6)
        Me.AltCash.Controls.Add(Me.LblColtot)
        Me.AltCash.Controls.Add(Me.Label2)
        Me.AltCash.Controls.Add(Me.LblBIllamt)
        Me.AltCash.Controls.Add(Me.DgvPay)
        Me.AltCash.Controls.Add(Me.CmbCurrency)
        Me.AltCash.Controls.Add(Me.BtnCashOk)
        Me.AltCash.Controls.Add(Me.BtnCashExit)
        Me.AltCash.Controls.Add(Me.Label30)
        Me.AltCash.Controls.Add(Me.LblBalancetopay)
        Me.AltCash.Controls.Add(Me.TxtCashPaid)
        Me.AltCash.Controls.Add(Me.Label28)
        Me.AltCash.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AltCash.Location = New System.Drawing.Point(213, 8)
        Me.AltCash.Name = "AltCash"
        Me.AltCash.Size = New System.Drawing.Size(542, 417)
        Me.AltCash.TabIndex = 262
        Me.AltCash.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(3, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 19)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbType
        '
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbType.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbType.FormattingEnabled = True
        Me.CmbType.Items.AddRange(New Object() {"Cash/Card", "Credit"})
        Me.CmbType.Location = New System.Drawing.Point(47, 8)
        Me.CmbType.Name = "CmbType"
        Me.CmbType.Size = New System.Drawing.Size(177, 27)
        Me.CmbType.TabIndex = 122
        Me.CmbType.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(199, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 19)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "Point Redeemed"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'Lblredeemed
        '
        Me.Lblredeemed.BackColor = System.Drawing.Color.White
        Me.Lblredeemed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblredeemed.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblredeemed.Location = New System.Drawing.Point(332, 224)
        Me.Lblredeemed.Name = "Lblredeemed"
        Me.Lblredeemed.Size = New System.Drawing.Size(146, 26)
        Me.Lblredeemed.TabIndex = 142
        Me.Lblredeemed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lblredeemed.Visible = False
        '
        'FraRedeem
        '
        Me.FraRedeem.BackColor = System.Drawing.Color.Transparent
        Me.FraRedeem.Controls.Add(Me.TxtRedeem)
        Me.FraRedeem.Location = New System.Drawing.Point(26, 189)
        Me.FraRedeem.Name = "FraRedeem"
        Me.FraRedeem.Size = New System.Drawing.Size(190, 66)
        Me.FraRedeem.TabIndex = 141
        Me.FraRedeem.TabStop = False
        Me.FraRedeem.Text = "Scan/Redeem Voucher NO"
        Me.FraRedeem.Visible = False
        '
        'TxtRedeem
        '
        Me.TxtRedeem.BackColor = System.Drawing.Color.White
        Me.TxtRedeem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRedeem.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRedeem.Location = New System.Drawing.Point(21, 20)
        Me.TxtRedeem.MaxLength = 0
        Me.TxtRedeem.Name = "TxtRedeem"
        Me.TxtRedeem.Size = New System.Drawing.Size(148, 27)
        Me.TxtRedeem.TabIndex = 126
        '
        'BtnRedeem
        '
        Me.BtnRedeem.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRedeem.ForeColor = System.Drawing.Color.White
        Me.BtnRedeem.Image = My.Resources.Resources.Available
        Me.BtnRedeem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRedeem.Location = New System.Drawing.Point(156, 354)
        Me.BtnRedeem.Name = "BtnRedeem"
        Me.BtnRedeem.Size = New System.Drawing.Size(74, 57)
        Me.BtnRedeem.TabIndex = 140
        Me.BtnRedeem.Text = "Alt+F10 Point"
        Me.BtnRedeem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRedeem.UseVisualStyleBackColor = False
        Me.BtnRedeem.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(265, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 19)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "Return"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'LblRtn
        '
        Me.LblRtn.BackColor = System.Drawing.Color.White
        Me.LblRtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRtn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRtn.Location = New System.Drawing.Point(333, 189)
        Me.LblRtn.Name = "LblRtn"
        Me.LblRtn.Size = New System.Drawing.Size(146, 26)
        Me.LblRtn.TabIndex = 138
        Me.LblRtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblRtn.Visible = False
        '
        'FraSr
        '
        Me.FraSr.BackColor = System.Drawing.Color.Transparent
        Me.FraSr.Controls.Add(Me.TxtCrno)
        Me.FraSr.Location = New System.Drawing.Point(26, 261)
        Me.FraSr.Name = "FraSr"
        Me.FraSr.Size = New System.Drawing.Size(190, 66)
        Me.FraSr.TabIndex = 137
        Me.FraSr.TabStop = False
        Me.FraSr.Text = "Scan/Return No."
        Me.FraSr.Visible = False
        '
        'TxtCrno
        '
        Me.TxtCrno.BackColor = System.Drawing.Color.White
        Me.TxtCrno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCrno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCrno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCrno.Location = New System.Drawing.Point(21, 20)
        Me.TxtCrno.MaxLength = 0
        Me.TxtCrno.Name = "TxtCrno"
        Me.TxtCrno.Size = New System.Drawing.Size(148, 27)
        Me.TxtCrno.TabIndex = 127
        '
        'CmdSr
        '
        Me.CmdSr.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSr.ForeColor = System.Drawing.Color.White
        Me.CmdSr.Image = CType(resources.GetObject("CmdSr.Image"), System.Drawing.Image)
        Me.CmdSr.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSr.Location = New System.Drawing.Point(245, 354)
        Me.CmdSr.Name = "CmdSr"
        Me.CmdSr.Size = New System.Drawing.Size(74, 57)
        Me.CmdSr.TabIndex = 136
        Me.CmdSr.Text = "F10 SR"
        Me.CmdSr.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSr.UseVisualStyleBackColor = False
        Me.CmdSr.Visible = False
        '
        'LblSodamt
        '
        Me.LblSodamt.BackColor = System.Drawing.Color.White
        Me.LblSodamt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSodamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSodamt.Location = New System.Drawing.Point(374, 159)
        Me.LblSodamt.Name = "LblSodamt"
        Me.LblSodamt.Size = New System.Drawing.Size(105, 27)
        Me.LblSodamt.TabIndex = 135
        Me.LblSodamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSodqty
        '
        Me.TxtSodqty.BackColor = System.Drawing.Color.White
        Me.TxtSodqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodqty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodqty.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodqty.Location = New System.Drawing.Point(322, 159)
        Me.TxtSodqty.MaxLength = 0
        Me.TxtSodqty.Name = "TxtSodqty"
        Me.TxtSodqty.Size = New System.Drawing.Size(50, 27)
        Me.TxtSodqty.TabIndex = 124
        Me.TxtSodqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSodrate
        '
        Me.TxtSodrate.BackColor = System.Drawing.Color.White
        Me.TxtSodrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodrate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodrate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodrate.Location = New System.Drawing.Point(243, 159)
        Me.TxtSodrate.MaxLength = 0
        Me.TxtSodrate.Name = "TxtSodrate"
        Me.TxtSodrate.Size = New System.Drawing.Size(78, 27)
        Me.TxtSodrate.TabIndex = 123
        Me.TxtSodrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSod
        '
        Me.LblSod.BackColor = System.Drawing.Color.White
        Me.LblSod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSod.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSod.Location = New System.Drawing.Point(94, 159)
        Me.LblSod.Name = "LblSod"
        Me.LblSod.Size = New System.Drawing.Size(148, 27)
        Me.LblSod.TabIndex = 132
        Me.LblSod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSod
        '
        Me.TxtSod.BackColor = System.Drawing.Color.White
        Me.TxtSod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSod.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSod.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSod.Location = New System.Drawing.Point(15, 159)
        Me.TxtSod.MaxLength = 0
        Me.TxtSod.Name = "TxtSod"
        Me.TxtSod.Size = New System.Drawing.Size(78, 27)
        Me.TxtSod.TabIndex = 122
        Me.TxtSod.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(281, 284)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 19)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Total"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblColtot
        '
        Me.LblColtot.BackColor = System.Drawing.Color.White
        Me.LblColtot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblColtot.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblColtot.Location = New System.Drawing.Point(332, 288)
        Me.LblColtot.Name = "LblColtot"
        Me.LblColtot.Size = New System.Drawing.Size(147, 26)
        Me.LblColtot.TabIndex = 129
        Me.LblColtot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(234, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 19)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Bill Amount"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBIllamt
        '
        Me.LblBIllamt.BackColor = System.Drawing.Color.White
        Me.LblBIllamt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBIllamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBIllamt.Location = New System.Drawing.Point(332, 11)
        Me.LblBIllamt.Name = "LblBIllamt"
        Me.LblBIllamt.Size = New System.Drawing.Size(144, 26)
        Me.LblBIllamt.TabIndex = 127
        Me.LblBIllamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DgvPay
        '
        Me.DgvPay.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvPay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvPay.BackgroundColor = System.Drawing.Color.White
        Me.DgvPay.CausesValidation = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvPay.Location = New System.Drawing.Point(15, 43)
        Me.DgvPay.Name = "DgvPay"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPay.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvPay.RowHeadersVisible = False
        Me.DgvPay.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvPay.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvPay.Size = New System.Drawing.Size(464, 113)
        Me.DgvPay.TabIndex = 121
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCurrency.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbCurrency.FormattingEnabled = True
        Me.CmbCurrency.Items.AddRange(New Object() {"Credit Card", "Cash", "Insurance", "Branch", "Credit Customer", "Performa"})
        Me.CmbCurrency.Location = New System.Drawing.Point(353, 10)
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.Size = New System.Drawing.Size(177, 27)
        Me.CmbCurrency.TabIndex = 123
        Me.CmbCurrency.TabStop = False
        Me.CmbCurrency.Visible = False
        '
        'BtnCashOk
        '
        Me.BtnCashOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCashOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCashOk.ForeColor = System.Drawing.Color.White
        Me.BtnCashOk.Image = My.Resources.Resources.check
        Me.BtnCashOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCashOk.Location = New System.Drawing.Point(342, 354)
        Me.BtnCashOk.Name = "BtnCashOk"
        Me.BtnCashOk.Size = New System.Drawing.Size(74, 57)
        Me.BtnCashOk.TabIndex = 128
        Me.BtnCashOk.Text = "Ok"
        Me.BtnCashOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCashOk.UseVisualStyleBackColor = False
        '
        'BtnCashExit
        '
        Me.BtnCashExit.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCashExit.CausesValidation = False
        Me.BtnCashExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCashExit.ForeColor = System.Drawing.Color.White
        Me.BtnCashExit.Image = CType(resources.GetObject("BtnCashExit.Image"), System.Drawing.Image)
        Me.BtnCashExit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCashExit.Location = New System.Drawing.Point(435, 354)
        Me.BtnCashExit.Name = "BtnCashExit"
        Me.BtnCashExit.Size = New System.Drawing.Size(74, 57)
        Me.BtnCashExit.TabIndex = 129
        Me.BtnCashExit.TabStop = False
        Me.BtnCashExit.Text = "&Close"
        Me.BtnCashExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCashExit.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(261, 311)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 19)
        Me.Label30.TabIndex = 125
        Me.Label30.Text = "Balance "
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBalancetopay
        '
        Me.LblBalancetopay.BackColor = System.Drawing.Color.White
        Me.LblBalancetopay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBalancetopay.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBalancetopay.Location = New System.Drawing.Point(333, 318)
        Me.LblBalancetopay.Name = "LblBalancetopay"
        Me.LblBalancetopay.Size = New System.Drawing.Size(146, 26)
        Me.LblBalancetopay.TabIndex = 124
        Me.LblBalancetopay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCashPaid
        '
        Me.TxtCashPaid.BackColor = System.Drawing.Color.White
        Me.TxtCashPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCashPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCashPaid.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCashPaid.Location = New System.Drawing.Point(331, 254)
        Me.TxtCashPaid.MaxLength = 0
        Me.TxtCashPaid.Name = "TxtCashPaid"
        Me.TxtCashPaid.Size = New System.Drawing.Size(148, 27)
        Me.TxtCashPaid.TabIndex = 125
        Me.TxtCashPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(250, 250)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 19)
        Me.Label28.TabIndex = 123
        Me.Label28.Text = "Cash Paid"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DgvSalesjournal
        '
        Me.DgvSalesjournal.AllowUserToAddRows = False
        Me.DgvSalesjournal.AllowUserToDeleteRows = False
        Me.DgvSalesjournal.AllowUserToOrderColumns = True
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Transparent
        Me.DgvSalesjournal.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvSalesjournal.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvSalesjournal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvSalesjournal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvSalesjournal.Location = New System.Drawing.Point(0, 46)
        Me.DgvSalesjournal.Name = "DgvSalesjournal"
        Me.DgvSalesjournal.ReadOnly = True
        Me.DgvSalesjournal.RowHeadersVisible = False
        Me.DgvSalesjournal.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvSalesjournal.Size = New System.Drawing.Size(956, 330)
        Me.DgvSalesjournal.TabIndex = 261
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = My.Resources.Resources.applications
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGenerate.Location = New System.Drawing.Point(250, 382)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(85, 57)
        Me.BtnGenerate.TabIndex = 3
        Me.BtnGenerate.Text = "Refresh"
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
        Me.btnexit.Location = New System.Drawing.Point(341, 382)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 260
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Optall)
        Me.GroupBox2.Controls.Add(Me.OptPaid)
        Me.GroupBox2.Controls.Add(Me.OptNot)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.DtpFr)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(832, 70)
        Me.GroupBox2.TabIndex = 127
        Me.GroupBox2.TabStop = False
        '
        'Optall
        '
        Me.Optall.AutoSize = True
        Me.Optall.Location = New System.Drawing.Point(492, 19)
        Me.Optall.Name = "Optall"
        Me.Optall.Size = New System.Drawing.Size(36, 17)
        Me.Optall.TabIndex = 134
        Me.Optall.Text = "All"
        Me.Optall.UseVisualStyleBackColor = True
        '
        'OptPaid
        '
        Me.OptPaid.AutoSize = True
        Me.OptPaid.Location = New System.Drawing.Point(410, 19)
        Me.OptPaid.Name = "OptPaid"
        Me.OptPaid.Size = New System.Drawing.Size(46, 17)
        Me.OptPaid.TabIndex = 133
        Me.OptPaid.Text = "Paid"
        Me.OptPaid.UseVisualStyleBackColor = True
        '
        'OptNot
        '
        Me.OptNot.AutoSize = True
        Me.OptNot.Checked = True
        Me.OptNot.Location = New System.Drawing.Point(318, 17)
        Me.OptNot.Name = "OptNot"
        Me.OptNot.Size = New System.Drawing.Size(66, 17)
        Me.OptNot.TabIndex = 132
        Me.OptNot.TabStop = True
        Me.OptNot.Text = "Not Paid"
        Me.OptNot.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(6, 6)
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
        Me.DtpFr.Location = New System.Drawing.Point(53, 0)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 26)
        Me.DtpFr.TabIndex = 1
        '
        'Cashier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 505)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Cashier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cashier"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.AltCash.ResumeLayout(False)
        Me.AltCash.PerformLayout()
        Me.FraRedeem.ResumeLayout(False)
        Me.FraRedeem.PerformLayout()
        Me.FraSr.ResumeLayout(False)
        Me.FraSr.PerformLayout()
        CType(Me.DgvPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvSalesjournal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents DgvSalesjournal As System.Windows.Forms.DataGridView
    Friend WithEvents AltCash As AlteaPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Lblredeemed As System.Windows.Forms.Label
    Friend WithEvents FraRedeem As System.Windows.Forms.GroupBox
    Friend WithEvents TxtRedeem As System.Windows.Forms.TextBox
    Friend WithEvents BtnRedeem As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblRtn As System.Windows.Forms.Label
    Friend WithEvents FraSr As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCrno As System.Windows.Forms.TextBox
    Friend WithEvents CmdSr As System.Windows.Forms.Button
    Friend WithEvents LblSodamt As System.Windows.Forms.Label
    Friend WithEvents TxtSodqty As System.Windows.Forms.TextBox
    Friend WithEvents TxtSodrate As System.Windows.Forms.TextBox
    Friend WithEvents LblSod As System.Windows.Forms.Label
    Friend WithEvents TxtSod As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblColtot As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblBIllamt As System.Windows.Forms.Label
    Friend WithEvents DgvPay As System.Windows.Forms.DataGridView
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCashOk As System.Windows.Forms.Button
    Friend WithEvents BtnCashExit As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblBalancetopay As System.Windows.Forms.Label
    Friend WithEvents TxtCashPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Optall As System.Windows.Forms.RadioButton
    Friend WithEvents OptPaid As System.Windows.Forms.RadioButton
    Friend WithEvents OptNot As System.Windows.Forms.RadioButton
End Class
