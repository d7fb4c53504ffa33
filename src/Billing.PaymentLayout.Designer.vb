Partial Class Billing
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Billing))
        '
        'TxtFrq
        '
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
        'Piclogo
        '
        Me.Piclogo.Location = New System.Drawing.Point(10, 7)
        Me.Piclogo.Name = "Piclogo"
        Me.Piclogo.Size = New System.Drawing.Size(184, 144)
        Me.Piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Piclogo.TabIndex = 152
        Me.Piclogo.TabStop = False
        '
        'AltPayment
        '
        Me.AltPayment.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AltPayment.BackColor2 = System.Drawing.Color.White
        Me.AltPayment.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderRight = System.Drawing.Color.GreenYellow
        Me.AltPayment.BorderTop = System.Drawing.Color.GreenYellow
        Me.AltPayment.Controls.Add(Me.CmbCopyFormat)
        Me.AltPayment.Controls.Add(Me.FraPartCash)
        Me.AltPayment.Controls.Add(Me.BtnPaymentOk)
        Me.AltPayment.Controls.Add(Me.BtnPayexit)
        Me.AltPayment.Controls.Add(Me.FraCredit)
        Me.AltPayment.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AltPayment.Location = New System.Drawing.Point(205, 4)
        Me.AltPayment.Name = "AltPayment"
        Me.AltPayment.Size = New System.Drawing.Size(860, 162)
        Me.AltPayment.TabIndex = 0
        '
        'CmbCopyFormat
        '
        Me.CmbCopyFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCopyFormat.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCopyFormat.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbCopyFormat.FormattingEnabled = True
        Me.CmbCopyFormat.Items.AddRange(New Object() {"Credit Card", "Cash", "Insurance", "Branch", "Credit Customer", "Performa"})
        Me.CmbCopyFormat.Location = New System.Drawing.Point(453, 13)
        Me.CmbCopyFormat.Name = "CmbCopyFormat"
        Me.CmbCopyFormat.Size = New System.Drawing.Size(190, 27)
        Me.CmbCopyFormat.TabIndex = 170
        Me.CmbCopyFormat.TabStop = False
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
        'BtnPaymentOk
        '
        Me.BtnPaymentOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPaymentOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPaymentOk.ForeColor = System.Drawing.Color.DarkRed
        Me.BtnPaymentOk.Image = CType(resources.GetObject("BtnPaymentOk.Image"), System.Drawing.Image)
        Me.BtnPaymentOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPaymentOk.Location = New System.Drawing.Point(117, 215)
        Me.BtnPaymentOk.Name = "BtnPaymentOk"
        Me.BtnPaymentOk.Size = New System.Drawing.Size(69, 48)
        Me.BtnPaymentOk.TabIndex = 58
        Me.BtnPaymentOk.Text = "&Ok"
        Me.BtnPaymentOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPaymentOk.UseVisualStyleBackColor = False
        Me.BtnPaymentOk.Visible = False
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
        Me.FraCredit.Controls.Add(Me.BtnChageRate)
        Me.FraCredit.Controls.Add(Me.CmbRtyp)
        Me.FraCredit.Controls.Add(Me.TxtShip4)
        Me.FraCredit.Controls.Add(Me.TxtShip3)
        Me.FraCredit.Controls.Add(Me.TxtShip2)
        Me.FraCredit.Controls.Add(Me.TxtShip1)
        Me.FraCredit.Controls.Add(Me.LblRc)
        Me.FraCredit.Controls.Add(Me.Label19)
        Me.FraCredit.Controls.Add(Me.TxtRc)
        Me.FraCredit.Controls.Add(Me.Label16)
        Me.FraCredit.Controls.Add(Me.LblPoint)
        Me.FraCredit.Controls.Add(Me.Label9)
        Me.FraCredit.Controls.Add(Me.TxtMob)
        Me.FraCredit.Controls.Add(Me.Label8)
        Me.FraCredit.Controls.Add(Me.LblCrcode)
        Me.FraCredit.Controls.Add(Me.BtnSearch)
        Me.FraCredit.Controls.Add(Me.Label31)
        Me.FraCredit.Controls.Add(Me.TxtCrCode)
        Me.FraCredit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraCredit.Location = New System.Drawing.Point(-3, 3)
        Me.FraCredit.Name = "FraCredit"
        Me.FraCredit.Size = New System.Drawing.Size(853, 154)
        Me.FraCredit.TabIndex = 0
        Me.FraCredit.TabStop = False
        Me.FraCredit.Text = "Customer Detail"
        '
        'BtnChageRate
        '
        Me.BtnChageRate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnChageRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnChageRate.ForeColor = System.Drawing.Color.White
        Me.BtnChageRate.Image = CType(resources.GetObject("BtnChageRate.Image"), System.Drawing.Image)
        Me.BtnChageRate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChageRate.Location = New System.Drawing.Point(-141, 19)
        Me.BtnChageRate.Name = "BtnChageRate"
        Me.BtnChageRate.Size = New System.Drawing.Size(126, 32)
        Me.BtnChageRate.TabIndex = 1
        Me.BtnChageRate.TabStop = False
        Me.BtnChageRate.Text = "Change Rate"
        Me.BtnChageRate.UseVisualStyleBackColor = False
        Me.BtnChageRate.Visible = False
        '
        'CmbRtyp
        '
        Me.CmbRtyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRtyp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbRtyp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbRtyp.FormattingEnabled = True
        Me.CmbRtyp.Items.AddRange(New Object() {"Retail", "Wholesale", "Contract"})
        Me.CmbRtyp.Location = New System.Drawing.Point(226, 17)
        Me.CmbRtyp.Name = "CmbRtyp"
        Me.CmbRtyp.Size = New System.Drawing.Size(162, 27)
        Me.CmbRtyp.TabIndex = 2
        '
        'TxtShip4
        '
        Me.TxtShip4.BackColor = System.Drawing.Color.White
        Me.TxtShip4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtShip4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtShip4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtShip4.HideSelection = False
        Me.TxtShip4.Location = New System.Drawing.Point(398, 130)
        Me.TxtShip4.MaxLength = 50
        Me.TxtShip4.Name = "TxtShip4"
        Me.TxtShip4.Size = New System.Drawing.Size(455, 23)
        Me.TxtShip4.TabIndex = 7
        '
        'TxtShip3
        '
        Me.TxtShip3.BackColor = System.Drawing.Color.White
        Me.TxtShip3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtShip3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtShip3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtShip3.HideSelection = False
        Me.TxtShip3.Location = New System.Drawing.Point(398, 101)
        Me.TxtShip3.MaxLength = 50
        Me.TxtShip3.Name = "TxtShip3"
        Me.TxtShip3.Size = New System.Drawing.Size(455, 23)
        Me.TxtShip3.TabIndex = 6
        '
        'TxtShip2
        '
        Me.TxtShip2.BackColor = System.Drawing.Color.White
        Me.TxtShip2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtShip2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtShip2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtShip2.HideSelection = False
        Me.TxtShip2.Location = New System.Drawing.Point(398, 79)
        Me.TxtShip2.MaxLength = 50
        Me.TxtShip2.Name = "TxtShip2"
        Me.TxtShip2.Size = New System.Drawing.Size(455, 23)
        Me.TxtShip2.TabIndex = 5
        '
        'TxtShip1
        '
        Me.TxtShip1.BackColor = System.Drawing.Color.White
        Me.TxtShip1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtShip1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtShip1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtShip1.HideSelection = False
        Me.TxtShip1.Location = New System.Drawing.Point(398, 53)
        Me.TxtShip1.MaxLength = 50
        Me.TxtShip1.Name = "TxtShip1"
        Me.TxtShip1.Size = New System.Drawing.Size(455, 23)
        Me.TxtShip1.TabIndex = 4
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
        Me.TxtRc.TabIndex = 3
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
        'LblPoint
        '
        Me.LblPoint.BackColor = System.Drawing.Color.AliceBlue
        Me.LblPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoint.Location = New System.Drawing.Point(387, 17)
        Me.LblPoint.Name = "LblPoint"
        Me.LblPoint.Size = New System.Drawing.Size(64, 25)
        Me.LblPoint.TabIndex = 129
        Me.LblPoint.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LblPoint.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(327, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 19)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Points"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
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
        Me.TxtMob.Visible = False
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
        Me.Label8.Visible = False
        '
        'LblCrcode
        '
        Me.LblCrcode.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCrcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCrcode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCrcode.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblCrcode.Location = New System.Drawing.Point(54, 47)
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
        Me.BtnSearch.Location = New System.Drawing.Point(54, 19)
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
        Me.Label31.Location = New System.Drawing.Point(6, 19)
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
        Me.TxtCrCode.Location = New System.Drawing.Point(92, 17)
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
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1070, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 146
        Me.PictureBox1.TabStop = False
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
        'ListHold
        '
        Me.ListHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListHold.ForeColor = System.Drawing.Color.SeaGreen
        Me.ListHold.FormattingEnabled = True
        Me.ListHold.ItemHeight = 20
        Me.ListHold.Location = New System.Drawing.Point(935, 203)
        Me.ListHold.Name = "ListHold"
        Me.ListHold.Size = New System.Drawing.Size(136, 224)
        Me.ListHold.TabIndex = 141
        Me.ListHold.Visible = False
        '
        'Billing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1126, 588)
        Me.Controls.Add(Me.ListHold)
        Me.Controls.Add(Me.GrpCopy)
        Me.Controls.Add(Me.GrpCancel)
        Me.Controls.Add(Me.AltCash)
        Me.Controls.Add(Me.FraHd)
        Me.Controls.Add(Me.FrSrpay)
        Me.Controls.Add(Me.Frasales)
        Me.Controls.Add(Me.FraStock)
        Me.Controls.Add(Me.AltGrid)
        Me.Controls.Add(Me.FraKey)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AltTop)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "Billing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Billing"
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
        Me.Frasales.ResumeLayout(False)
        Me.Frasales.PerformLayout()
        CType(Me.DgvSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrSrpay.ResumeLayout(False)
        Me.FrSrpay.PerformLayout()
        Me.AltCash.ResumeLayout(False)
        Me.AltCash.PerformLayout()
        Me.FraRedeem.ResumeLayout(False)
        Me.FraRedeem.PerformLayout()
        Me.FraSr.ResumeLayout(False)
        Me.FraSr.PerformLayout()
        CType(Me.DgvPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraHd.ResumeLayout(False)
        Me.FraHd.PerformLayout()
        CType(Me.DgvHd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AltGrid.ResumeLayout(False)
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.Altbot.ResumeLayout(False)
        Me.Altbot.PerformLayout()
        Me.AltTop.ResumeLayout(False)
        Me.AltTop.PerformLayout()
        CType(Me.Piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AltPayment.ResumeLayout(False)
        Me.FraPartCash.ResumeLayout(False)
        Me.FraPartCash.PerformLayout()
        Me.FraCredit.ResumeLayout(False)
        Me.FraCredit.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
