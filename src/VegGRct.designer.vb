<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VegGRct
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VegGRct))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.AlteaPanel5 = New BrideMex.AlteaPanel()
        Me.DgvItem = New System.Windows.Forms.DataGridView()
        Me.TxtSho = New System.Windows.Forms.TextBox()
        Me.TxtDis2 = New System.Windows.Forms.TextBox()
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
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.lblSuplier = New System.Windows.Forms.Label()
        Me.txtSupCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBillNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVouNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBranch = New System.Windows.Forms.TextBox()
        Me.LblBranchCap = New System.Windows.Forms.Label()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.AlteaPanel6 = New BrideMex.AlteaPanel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtExp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FraLpo = New System.Windows.Forms.GroupBox()
        Me.CmdLpoOk = New System.Windows.Forms.Button()
        Me.CmdLexit = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtLess = New System.Windows.Forms.TextBox()
        Me.TxtAdd = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblNet = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTot = New System.Windows.Forms.Label()
        Me.BtnReorder = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.BtnPer = New System.Windows.Forms.Button()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlteaPanel6.SuspendLayout()
        Me.FraLpo.SuspendLayout()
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
        Me.AlteaPanel5.Controls.Add(Me.TxtSho)
        Me.AlteaPanel5.Controls.Add(Me.TxtDis2)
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
        Me.AlteaPanel5.Size = New System.Drawing.Size(1084, 314)
        Me.AlteaPanel5.TabIndex = 14
        '
        'DgvItem
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gainsboro
        Me.DgvItem.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvItem.CausesValidation = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvItem.GridColor = System.Drawing.Color.Gray
        Me.DgvItem.Location = New System.Drawing.Point(8, 4)
        Me.DgvItem.Name = "DgvItem"
        Me.DgvItem.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvItem.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvItem.Size = New System.Drawing.Size(1071, 310)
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
        'BtnAdd
        '
        Me.BtnAdd.BackColor = System.Drawing.Color.Transparent
        Me.BtnAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ForeColor = System.Drawing.Color.White
        Me.BtnAdd.Image = CType(resources.GetObject("BtnAdd.Image"), System.Drawing.Image)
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(1096, 124)
        Me.AlteaPanel2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LblBranch)
        Me.GroupBox2.Controls.Add(Me.LblError)
        Me.GroupBox2.Controls.Add(Me.lblSuplier)
        Me.GroupBox2.Controls.Add(Me.txtSupCode)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtBillNo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtVouNo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtBranch)
        Me.GroupBox2.Controls.Add(Me.LblBranchCap)
        Me.GroupBox2.Location = New System.Drawing.Point(11, -7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1085, 82)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(177, 51)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(304, 23)
        Me.LblBranch.TabIndex = 85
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
        Me.AlteaPanel1.Size = New System.Drawing.Size(1089, 57)
        Me.AlteaPanel1.TabIndex = 86
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1032, 3)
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
        Me.Label26.Size = New System.Drawing.Size(272, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Vegitable Purchase"
        '
        'AlteaPanel6
        '
        Me.AlteaPanel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlteaPanel6.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel6.BorderBottom = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderLeft = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderRight = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.BorderTop = System.Drawing.Color.GreenYellow
        Me.AlteaPanel6.Controls.Add(Me.BtnPer)
        Me.AlteaPanel6.Controls.Add(Me.Label32)
        Me.AlteaPanel6.Controls.Add(Me.TxtExp)
        Me.AlteaPanel6.Controls.Add(Me.Label2)
        Me.AlteaPanel6.Controls.Add(Me.FraLpo)
        Me.AlteaPanel6.Controls.Add(Me.Label16)
        Me.AlteaPanel6.Controls.Add(Me.TxtLess)
        Me.AlteaPanel6.Controls.Add(Me.TxtAdd)
        Me.AlteaPanel6.Controls.Add(Me.Label14)
        Me.AlteaPanel6.Controls.Add(Me.Label11)
        Me.AlteaPanel6.Controls.Add(Me.LblNet)
        Me.AlteaPanel6.Controls.Add(Me.Label3)
        Me.AlteaPanel6.Controls.Add(Me.LblTot)
        Me.AlteaPanel6.Controls.Add(Me.BtnReorder)
        Me.AlteaPanel6.Controls.Add(Me.BtnUpdate)
        Me.AlteaPanel6.Controls.Add(Me.btnexit)
        Me.AlteaPanel6.Controls.Add(Me.Btnsave)
        Me.AlteaPanel6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlteaPanel6.Location = New System.Drawing.Point(7, 405)
        Me.AlteaPanel6.Name = "AlteaPanel6"
        Me.AlteaPanel6.Size = New System.Drawing.Size(1081, 179)
        Me.AlteaPanel6.TabIndex = 90
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label32.Location = New System.Drawing.Point(821, 82)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 15)
        Me.Label32.TabIndex = 132
        Me.Label32.Text = "Expense"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExp
        '
        Me.TxtExp.BackColor = System.Drawing.Color.White
        Me.TxtExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtExp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtExp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtExp.Location = New System.Drawing.Point(879, 75)
        Me.TxtExp.MaxLength = 15
        Me.TxtExp.Name = "TxtExp"
        Me.TxtExp.Size = New System.Drawing.Size(186, 22)
        Me.TxtExp.TabIndex = 49
        Me.TxtExp.TabStop = False
        Me.TxtExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(840, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Total"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FraLpo
        '
        Me.FraLpo.BackColor = System.Drawing.Color.Transparent
        Me.FraLpo.Controls.Add(Me.CmdLpoOk)
        Me.FraLpo.Controls.Add(Me.CmdLexit)
        Me.FraLpo.Controls.Add(Me.Label10)
        Me.FraLpo.Controls.Add(Me.DtpFr)
        Me.FraLpo.Location = New System.Drawing.Point(9, 99)
        Me.FraLpo.Name = "FraLpo"
        Me.FraLpo.Size = New System.Drawing.Size(542, 70)
        Me.FraLpo.TabIndex = 128
        Me.FraLpo.TabStop = False
        Me.FraLpo.Visible = False
        '
        'CmdLpoOk
        '
        Me.CmdLpoOk.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdLpoOk.CausesValidation = False
        Me.CmdLpoOk.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLpoOk.ForeColor = System.Drawing.Color.White
        Me.CmdLpoOk.Image = My.Resources.Resources.check
        Me.CmdLpoOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLpoOk.Location = New System.Drawing.Point(359, 17)
        Me.CmdLpoOk.Name = "CmdLpoOk"
        Me.CmdLpoOk.Size = New System.Drawing.Size(85, 37)
        Me.CmdLpoOk.TabIndex = 133
        Me.CmdLpoOk.Text = "OK"
        Me.CmdLpoOk.UseVisualStyleBackColor = False
        '
        'CmdLexit
        '
        Me.CmdLexit.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdLexit.CausesValidation = False
        Me.CmdLexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdLexit.ForeColor = System.Drawing.Color.White
        Me.CmdLexit.Image = CType(resources.GetObject("CmdLexit.Image"), System.Drawing.Image)
        Me.CmdLexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLexit.Location = New System.Drawing.Point(450, 17)
        Me.CmdLexit.Name = "CmdLexit"
        Me.CmdLexit.Size = New System.Drawing.Size(85, 37)
        Me.CmdLexit.TabIndex = 132
        Me.CmdLexit.Text = "&Close"
        Me.CmdLexit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdLexit.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(26, 26)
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
        Me.DtpFr.Location = New System.Drawing.Point(73, 23)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(110, 26)
        Me.DtpFr.TabIndex = 1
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
        Me.Label11.Location = New System.Drawing.Point(845, 112)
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
        Me.LblNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNet.Location = New System.Drawing.Point(879, 105)
        Me.LblNet.Name = "LblNet"
        Me.LblNet.Size = New System.Drawing.Size(186, 22)
        Me.LblNet.TabIndex = 77
        Me.LblNet.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.LblTot.Location = New System.Drawing.Point(879, 50)
        Me.LblTot.Name = "LblTot"
        Me.LblTot.Size = New System.Drawing.Size(186, 22)
        Me.LblTot.TabIndex = 73
        Me.LblTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnReorder
        '
        Me.BtnReorder.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnReorder.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReorder.ForeColor = System.Drawing.Color.White
        Me.BtnReorder.Image = CType(resources.GetObject("BtnReorder.Image"), System.Drawing.Image)
        Me.BtnReorder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReorder.Location = New System.Drawing.Point(666, 135)
        Me.BtnReorder.Name = "BtnReorder"
        Me.BtnReorder.Size = New System.Drawing.Size(85, 37)
        Me.BtnReorder.TabIndex = 55
        Me.BtnReorder.Text = "&LPO"
        Me.BtnReorder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReorder.UseVisualStyleBackColor = False
        '
        'BtnUpdate
        '
        Me.BtnUpdate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUpdate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpdate.ForeColor = System.Drawing.Color.White
        Me.BtnUpdate.Image = CType(resources.GetObject("BtnUpdate.Image"), System.Drawing.Image)
        Me.BtnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUpdate.Location = New System.Drawing.Point(848, 135)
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
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(941, 135)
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
        Me.Btnsave.Location = New System.Drawing.Point(757, 135)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(85, 37)
        Me.Btnsave.TabIndex = 50
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'BtnPer
        '
        Me.BtnPer.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPer.CausesValidation = False
        Me.BtnPer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPer.ForeColor = System.Drawing.Color.White
        Me.BtnPer.Image = My.Resources.Resources.APPTL
        Me.BtnPer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnPer.Location = New System.Drawing.Point(569, 135)
        Me.BtnPer.Name = "BtnPer"
        Me.BtnPer.Size = New System.Drawing.Size(85, 37)
        Me.BtnPer.TabIndex = 133
        Me.BtnPer.TabStop = False
        Me.BtnPer.Text = "Print"
        Me.BtnPer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnPer.UseVisualStyleBackColor = False
        '
        'VegGRct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1092, 586)
        Me.Controls.Add(Me.AlteaPanel5)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.Controls.Add(Me.AlteaPanel6)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "VegGRct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.DgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel6.ResumeLayout(False)
        Me.AlteaPanel6.PerformLayout()
        Me.FraLpo.ResumeLayout(False)
        Me.FraLpo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSuplier As System.Windows.Forms.Label
    Friend WithEvents txtSupCode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBillNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVouNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblpc As System.Windows.Forms.Label
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranchCap As System.Windows.Forms.Label
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel6 As BrideMex.AlteaPanel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnUpdate As System.Windows.Forms.Button
    Friend WithEvents BtnReorder As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtLess As System.Windows.Forms.TextBox
    Friend WithEvents TxtAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblNet As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTot As System.Windows.Forms.Label
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents TxtPc As System.Windows.Forms.TextBox
    Friend WithEvents TxtSlno As System.Windows.Forms.TextBox
    Friend WithEvents TxtPtax As System.Windows.Forms.TextBox
    Friend WithEvents TxtTps As System.Windows.Forms.TextBox
    Friend WithEvents TxtFrq As System.Windows.Forms.TextBox
    Friend WithEvents TxtEqty As System.Windows.Forms.TextBox
    Friend WithEvents TxtPrt As System.Windows.Forms.TextBox
    Friend WithEvents TxtSrt As System.Windows.Forms.TextBox
    Friend WithEvents TxtRepl As System.Windows.Forms.TextBox
    Friend WithEvents TxtAmt As System.Windows.Forms.TextBox
    Friend WithEvents TxtMrp As System.Windows.Forms.TextBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents TxtDis As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtDis2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSho As System.Windows.Forms.TextBox
    Friend WithEvents DgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents FraLpo As System.Windows.Forms.GroupBox
    Friend WithEvents CmdLexit As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdLpoOk As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtExp As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnPer As System.Windows.Forms.Button
End Class
