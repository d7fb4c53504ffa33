Partial Class Billing
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Billing))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmbCurrency.FormattingEnabled = True
        Me.CmbCurrency.Items.AddRange(New Object() {"Credit Card", "Cash", "Insurance", "Branch", "Credit Customer", "Performa"})
        Me.CmbCurrency.Location = New System.Drawing.Point(353, 10)
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.Size = New System.Drawing.Size(177, 27)
        Me.CmbCurrency.TabIndex = 123
        Me.CmbCurrency.TabStop = False
        '
        'BtnCashOk
        '
        Me.BtnCashOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCashOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCashOk.ForeColor = System.Drawing.Color.White
        Me.BtnCashOk.Image = CType(resources.GetObject("BtnCashOk.Image"), System.Drawing.Image)
        Me.BtnCashOk.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCashOk.Location = New System.Drawing.Point(342, 354)
        Me.BtnCashOk.Name = "BtnCashOk"
        Me.BtnCashOk.Size = New System.Drawing.Size(74, 57)
        Me.BtnCashOk.TabIndex = 128
        Me.BtnCashOk.Text = "F2 Print"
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
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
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
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(250, 250)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 19)
        Me.Label28.TabIndex = 123
        Me.Label28.Text = "Cash Paid"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FraHd
        '
        Me.FraHd.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FraHd.BackColor2 = System.Drawing.Color.White
        Me.FraHd.BorderBottom = System.Drawing.Color.Black
        Me.FraHd.BorderLeft = System.Drawing.Color.Black
        Me.FraHd.BorderRight = System.Drawing.Color.Black
        Me.FraHd.BorderTop = System.Drawing.Color.White
        Me.FraHd.Controls.Add(Me.Label14)
        Me.FraHd.Controls.Add(Me.LblNmHd)
        Me.FraHd.Controls.Add(Me.Label4)
        Me.FraHd.Controls.Add(Me.TxtHdBillno)
        Me.FraHd.Controls.Add(Me.LblSodamtHd)
        Me.FraHd.Controls.Add(Me.TxtSodQtyHd)
        Me.FraHd.Controls.Add(Me.TxtSodRateHd)
        Me.FraHd.Controls.Add(Me.LblSodHd)
        Me.FraHd.Controls.Add(Me.TxtSodHd)
        Me.FraHd.Controls.Add(Me.Label18)
        Me.FraHd.Controls.Add(Me.LblColtotHd)
        Me.FraHd.Controls.Add(Me.Label20)
        Me.FraHd.Controls.Add(Me.LblHdAmount)
        Me.FraHd.Controls.Add(Me.DgvHd)
        Me.FraHd.Controls.Add(Me.CmdPrintHd)
        Me.FraHd.Controls.Add(Me.CmdCloseHd)
        Me.FraHd.Controls.Add(Me.Label22)
        Me.FraHd.Controls.Add(Me.LblBalancetopayHd)
        Me.FraHd.Controls.Add(Me.TxtCashPaidHd)
        Me.FraHd.Controls.Add(Me.Label24)
        Me.FraHd.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.FraHd.Location = New System.Drawing.Point(388, 141)
        Me.FraHd.Name = "FraHd"
        Me.FraHd.Size = New System.Drawing.Size(542, 395)
        Me.FraHd.TabIndex = 140
        Me.FraHd.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(5, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 19)
        Me.Label14.TabIndex = 141
        Me.Label14.Text = "Party"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNmHd
        '
        Me.LblNmHd.BackColor = System.Drawing.Color.White
        Me.LblNmHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNmHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNmHd.Location = New System.Drawing.Point(69, 48)
        Me.LblNmHd.Name = "LblNmHd"
        Me.LblNmHd.Size = New System.Drawing.Size(407, 26)
        Me.LblNmHd.TabIndex = 140
        Me.LblNmHd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(4, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 19)
        Me.Label4.TabIndex = 139
        Me.Label4.Text = "Bill No."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtHdBillno
        '
        Me.TxtHdBillno.BackColor = System.Drawing.Color.White
        Me.TxtHdBillno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtHdBillno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHdBillno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtHdBillno.Location = New System.Drawing.Point(69, 11)
        Me.TxtHdBillno.MaxLength = 0
        Me.TxtHdBillno.Name = "TxtHdBillno"
        Me.TxtHdBillno.Size = New System.Drawing.Size(148, 27)
        Me.TxtHdBillno.TabIndex = 141
        '
        'LblSodamtHd
        '
        Me.LblSodamtHd.BackColor = System.Drawing.Color.White
        Me.LblSodamtHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSodamtHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSodamtHd.Location = New System.Drawing.Point(374, 191)
        Me.LblSodamtHd.Name = "LblSodamtHd"
        Me.LblSodamtHd.Size = New System.Drawing.Size(105, 27)
        Me.LblSodamtHd.TabIndex = 135
        Me.LblSodamtHd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSodQtyHd
        '
        Me.TxtSodQtyHd.BackColor = System.Drawing.Color.White
        Me.TxtSodQtyHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodQtyHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodQtyHd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodQtyHd.Location = New System.Drawing.Point(322, 191)
        Me.TxtSodQtyHd.MaxLength = 0
        Me.TxtSodQtyHd.Name = "TxtSodQtyHd"
        Me.TxtSodQtyHd.Size = New System.Drawing.Size(50, 27)
        Me.TxtSodQtyHd.TabIndex = 144
        Me.TxtSodQtyHd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSodRateHd
        '
        Me.TxtSodRateHd.BackColor = System.Drawing.Color.White
        Me.TxtSodRateHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodRateHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodRateHd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodRateHd.Location = New System.Drawing.Point(243, 191)
        Me.TxtSodRateHd.MaxLength = 0
        Me.TxtSodRateHd.Name = "TxtSodRateHd"
        Me.TxtSodRateHd.Size = New System.Drawing.Size(78, 27)
        Me.TxtSodRateHd.TabIndex = 143
        Me.TxtSodRateHd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSodHd
        '
        Me.LblSodHd.BackColor = System.Drawing.Color.White
        Me.LblSodHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSodHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSodHd.Location = New System.Drawing.Point(94, 191)
        Me.LblSodHd.Name = "LblSodHd"
        Me.LblSodHd.Size = New System.Drawing.Size(148, 27)
        Me.LblSodHd.TabIndex = 132
        Me.LblSodHd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSodHd
        '
        Me.TxtSodHd.BackColor = System.Drawing.Color.White
        Me.TxtSodHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodHd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodHd.Location = New System.Drawing.Point(15, 191)
        Me.TxtSodHd.MaxLength = 0
        Me.TxtSodHd.Name = "TxtSodHd"
        Me.TxtSodHd.Size = New System.Drawing.Size(78, 27)
        Me.TxtSodHd.TabIndex = 142
        Me.TxtSodHd.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(281, 261)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 19)
        Me.Label18.TabIndex = 130
        Me.Label18.Text = "Total"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblColtotHd
        '
        Me.LblColtotHd.BackColor = System.Drawing.Color.White
        Me.LblColtotHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblColtotHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblColtotHd.Location = New System.Drawing.Point(332, 254)
        Me.LblColtotHd.Name = "LblColtotHd"
        Me.LblColtotHd.Size = New System.Drawing.Size(147, 26)
        Me.LblColtotHd.TabIndex = 129
        Me.LblColtotHd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(234, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 19)
        Me.Label20.TabIndex = 128
        Me.Label20.Text = "Amount"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblHdAmount
        '
        Me.LblHdAmount.BackColor = System.Drawing.Color.White
        Me.LblHdAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblHdAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHdAmount.Location = New System.Drawing.Point(332, 11)
        Me.LblHdAmount.Name = "LblHdAmount"
        Me.LblHdAmount.Size = New System.Drawing.Size(144, 26)
        Me.LblHdAmount.TabIndex = 127
        Me.LblHdAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DgvHd
        '
        Me.DgvHd.AllowUserToAddRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvHd.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvHd.BackgroundColor = System.Drawing.Color.White
        Me.DgvHd.CausesValidation = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvHd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DgvHd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvHd.Location = New System.Drawing.Point(15, 82)
        Me.DgvHd.Name = "DgvHd"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvHd.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DgvHd.RowHeadersVisible = False
        Me.DgvHd.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvHd.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvHd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvHd.Size = New System.Drawing.Size(464, 113)
        Me.DgvHd.TabIndex = 121
        '
        'CmdPrintHd
        '
        Me.CmdPrintHd.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdPrintHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPrintHd.ForeColor = System.Drawing.Color.White
        Me.CmdPrintHd.Image = CType(resources.GetObject("CmdPrintHd.Image"), System.Drawing.Image)
        Me.CmdPrintHd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdPrintHd.Location = New System.Drawing.Point(342, 321)
        Me.CmdPrintHd.Name = "CmdPrintHd"
        Me.CmdPrintHd.Size = New System.Drawing.Size(74, 57)
        Me.CmdPrintHd.TabIndex = 146
        Me.CmdPrintHd.Text = "Ok"
        Me.CmdPrintHd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdPrintHd.UseVisualStyleBackColor = False
        '
        'CmdCloseHd
        '
        Me.CmdCloseHd.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdCloseHd.CausesValidation = False
        Me.CmdCloseHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCloseHd.ForeColor = System.Drawing.Color.White
        Me.CmdCloseHd.Image = CType(resources.GetObject("CmdCloseHd.Image"), System.Drawing.Image)
        Me.CmdCloseHd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCloseHd.Location = New System.Drawing.Point(435, 321)
        Me.CmdCloseHd.Name = "CmdCloseHd"
        Me.CmdCloseHd.Size = New System.Drawing.Size(74, 57)
        Me.CmdCloseHd.TabIndex = 147
        Me.CmdCloseHd.Text = "&Close"
        Me.CmdCloseHd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCloseHd.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(261, 288)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(66, 19)
        Me.Label22.TabIndex = 125
        Me.Label22.Text = "Balance "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBalancetopayHd
        '
        Me.LblBalancetopayHd.BackColor = System.Drawing.Color.White
        Me.LblBalancetopayHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBalancetopayHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBalancetopayHd.Location = New System.Drawing.Point(333, 284)
        Me.LblBalancetopayHd.Name = "LblBalancetopayHd"
        Me.LblBalancetopayHd.Size = New System.Drawing.Size(146, 26)
        Me.LblBalancetopayHd.TabIndex = 124
        Me.LblBalancetopayHd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCashPaidHd
        '
        Me.TxtCashPaidHd.BackColor = System.Drawing.Color.White
        Me.TxtCashPaidHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCashPaidHd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCashPaidHd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCashPaidHd.Location = New System.Drawing.Point(331, 220)
        Me.TxtCashPaidHd.MaxLength = 0
        Me.TxtCashPaidHd.Name = "TxtCashPaidHd"
        Me.TxtCashPaidHd.Size = New System.Drawing.Size(148, 27)
        Me.TxtCashPaidHd.TabIndex = 145
        Me.TxtCashPaidHd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(250, 227)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 19)
        Me.Label24.TabIndex = 123
        Me.Label24.Text = "Cash Paid"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.AltGrid.Location = New System.Drawing.Point(0, 167)
        Me.AltGrid.Name = "AltGrid"
        Me.AltGrid.Size = New System.Drawing.Size(1126, 312)
        Me.AltGrid.TabIndex = 15
        '
        'DgvItem
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        Me.DgvItem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvItem.Location = New System.Drawing.Point(5, 2)
        Me.DgvItem.Name = "DgvItem"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvItem.RowHeadersVisible = False
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvItem.Size = New System.Drawing.Size(1114, 306)
        Me.DgvItem.TabIndex = 15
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
        Me.Altbot.Controls.Add(Me.ChkPrint)
        Me.Altbot.Controls.Add(Me.LblDnet)
        Me.Altbot.Controls.Add(Me.BtnCost)
        Me.Altbot.Controls.Add(Me.BtnHd)
        Me.Altbot.Controls.Add(Me.CmdSrpay)
        Me.Altbot.Controls.Add(Me.BtnWeight)
        Me.Altbot.Controls.Add(Me.CmdCust)
        Me.Altbot.Controls.Add(Me.Lbl)
        Me.Altbot.Controls.Add(Me.LblTax)
        Me.Altbot.Controls.Add(Me.BtnCancel)
        Me.Altbot.Controls.Add(Me.BtnCopy)
        Me.Altbot.Controls.Add(Me.BtnPrint)
        Me.Altbot.Controls.Add(Me.BtnUpdate)
        Me.Altbot.Controls.Add(Me.btnexit)
        Me.Altbot.Controls.Add(Me.Btnsave)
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
        'BtnCost
        '
        Me.BtnCost.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCost.CausesValidation = False
        Me.BtnCost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCost.ForeColor = System.Drawing.Color.White
        Me.BtnCost.Image = CType(resources.GetObject("BtnCost.Image"), System.Drawing.Image)
        Me.BtnCost.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCost.Location = New System.Drawing.Point(549, 50)
        Me.BtnCost.Name = "BtnCost"
        Me.BtnCost.Size = New System.Drawing.Size(85, 56)
        Me.BtnCost.TabIndex = 139
        Me.BtnCost.TabStop = False
        Me.BtnCost.Text = "Cost"
        Me.BtnCost.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCost.UseVisualStyleBackColor = False
        '
        'BtnHd
        '
        Me.BtnHd.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnHd.CausesValidation = False
        Me.BtnHd.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHd.ForeColor = System.Drawing.Color.White
        Me.BtnHd.Image = CType(resources.GetObject("BtnHd.Image"), System.Drawing.Image)
        Me.BtnHd.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnHd.Location = New System.Drawing.Point(731, 49)
        Me.BtnHd.Name = "BtnHd"
        Me.BtnHd.Size = New System.Drawing.Size(85, 56)
        Me.BtnHd.TabIndex = 138
        Me.BtnHd.TabStop = False
        Me.BtnHd.Text = "AltF12 Home Deliv"
        Me.BtnHd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnHd.UseVisualStyleBackColor = False
        '
        'CmdSrpay
        '
        Me.CmdSrpay.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSrpay.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrpay.ForeColor = System.Drawing.Color.White
        Me.CmdSrpay.Image = CType(resources.GetObject("CmdSrpay.Image"), System.Drawing.Image)
        Me.CmdSrpay.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CmdSrpay.Location = New System.Drawing.Point(640, 49)
        Me.CmdSrpay.Name = "CmdSrpay"
        Me.CmdSrpay.Size = New System.Drawing.Size(85, 56)
        Me.CmdSrpay.TabIndex = 137
        Me.CmdSrpay.TabStop = False
        Me.CmdSrpay.Text = "F11 SRPay"
        Me.CmdSrpay.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CmdSrpay.UseVisualStyleBackColor = False
        '
        'BtnWeight
        '
        Me.BtnWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnWeight.CausesValidation = False
        Me.BtnWeight.Enabled = False
        Me.BtnWeight.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.BtnWeight.Image = CType(resources.GetObject("BtnWeight.Image"), System.Drawing.Image)
        Me.BtnWeight.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnWeight.Location = New System.Drawing.Point(554, 50)
        Me.BtnWeight.Name = "BtnWeight"
        Me.BtnWeight.Size = New System.Drawing.Size(85, 56)
        Me.BtnWeight.TabIndex = 128
        Me.BtnWeight.TabStop = False
        Me.BtnWeight.Text = "Sales"
        Me.BtnWeight.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnWeight.UseVisualStyleBackColor = False
        '
        'CmdCust
        '
        Me.CmdCust.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdCust.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCust.ForeColor = System.Drawing.Color.White
        Me.CmdCust.Image = CType(resources.GetObject("CmdCust.Image"), System.Drawing.Image)
        Me.CmdCust.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCust.Location = New System.Drawing.Point(461, 51)
        Me.CmdCust.Name = "CmdCust"
        Me.CmdCust.Size = New System.Drawing.Size(85, 56)
        Me.CmdCust.TabIndex = 126
        Me.CmdCust.TabStop = False
        Me.CmdCust.Text = "F9   Customer"
        Me.CmdCust.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCust.UseVisualStyleBackColor = False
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
        Me.BtnCancel.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCancel.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancel.Location = New System.Drawing.Point(100, 51)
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
        Me.BtnCopy.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCopy.CausesValidation = False
        Me.BtnCopy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopy.ForeColor = System.Drawing.Color.White
        Me.BtnCopy.Image = CType(resources.GetObject("BtnCopy.Image"), System.Drawing.Image)
        Me.BtnCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCopy.Location = New System.Drawing.Point(6, 50)
        Me.BtnCopy.Name = "BtnCopy"
        Me.BtnCopy.Size = New System.Drawing.Size(85, 56)
        Me.BtnCopy.TabIndex = 112
        Me.BtnCopy.TabStop = False
        Me.BtnCopy.Text = "Bill Cop&y"
        Me.BtnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCopy.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = CType(resources.GetObject("BtnPrint.Image"), System.Drawing.Image)
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPrint.Location = New System.Drawing.Point(370, 51)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 56)
        Me.BtnPrint.TabIndex = 110
        Me.BtnPrint.TabStop = False
        Me.BtnPrint.Text = "F1 Tender"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnUpdate
        '
        Me.BtnUpdate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUpdate.CausesValidation = False
        Me.BtnUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdate.ForeColor = System.Drawing.Color.White
        Me.BtnUpdate.Image = CType(resources.GetObject("BtnUpdate.Image"), System.Drawing.Image)
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUpdate.Location = New System.Drawing.Point(279, 51)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(85, 56)
        Me.BtnUpdate.TabIndex = 109
        Me.BtnUpdate.TabStop = False
        Me.BtnUpdate.Text = "F6 &Recall"
        Me.BtnUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUpdate.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnexit.Location = New System.Drawing.Point(826, 50)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 108
        Me.btnexit.TabStop = False
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = CType(resources.GetObject("Btnsave.Image"), System.Drawing.Image)
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btnsave.Location = New System.Drawing.Point(188, 51)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 56)
        Me.Btnsave.TabIndex = 106
        Me.Btnsave.TabStop = False
        Me.Btnsave.Text = "F4 &Hold"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btnsave.UseVisualStyleBackColor = False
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
        'AltTop
        '
        Me.AltTop.BackColor = System.Drawing.Color.LightSteelBlue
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
        Me.AltTop.Controls.Add(Me.Piclogo)
        Me.AltTop.Controls.Add(Me.AltPayment)
        Me.AltTop.Controls.Add(Me.Label21)
        Me.AltTop.Controls.Add(Me.TxtDes)
        Me.AltTop.Controls.Add(Me.TxtRate)
        Me.AltTop.Controls.Add(Me.ChkWeight)
        Me.AltTop.Controls.Add(Me.TxtQty)
        Me.AltTop.Controls.Add(Me.PictureBox1)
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
    End Sub

End Class
