<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Repack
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label
        Me.FraStock = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LblStock = New System.Windows.Forms.Label
        Me.DgStock = New System.Windows.Forms.DataGridView
        Me.AlteaPanel6 = New BrideMex.AlteaPanel
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblNet = New System.Windows.Forms.Label
        Me.BtnUpdate = New System.Windows.Forms.Button
        Me.btnexit = New System.Windows.Forms.Button
        Me.Btnsave = New System.Windows.Forms.Button
        Me.AlteaPanel5 = New BrideMex.AlteaPanel
        Me.DgvItem = New System.Windows.Forms.DataGridView
        Me.AlteaPanel2 = New BrideMex.AlteaPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Txtqty = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Lblfrom = New System.Windows.Forms.Label
        Me.TxtFrom = New System.Windows.Forms.TextBox
        Me.LblBranch = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtVouNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBranch = New System.Windows.Forms.TextBox
        Me.LblBranchCap = New System.Windows.Forms.Label
        Me.AlteaPanel1 = New BrideMex.AlteaPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label26 = New System.Windows.Forms.Label
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraStock.SuspendLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel6.SuspendLayout()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'FraStock
        '
        Me.FraStock.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FraStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraStock.Controls.Add(Me.Label17)
        Me.FraStock.Controls.Add(Me.LblStock)
        Me.FraStock.Controls.Add(Me.DgStock)
        Me.FraStock.Location = New System.Drawing.Point(524, 113)
        Me.FraStock.Name = "FraStock"
        Me.FraStock.Size = New System.Drawing.Size(502, 210)
        Me.FraStock.TabIndex = 93
        Me.FraStock.TabStop = False
        Me.FraStock.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(72, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 19)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "Stock"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStock
        '
        Me.LblStock.AutoSize = True
        Me.LblStock.BackColor = System.Drawing.Color.AliceBlue
        Me.LblStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStock.ForeColor = System.Drawing.Color.DimGray
        Me.LblStock.Location = New System.Drawing.Point(125, 184)
        Me.LblStock.Name = "LblStock"
        Me.LblStock.Size = New System.Drawing.Size(2, 21)
        Me.LblStock.TabIndex = 100
        Me.LblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DgStock
        '
        Me.DgStock.AllowUserToAddRows = False
        Me.DgStock.AllowUserToDeleteRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.AliceBlue
        Me.DgStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.DgStock.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgStock.DefaultCellStyle = DataGridViewCellStyle17
        Me.DgStock.Location = New System.Drawing.Point(11, 5)
        Me.DgStock.Name = "DgStock"
        Me.DgStock.RowHeadersVisible = False
        Me.DgStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgStock.Size = New System.Drawing.Size(480, 177)
        Me.DgStock.TabIndex = 3
        '
        'AlteaPanel6
        '
        Me.AlteaPanel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlteaPanel6.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.Controls.Add(Me.Label11)
        Me.AlteaPanel6.Controls.Add(Me.LblNet)
        Me.AlteaPanel6.Controls.Add(Me.BtnUpdate)
        Me.AlteaPanel6.Controls.Add(Me.btnexit)
        Me.AlteaPanel6.Controls.Add(Me.Btnsave)
        Me.AlteaPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel6.Location = New System.Drawing.Point(7, 469)
        Me.AlteaPanel6.Name = "AlteaPanel6"
        Me.AlteaPanel6.Size = New System.Drawing.Size(1047, 127)
        Me.AlteaPanel6.TabIndex = 90
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label11.Location = New System.Drawing.Point(514, 43)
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
        Me.LblNet.Location = New System.Drawing.Point(548, 36)
        Me.LblNet.Name = "LblNet"
        Me.LblNet.Size = New System.Drawing.Size(102, 22)
        Me.LblNet.TabIndex = 77
        Me.LblNet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnUpdate
        '
        Me.BtnUpdate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdate.ForeColor = System.Drawing.Color.White
        Me.BtnUpdate.Image = My.Resources.Resources.applications
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnUpdate.Location = New System.Drawing.Point(535, 71)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(85, 56)
        Me.BtnUpdate.TabIndex = 52
        Me.BtnUpdate.Text = "&Update"
        Me.BtnUpdate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnUpdate.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnexit.Location = New System.Drawing.Point(626, 71)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(85, 56)
        Me.btnexit.TabIndex = 51
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Btnsave.Location = New System.Drawing.Point(444, 71)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 56)
        Me.Btnsave.TabIndex = 49
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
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
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(7, 176)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(1050, 293)
        Me.AlteaPanel5.TabIndex = 14
        '
        'DgvItem
        '
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvItem.Location = New System.Drawing.Point(9, 5)
        Me.DgvItem.Name = "DgvItem"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DgvItem.RowHeadersVisible = False
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvItem.Size = New System.Drawing.Size(1040, 283)
        Me.DgvItem.TabIndex = 15
        Me.DgvItem.TabStop = False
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(1076, 124)
        Me.AlteaPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Txtqty)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Lblfrom)
        Me.GroupBox2.Controls.Add(Me.TxtFrom)
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1049, 124)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(691, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 15)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Qty"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtqty
        '
        Me.Txtqty.BackColor = System.Drawing.Color.White
        Me.Txtqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtqty.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtqty.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Txtqty.Location = New System.Drawing.Point(724, 22)
        Me.Txtqty.MaxLength = 0
        Me.Txtqty.Name = "Txtqty"
        Me.Txtqty.Size = New System.Drawing.Size(115, 23)
        Me.Txtqty.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(177, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "Product From"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblfrom
        '
        Me.Lblfrom.BackColor = System.Drawing.Color.AliceBlue
        Me.Lblfrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblfrom.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfrom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Lblfrom.Location = New System.Drawing.Point(380, 22)
        Me.Lblfrom.Name = "Lblfrom"
        Me.Lblfrom.Size = New System.Drawing.Size(305, 23)
        Me.Lblfrom.TabIndex = 87
        '
        'TxtFrom
        '
        Me.TxtFrom.BackColor = System.Drawing.Color.White
        Me.TxtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFrom.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtFrom.Location = New System.Drawing.Point(265, 22)
        Me.TxtFrom.MaxLength = 15
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(115, 23)
        Me.TxtFrom.TabIndex = 1
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(88, 80)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(305, 23)
        Me.LblBranch.TabIndex = 85
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(339, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 15)
        Me.Label21.TabIndex = 59
        Me.Label21.Text = "Format"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.AlteaPanel1.Size = New System.Drawing.Size(1058, 57)
        Me.AlteaPanel1.TabIndex = 86
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1001, 3)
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
        Me.Label26.Size = New System.Drawing.Size(113, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Repack"
        '
        'Repack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1042, 595)
        Me.Controls.Add(Me.FraStock)
        Me.Controls.Add(Me.AlteaPanel6)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "Repack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraStock.ResumeLayout(False)
        Me.FraStock.PerformLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel6.ResumeLayout(False)
        Me.AlteaPanel6.PerformLayout()
        Me.AlteaPanel5.ResumeLayout(False)
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents DgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents AlteaPanel6 As BrideMex.AlteaPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblNet As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lblfrom As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtVouNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranchCap As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtqty As System.Windows.Forms.TextBox
    Friend WithEvents FraStock As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LblStock As System.Windows.Forms.Label
    Friend WithEvents DgStock As System.Windows.Forms.DataGridView
End Class
