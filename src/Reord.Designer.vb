<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reord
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reord))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.AlteaPanel5 = New BrideMex.AlteaPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpBdt = New System.Windows.Forms.DateTimePicker()
        Me.lblSuplier = New System.Windows.Forms.Label()
        Me.txtSupCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVouNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.LblBranchCap = New System.Windows.Forms.Label()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.AlteaPanel6 = New BrideMex.AlteaPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblCoin = New System.Windows.Forms.Label()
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
        Me.BtnList = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel6.SuspendLayout()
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
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.SystemColors.Window
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.DgvItem)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(7, 138)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(836, 348)
        Me.AlteaPanel5.TabIndex = 14
        '
        'DgvItem
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvItem.GridColor = System.Drawing.Color.Gray
        Me.DgvItem.Location = New System.Drawing.Point(5, 6)
        Me.DgvItem.Name = "DgvItem"
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.Size = New System.Drawing.Size(828, 336)
        Me.DgvItem.TabIndex = 16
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(849, 124)
        Me.AlteaPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.DtpBdt)
        Me.GroupBox2.Controls.Add(Me.lblSuplier)
        Me.GroupBox2.Controls.Add(Me.txtSupCode)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(836, 82)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(180, 53)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(244, 23)
        Me.LblBranch.TabIndex = 85
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(177, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 15)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpBdt
        '
        Me.DtpBdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpBdt.Location = New System.Drawing.Point(216, 24)
        Me.DtpBdt.Name = "DtpBdt"
        Me.DtpBdt.Size = New System.Drawing.Size(98, 20)
        Me.DtpBdt.TabIndex = 2
        '
        'lblSuplier
        '
        Me.lblSuplier.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSuplier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSuplier.Location = New System.Drawing.Point(480, 21)
        Me.lblSuplier.Name = "lblSuplier"
        Me.lblSuplier.Size = New System.Drawing.Size(236, 22)
        Me.lblSuplier.TabIndex = 50
        '
        'txtSupCode
        '
        Me.txtSupCode.BackColor = System.Drawing.Color.White
        Me.txtSupCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSupCode.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupCode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtSupCode.Location = New System.Drawing.Point(392, 21)
        Me.txtSupCode.MaxLength = 15
        Me.txtSupCode.Name = "txtSupCode"
        Me.txtSupCode.Size = New System.Drawing.Size(82, 22)
        Me.txtSupCode.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(320, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 15)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Party"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.AlteaPanel1.Size = New System.Drawing.Size(844, 57)
        Me.AlteaPanel1.TabIndex = 86
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(787, 5)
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
        Me.Label26.Size = New System.Drawing.Size(208, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "ORDER ENTRY"
        '
        'AlteaPanel6
        '
        Me.AlteaPanel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlteaPanel6.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.Controls.Add(Me.Label34)
        Me.AlteaPanel6.Controls.Add(Me.LblCoin)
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
        Me.AlteaPanel6.Controls.Add(Me.BtnList)
        Me.AlteaPanel6.Controls.Add(Me.btnexit)
        Me.AlteaPanel6.Controls.Add(Me.Btnsave)
        Me.AlteaPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel6.Location = New System.Drawing.Point(7, 391)
        Me.AlteaPanel6.Name = "AlteaPanel6"
        Me.AlteaPanel6.Size = New System.Drawing.Size(836, 198)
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
        Me.Label34.Visible = False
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
        Me.LblCoin.Visible = False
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
        Me.Label2.Visible = False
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
        Me.LblTax.Visible = False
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
        Me.Label16.Visible = False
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
        Me.TxtLess.Visible = False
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
        Me.TxtAdd.Visible = False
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
        Me.Label14.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(545, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 15)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Total"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNet
        '
        Me.LblNet.BackColor = System.Drawing.Color.AliceBlue
        Me.LblNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNet.Location = New System.Drawing.Point(579, 105)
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
        Me.Label12.Visible = False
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
        Me.LblDis.Visible = False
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
        Me.Label3.Visible = False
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
        Me.LblTot.Visible = False
        '
        'BtnList
        '
        Me.BtnList.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnList.ForeColor = System.Drawing.Color.White
        Me.BtnList.Image = CType(resources.GetObject("BtnList.Image"), System.Drawing.Image)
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
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(724, 147)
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
        Me.Btnsave.Location = New System.Drawing.Point(627, 147)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 37)
        Me.Btnsave.TabIndex = 49
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'Reord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(843, 601)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.Controls.Add(Me.AlteaPanel6)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "Reord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel5.ResumeLayout(False)
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel6.ResumeLayout(False)
        Me.AlteaPanel6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpBdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSuplier As System.Windows.Forms.Label
    Friend WithEvents txtSupCode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVouNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranchCap As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel6 As BrideMex.AlteaPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnList As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtLess As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblNet As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblDis As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTot As System.Windows.Forms.Label
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTax As System.Windows.Forms.Label
    Friend WithEvents DgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LblCoin As System.Windows.Forms.Label
End Class
