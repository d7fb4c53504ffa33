<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SPAdj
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SPAdj))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtVouNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.MskDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.DgvVehicle = New System.Windows.Forms.DataGridView()
        Me.CmdUpdate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FraAdhoc = New System.Windows.Forms.GroupBox()
        Me.TxtAref = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtcost = New System.Windows.Forms.TextBox()
        Me.TxtAun = New System.Windows.Forms.TextBox()
        Me.TxtAmrp = New System.Windows.Forms.TextBox()
        Me.TxtAexp = New System.Windows.Forms.TextBox()
        Me.TxtAdBn = New System.Windows.Forms.TextBox()
        Me.BtnAdok = New System.Windows.Forms.Button()
        Me.BtnAdclose = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FraStock = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblStock = New System.Windows.Forms.Label()
        Me.DgStock = New System.Windows.Forms.DataGridView()
        Me.DgvCopy = New System.Windows.Forms.DataGridView()
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.FraAdhoc.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FraStock.SuspendLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label10.Location = New System.Drawing.Point(167, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 18)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Date :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVouNo
        '
        Me.txtVouNo.BackColor = System.Drawing.Color.White
        Me.txtVouNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVouNo.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVouNo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtVouNo.Location = New System.Drawing.Point(79, 20)
        Me.txtVouNo.MaxLength = 10
        Me.txtVouNo.Name = "txtVouNo"
        Me.txtVouNo.Size = New System.Drawing.Size(82, 24)
        Me.txtVouNo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Book Antiqua", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 18)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Vou.No."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.LblError.Location = New System.Drawing.Point(79, 592)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 62
        '
        'MskDate
        '
        Me.MskDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.MskDate.CustomFormat = "dd/MM/yyyy"
        Me.MskDate.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.MskDate.Location = New System.Drawing.Point(216, 22)
        Me.MskDate.Name = "MskDate"
        Me.MskDate.Size = New System.Drawing.Size(97, 22)
        Me.MskDate.TabIndex = 1
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(853, 490)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(83, 42)
        Me.cmdExit.TabIndex = 12
        Me.cmdExit.Text = "   &Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.cmdSave.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.White
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(675, 490)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(83, 42)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'DgvVehicle
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        Me.DgvVehicle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvVehicle.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvVehicle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvVehicle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvVehicle.Location = New System.Drawing.Point(3, 50)
        Me.DgvVehicle.Name = "DgvVehicle"
        Me.DgvVehicle.RowHeadersVisible = False
        Me.DgvVehicle.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvVehicle.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvVehicle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvVehicle.Size = New System.Drawing.Size(890, 334)
        Me.DgvVehicle.TabIndex = 9
        '
        'CmdUpdate
        '
        Me.CmdUpdate.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdUpdate.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.CmdUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUpdate.ForeColor = System.Drawing.Color.White
        Me.CmdUpdate.Image = My.Resources.Resources.applications1
        Me.CmdUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdUpdate.Location = New System.Drawing.Point(764, 490)
        Me.CmdUpdate.Name = "CmdUpdate"
        Me.CmdUpdate.Size = New System.Drawing.Size(83, 42)
        Me.CmdUpdate.TabIndex = 11
        Me.CmdUpdate.Text = "&Update"
        Me.CmdUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdUpdate.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FraAdhoc)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.CmdUpdate)
        Me.GroupBox1.Controls.Add(Me.cmdExit)
        Me.GroupBox1.Controls.Add(Me.cmdSave)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(964, 538)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'FraAdhoc
        '
        Me.FraAdhoc.BackColor = System.Drawing.Color.Transparent
        Me.FraAdhoc.Controls.Add(Me.TxtAref)
        Me.FraAdhoc.Controls.Add(Me.Label2)
        Me.FraAdhoc.Controls.Add(Me.Txtcost)
        Me.FraAdhoc.Controls.Add(Me.TxtAun)
        Me.FraAdhoc.Controls.Add(Me.TxtAmrp)
        Me.FraAdhoc.Controls.Add(Me.TxtAexp)
        Me.FraAdhoc.Controls.Add(Me.TxtAdBn)
        Me.FraAdhoc.Controls.Add(Me.BtnAdok)
        Me.FraAdhoc.Controls.Add(Me.BtnAdclose)
        Me.FraAdhoc.Controls.Add(Me.Label24)
        Me.FraAdhoc.Controls.Add(Me.Label23)
        Me.FraAdhoc.Controls.Add(Me.Label22)
        Me.FraAdhoc.Controls.Add(Me.Label19)
        Me.FraAdhoc.Controls.Add(Me.Label18)
        Me.FraAdhoc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraAdhoc.ForeColor = System.Drawing.Color.MidnightBlue
        Me.FraAdhoc.Location = New System.Drawing.Point(27, 448)
        Me.FraAdhoc.Name = "FraAdhoc"
        Me.FraAdhoc.Size = New System.Drawing.Size(911, 84)
        Me.FraAdhoc.TabIndex = 95
        Me.FraAdhoc.TabStop = False
        Me.FraAdhoc.Text = "Add Batch"
        Me.FraAdhoc.Visible = False
        '
        'TxtAref
        '
        Me.TxtAref.BackColor = System.Drawing.Color.White
        Me.TxtAref.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAref.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAref.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAref.Location = New System.Drawing.Point(511, 45)
        Me.TxtAref.MaxLength = 10
        Me.TxtAref.Name = "TxtAref"
        Me.TxtAref.Size = New System.Drawing.Size(112, 27)
        Me.TxtAref.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(511, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 19)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Ref.No"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txtcost
        '
        Me.Txtcost.BackColor = System.Drawing.Color.White
        Me.Txtcost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtcost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtcost.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Txtcost.Location = New System.Drawing.Point(212, 45)
        Me.Txtcost.MaxLength = 15
        Me.Txtcost.Name = "Txtcost"
        Me.Txtcost.Size = New System.Drawing.Size(112, 27)
        Me.Txtcost.TabIndex = 113
        '
        'TxtAun
        '
        Me.TxtAun.BackColor = System.Drawing.Color.White
        Me.TxtAun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAun.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAun.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAun.Location = New System.Drawing.Point(430, 45)
        Me.TxtAun.MaxLength = 6
        Me.TxtAun.Name = "TxtAun"
        Me.TxtAun.Size = New System.Drawing.Size(75, 27)
        Me.TxtAun.TabIndex = 115
        Me.TxtAun.TabStop = False
        '
        'TxtAmrp
        '
        Me.TxtAmrp.BackColor = System.Drawing.Color.White
        Me.TxtAmrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAmrp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAmrp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAmrp.Location = New System.Drawing.Point(332, 45)
        Me.TxtAmrp.MaxLength = 10
        Me.TxtAmrp.Name = "TxtAmrp"
        Me.TxtAmrp.Size = New System.Drawing.Size(90, 27)
        Me.TxtAmrp.TabIndex = 114
        Me.TxtAmrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtAexp
        '
        Me.TxtAexp.BackColor = System.Drawing.Color.White
        Me.TxtAexp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAexp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAexp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAexp.Location = New System.Drawing.Point(131, 45)
        Me.TxtAexp.MaxLength = 4
        Me.TxtAexp.Name = "TxtAexp"
        Me.TxtAexp.Size = New System.Drawing.Size(75, 27)
        Me.TxtAexp.TabIndex = 112
        '
        'TxtAdBn
        '
        Me.TxtAdBn.BackColor = System.Drawing.Color.White
        Me.TxtAdBn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAdBn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAdBn.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtAdBn.Location = New System.Drawing.Point(6, 45)
        Me.TxtAdBn.MaxLength = 15
        Me.TxtAdBn.Name = "TxtAdBn"
        Me.TxtAdBn.Size = New System.Drawing.Size(121, 27)
        Me.TxtAdBn.TabIndex = 111
        '
        'BtnAdok
        '
        Me.BtnAdok.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnAdok.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdok.ForeColor = System.Drawing.Color.White
        Me.BtnAdok.Image = CType(resources.GetObject("BtnAdok.Image"), System.Drawing.Image)
        Me.BtnAdok.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAdok.Location = New System.Drawing.Point(756, 14)
        Me.BtnAdok.Name = "BtnAdok"
        Me.BtnAdok.Size = New System.Drawing.Size(69, 48)
        Me.BtnAdok.TabIndex = 119
        Me.BtnAdok.Text = "&Ok"
        Me.BtnAdok.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdok.UseVisualStyleBackColor = False
        '
        'BtnAdclose
        '
        Me.BtnAdclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnAdclose.CausesValidation = False
        Me.BtnAdclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdclose.ForeColor = System.Drawing.Color.White
        Me.BtnAdclose.Image = CType(resources.GetObject("BtnAdclose.Image"), System.Drawing.Image)
        Me.BtnAdclose.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnAdclose.Location = New System.Drawing.Point(831, 14)
        Me.BtnAdclose.Name = "BtnAdclose"
        Me.BtnAdclose.Size = New System.Drawing.Size(69, 48)
        Me.BtnAdclose.TabIndex = 120
        Me.BtnAdclose.Text = "&Close"
        Me.BtnAdclose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnAdclose.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.SteelBlue
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(212, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(114, 19)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "Cost"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.SteelBlue
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(430, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 19)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Pack"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.SteelBlue
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(332, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 19)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "M.R.P"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.SteelBlue
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(131, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 19)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Ex.Dt"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.SteelBlue
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(6, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(122, 19)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "Batch No."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.FraStock)
        Me.GroupBox2.Controls.Add(Me.DgvCopy)
        Me.GroupBox2.Controls.Add(Me.DgvVehicle)
        Me.GroupBox2.Controls.Add(Me.MskDate)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(3, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(959, 431)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'FraStock
        '
        Me.FraStock.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FraStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FraStock.Controls.Add(Me.Button1)
        Me.FraStock.Controls.Add(Me.Label17)
        Me.FraStock.Controls.Add(Me.LblStock)
        Me.FraStock.Controls.Add(Me.DgStock)
        Me.FraStock.Location = New System.Drawing.Point(216, 110)
        Me.FraStock.Name = "FraStock"
        Me.FraStock.Size = New System.Drawing.Size(612, 238)
        Me.FraStock.TabIndex = 95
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
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.AliceBlue
        Me.DgStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DgStock.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgStock.DefaultCellStyle = DataGridViewCellStyle1
        Me.DgStock.Location = New System.Drawing.Point(11, 5)
        Me.DgStock.Name = "DgStock"
        Me.DgStock.RowHeadersVisible = False
        Me.DgStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgStock.Size = New System.Drawing.Size(595, 177)
        Me.DgStock.TabIndex = 3
        '
        'DgvCopy
        '
        Me.DgvCopy.AllowUserToAddRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightBlue
        Me.DgvCopy.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvCopy.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCopy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvCopy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvCopy.Location = New System.Drawing.Point(672, 48)
        Me.DgvCopy.Name = "DgvCopy"
        Me.DgvCopy.RowHeadersVisible = False
        Me.DgvCopy.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvCopy.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvCopy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvCopy.Size = New System.Drawing.Size(221, 334)
        Me.DgvCopy.TabIndex = 42
        Me.DgvCopy.Visible = False
        '
        'AlteaPanel2
        '
        Me.AlteaPanel2.BackColor = System.Drawing.Color.SteelBlue
        Me.AlteaPanel2.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel2.BorderBottom = System.Drawing.Color.DarkRed
        Me.AlteaPanel2.BorderLeft = System.Drawing.Color.DarkRed
        Me.AlteaPanel2.BorderRight = System.Drawing.Color.DarkRed
        Me.AlteaPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlteaPanel2.BorderTop = System.Drawing.Color.DarkRed
        Me.AlteaPanel2.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel2.Controls.Add(Me.Label6)
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(-14, -2)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(982, 61)
        Me.AlteaPanel2.TabIndex = 63
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(921, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 56)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(21, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 26)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Stock Adjustment"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.SteelBlue
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.Resources.add1
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(456, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 48)
        Me.Button1.TabIndex = 120
        Me.Button1.Text = "Add Batch"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SPAdj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(969, 555)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblError)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "SPAdj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Adjustment"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.FraAdhoc.ResumeLayout(False)
        Me.FraAdhoc.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FraStock.ResumeLayout(False)
        Me.FraStock.PerformLayout()
        CType(Me.DgStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCopy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtVouNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents MskDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DgvVehicle As System.Windows.Forms.DataGridView
    Friend WithEvents CmdUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DgvCopy As System.Windows.Forms.DataGridView
    Friend WithEvents FraStock As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LblStock As System.Windows.Forms.Label
    Friend WithEvents DgStock As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FraAdhoc As System.Windows.Forms.GroupBox
    Friend WithEvents Txtcost As System.Windows.Forms.TextBox
    Friend WithEvents TxtAun As System.Windows.Forms.TextBox
    Friend WithEvents TxtAmrp As System.Windows.Forms.TextBox
    Friend WithEvents TxtAexp As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdBn As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdok As System.Windows.Forms.Button
    Friend WithEvents BtnAdclose As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtAref As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
