<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayVou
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayVou))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.lblplace = New System.Windows.Forms.Label()
        Me.lblbr = New System.Windows.Forms.Label()
        Me.lblseqno = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.TxtNar = New System.Windows.Forms.TextBox()
        Me.txtBc = New System.Windows.Forms.TextBox()
        Me.txtRem = New System.Windows.Forms.TextBox()
        Me.Framain = New System.Windows.Forms.GroupBox()
        Me.LblError = New System.Windows.Forms.Label()
        Me.DgvVehicle = New System.Windows.Forms.DataGridView()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Dtpdt = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtVou = New System.Windows.Forms.TextBox()
        Me.LblBc = New System.Windows.Forms.Label()
        Me.LblCabank = New System.Windows.Forms.Label()
        Me.FraSave = New System.Windows.Forms.GroupBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FraCol = New System.Windows.Forms.GroupBox()
        Me.Lblslno = New System.Windows.Forms.Label()
        Me.LblAdj = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblBal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblCol = New System.Windows.Forms.Label()
        Me.ColGrid = New System.Windows.Forms.DataGridView()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.AlteaPanel5 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblaccountmaster = New System.Windows.Forms.Label()
        Me.Framain.SuspendLayout()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraSave.SuspendLayout()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCol.SuspendLayout()
        CType(Me.ColGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label7.Location = New System.Drawing.Point(241, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 19)
        Me.Label7.TabIndex = 30
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.ForeColor = System.Drawing.Color.Black
        Me.lblcode.Location = New System.Drawing.Point(43, 19)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(54, 16)
        Me.lblcode.TabIndex = 13
        Me.lblcode.Text = "Vou.No."
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.ForeColor = System.Drawing.Color.Black
        Me.lblname.Location = New System.Drawing.Point(29, 48)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(72, 16)
        Me.lblname.TabIndex = 47
        Me.lblname.Text = "Cash/Bank"
        '
        'lblplace
        '
        Me.lblplace.AutoSize = True
        Me.lblplace.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplace.ForeColor = System.Drawing.Color.Black
        Me.lblplace.Location = New System.Drawing.Point(29, 372)
        Me.lblplace.Name = "lblplace"
        Me.lblplace.Size = New System.Drawing.Size(64, 16)
        Me.lblplace.TabIndex = 47
        Me.lblplace.Text = "Narration:"
        '
        'lblbr
        '
        Me.lblbr.AutoSize = True
        Me.lblbr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbr.ForeColor = System.Drawing.Color.Black
        Me.lblbr.Location = New System.Drawing.Point(232, 19)
        Me.lblbr.Name = "lblbr"
        Me.lblbr.Size = New System.Drawing.Size(53, 16)
        Me.lblbr.TabIndex = 47
        Me.lblbr.Text = "Branch:"
        Me.lblbr.Visible = False
        '
        'lblseqno
        '
        Me.lblseqno.AutoSize = True
        Me.lblseqno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseqno.ForeColor = System.Drawing.Color.Black
        Me.lblseqno.Location = New System.Drawing.Point(450, 342)
        Me.lblseqno.Name = "lblseqno"
        Me.lblseqno.Size = New System.Drawing.Size(39, 16)
        Me.lblseqno.TabIndex = 47
        Me.lblseqno.Text = "Total:"
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.Location = New System.Drawing.Point(96, 48)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(131, 23)
        Me.txtcode.TabIndex = 3
        '
        'TxtNar
        '
        Me.TxtNar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNar.Location = New System.Drawing.Point(96, 370)
        Me.TxtNar.MaxLength = 100
        Me.TxtNar.Name = "TxtNar"
        Me.TxtNar.Size = New System.Drawing.Size(774, 23)
        Me.TxtNar.TabIndex = 7
        '
        'txtBc
        '
        Me.txtBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBc.Location = New System.Drawing.Point(280, 16)
        Me.txtBc.MaxLength = 3
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(75, 23)
        Me.txtBc.TabIndex = 1
        Me.txtBc.Visible = False
        '
        'txtRem
        '
        Me.txtRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRem.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRem.Location = New System.Drawing.Point(615, 47)
        Me.txtRem.MaxLength = 25
        Me.txtRem.Name = "txtRem"
        Me.txtRem.Size = New System.Drawing.Size(267, 23)
        Me.txtRem.TabIndex = 4
        '
        'Framain
        '
        Me.Framain.BackColor = System.Drawing.Color.Transparent
        Me.Framain.Controls.Add(Me.LblError)
        Me.Framain.Controls.Add(Me.DgvVehicle)
        Me.Framain.Controls.Add(Me.LblTotal)
        Me.Framain.Controls.Add(Me.Label2)
        Me.Framain.Controls.Add(Me.Dtpdt)
        Me.Framain.Controls.Add(Me.Label1)
        Me.Framain.Controls.Add(Me.TxtVou)
        Me.Framain.Controls.Add(Me.LblBc)
        Me.Framain.Controls.Add(Me.LblCabank)
        Me.Framain.Controls.Add(Me.lblcode)
        Me.Framain.Controls.Add(Me.txtcode)
        Me.Framain.Controls.Add(Me.lblname)
        Me.Framain.Controls.Add(Me.lblplace)
        Me.Framain.Controls.Add(Me.TxtNar)
        Me.Framain.Controls.Add(Me.txtRem)
        Me.Framain.Controls.Add(Me.lblseqno)
        Me.Framain.Controls.Add(Me.txtBc)
        Me.Framain.Controls.Add(Me.lblbr)
        Me.Framain.Location = New System.Drawing.Point(12, 58)
        Me.Framain.Name = "Framain"
        Me.Framain.Size = New System.Drawing.Size(1002, 403)
        Me.Framain.TabIndex = 0
        Me.Framain.TabStop = False
        '
        'LblError
        '
        Me.LblError.AutoSize = True
        Me.LblError.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblError.ForeColor = System.Drawing.Color.Red
        Me.ErrMsg.SetIconAlignment(Me.LblError, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.LblError.Location = New System.Drawing.Point(42, 343)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 63
        '
        'DgvVehicle
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvVehicle.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DgvVehicle.BackgroundColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvVehicle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DgvVehicle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvVehicle.Location = New System.Drawing.Point(23, 81)
        Me.DgvVehicle.Name = "DgvVehicle"
        Me.DgvVehicle.RowHeadersVisible = False
        Me.DgvVehicle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvVehicle.Size = New System.Drawing.Size(973, 247)
        Me.DgvVehicle.TabIndex = 6
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.AliceBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblTotal.Location = New System.Drawing.Point(503, 342)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(176, 20)
        Me.LblTotal.TabIndex = 50
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(556, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Remark:"
        '
        'Dtpdt
        '
        Me.Dtpdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpdt.Location = New System.Drawing.Point(666, 18)
        Me.Dtpdt.Name = "Dtpdt"
        Me.Dtpdt.Size = New System.Drawing.Size(98, 22)
        Me.Dtpdt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(621, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Date:"
        '
        'TxtVou
        '
        Me.TxtVou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVou.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVou.Location = New System.Drawing.Point(96, 17)
        Me.TxtVou.MaxLength = 15
        Me.TxtVou.Name = "TxtVou"
        Me.TxtVou.Size = New System.Drawing.Size(130, 23)
        Me.TxtVou.TabIndex = 0
        '
        'LblBc
        '
        Me.LblBc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBc.Location = New System.Drawing.Point(361, 17)
        Me.LblBc.Name = "LblBc"
        Me.LblBc.Size = New System.Drawing.Size(218, 20)
        Me.LblBc.TabIndex = 5
        Me.LblBc.Visible = False
        '
        'LblCabank
        '
        Me.LblCabank.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCabank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCabank.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCabank.Location = New System.Drawing.Point(235, 48)
        Me.LblCabank.Name = "LblCabank"
        Me.LblCabank.Size = New System.Drawing.Size(317, 23)
        Me.LblCabank.TabIndex = 10
        '
        'FraSave
        '
        Me.FraSave.BackColor = System.Drawing.Color.Transparent
        Me.FraSave.Controls.Add(Me.cmdExit)
        Me.FraSave.Controls.Add(Me.cmdDelete)
        Me.FraSave.Controls.Add(Me.CmdSave)
        Me.FraSave.Location = New System.Drawing.Point(636, 467)
        Me.FraSave.Name = "FraSave"
        Me.FraSave.Size = New System.Drawing.Size(264, 54)
        Me.FraSave.TabIndex = 3
        Me.FraSave.TabStop = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = Global.BrideMex.My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(181, 11)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 41)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "&Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = Global.BrideMex.My.Resources.Resources.delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDelete.Location = New System.Drawing.Point(95, 10)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 42)
        Me.cmdDelete.TabIndex = 9
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSave.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.CmdSave.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.CmdSave.ForeColor = System.Drawing.Color.White
        Me.CmdSave.Image = Global.BrideMex.My.Resources.Resources.save
        Me.CmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSave.Location = New System.Drawing.Point(6, 10)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(83, 42)
        Me.CmdSave.TabIndex = 8
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'ErrMsg
        '
        Me.ErrMsg.ContainerControl = Me
        '
        'FraCol
        '
        Me.FraCol.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FraCol.Controls.Add(Me.Lblslno)
        Me.FraCol.Controls.Add(Me.LblAdj)
        Me.FraCol.Controls.Add(Me.Label4)
        Me.FraCol.Controls.Add(Me.LblBal)
        Me.FraCol.Controls.Add(Me.Label3)
        Me.FraCol.Controls.Add(Me.LblCol)
        Me.FraCol.Controls.Add(Me.ColGrid)
        Me.FraCol.Controls.Add(Me.Label7)
        Me.FraCol.Location = New System.Drawing.Point(465, 12)
        Me.FraCol.Name = "FraCol"
        Me.FraCol.Size = New System.Drawing.Size(572, 418)
        Me.FraCol.TabIndex = 44
        Me.FraCol.TabStop = False
        Me.FraCol.Visible = False
        '
        'Lblslno
        '
        Me.Lblslno.AutoSize = True
        Me.Lblslno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblslno.ForeColor = System.Drawing.Color.Black
        Me.Lblslno.Location = New System.Drawing.Point(60, 390)
        Me.Lblslno.Name = "Lblslno"
        Me.Lblslno.Size = New System.Drawing.Size(32, 16)
        Me.Lblslno.TabIndex = 54
        Me.Lblslno.Text = "slno"
        Me.Lblslno.Visible = False
        '
        'LblAdj
        '
        Me.LblAdj.BackColor = System.Drawing.Color.AliceBlue
        Me.LblAdj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblAdj.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAdj.Location = New System.Drawing.Point(352, 352)
        Me.LblAdj.Name = "LblAdj"
        Me.LblAdj.Size = New System.Drawing.Size(112, 23)
        Me.LblAdj.TabIndex = 53
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(173, 352)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Balance:"
        '
        'LblBal
        '
        Me.LblBal.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBal.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBal.Location = New System.Drawing.Point(238, 351)
        Me.LblBal.Name = "LblBal"
        Me.LblBal.Size = New System.Drawing.Size(108, 23)
        Me.LblBal.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(11, 350)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Total:"
        '
        'LblCol
        '
        Me.LblCol.BackColor = System.Drawing.Color.AliceBlue
        Me.LblCol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCol.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCol.Location = New System.Drawing.Point(55, 349)
        Me.LblCol.Name = "LblCol"
        Me.LblCol.Size = New System.Drawing.Size(112, 23)
        Me.LblCol.TabIndex = 32
        '
        'ColGrid
        '
        Me.ColGrid.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.ColGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ColGrid.BackgroundColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ColGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ColGrid.Location = New System.Drawing.Point(6, 19)
        Me.ColGrid.Name = "ColGrid"
        Me.ColGrid.RowHeadersVisible = False
        Me.ColGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ColGrid.Size = New System.Drawing.Size(559, 321)
        Me.ColGrid.TabIndex = 5
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = Global.BrideMex.My.Resources.Resources.brarinex_1
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(-17, -17)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox2.MaximumSize = New System.Drawing.Size(1890, 1890)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1000, 0)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.Color.SteelBlue
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.GhostWhite
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Red
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel5.Controls.Add(Me.lblaccountmaster)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(-1, 2)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(1041, 51)
        Me.AlteaPanel5.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(984, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 51
        Me.PictureBox1.TabStop = False
        '
        'lblaccountmaster
        '
        Me.lblaccountmaster.AutoSize = True
        Me.lblaccountmaster.BackColor = System.Drawing.Color.Transparent
        Me.lblaccountmaster.Font = New System.Drawing.Font("Calibri", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaccountmaster.ForeColor = System.Drawing.Color.White
        Me.lblaccountmaster.Location = New System.Drawing.Point(9, 13)
        Me.lblaccountmaster.Name = "lblaccountmaster"
        Me.lblaccountmaster.Size = New System.Drawing.Size(177, 24)
        Me.lblaccountmaster.TabIndex = 49
        Me.lblaccountmaster.Text = "PAYMENT VOUCHER"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PayVou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1039, 523)
        Me.Controls.Add(Me.FraCol)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.FraSave)
        Me.Controls.Add(Me.Framain)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "PayVou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Framain.ResumeLayout(False)
        Me.Framain.PerformLayout()
        CType(Me.DgvVehicle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraSave.ResumeLayout(False)
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCol.ResumeLayout(False)
        Me.FraCol.PerformLayout()
        CType(Me.ColGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents lblplace As System.Windows.Forms.Label
    Friend WithEvents lblbr As System.Windows.Forms.Label
    Friend WithEvents lblseqno As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtNar As System.Windows.Forms.TextBox
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents txtRem As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Framain As System.Windows.Forms.GroupBox
    Friend WithEvents LblCabank As System.Windows.Forms.Label
    Friend WithEvents LblBc As System.Windows.Forms.Label
    Friend WithEvents FraSave As System.Windows.Forms.GroupBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents TxtVou As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Dtpdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents DgvVehicle As System.Windows.Forms.DataGridView
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents FraCol As System.Windows.Forms.GroupBox
    Friend WithEvents ColGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblBal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblCol As System.Windows.Forms.Label
    Friend WithEvents LblAdj As System.Windows.Forms.Label
    Friend WithEvents Lblslno As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
