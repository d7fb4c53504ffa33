<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Groupmaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Groupmaster))
        Me.txtShortHeading = New System.Windows.Forms.TextBox
        Me.Cmbtyp = New System.Windows.Forms.ComboBox
        Me.Txtseqno = New System.Windows.Forms.TextBox
        Me.Txtunder = New System.Windows.Forms.TextBox
        Me.lbl1under = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.AlteaPanel2 = New BrideMex.AlteaPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FraAra = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.FraEng = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Lblshortheading = New System.Windows.Forms.Label
        Me.Lblseqno = New System.Windows.Forms.Label
        Me.Lblunder = New System.Windows.Forms.Label
        Me.Lblname = New System.Windows.Forms.Label
        Me.Lblcode = New System.Windows.Forms.Label
        Me.AlteaPanel5 = New BrideMex.AlteaPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblaccountmaster = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.CmdSave = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAdd3 = New System.Windows.Forms.TextBox
        Me.AlteaPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FraAra.SuspendLayout()
        Me.FraEng.SuspendLayout()
        Me.AlteaPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtShortHeading
        '
        Me.txtShortHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShortHeading.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortHeading.ForeColor = System.Drawing.Color.Black
        Me.txtShortHeading.Location = New System.Drawing.Point(160, 240)
        Me.txtShortHeading.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtShortHeading.MaxLength = 50
        Me.txtShortHeading.Name = "txtShortHeading"
        Me.txtShortHeading.Size = New System.Drawing.Size(118, 23)
        Me.txtShortHeading.TabIndex = 5
        '
        'Cmbtyp
        '
        Me.Cmbtyp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmbtyp.FormattingEnabled = True
        Me.Cmbtyp.Items.AddRange(New Object() {"  Asset", "  Liability", "  Income", "  Expenditure"})
        Me.Cmbtyp.Location = New System.Drawing.Point(160, 140)
        Me.Cmbtyp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Cmbtyp.Name = "Cmbtyp"
        Me.Cmbtyp.Size = New System.Drawing.Size(300, 27)
        Me.Cmbtyp.TabIndex = 2
        Me.Cmbtyp.Text = "Asset"
        '
        'Txtseqno
        '
        Me.Txtseqno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtseqno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtseqno.ForeColor = System.Drawing.Color.Black
        Me.Txtseqno.Location = New System.Drawing.Point(160, 208)
        Me.Txtseqno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtseqno.MaxLength = 3
        Me.Txtseqno.Name = "Txtseqno"
        Me.Txtseqno.Size = New System.Drawing.Size(69, 23)
        Me.Txtseqno.TabIndex = 4
        '
        'Txtunder
        '
        Me.Txtunder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtunder.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtunder.ForeColor = System.Drawing.Color.Black
        Me.Txtunder.Location = New System.Drawing.Point(160, 176)
        Me.Txtunder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtunder.MaxLength = 3
        Me.Txtunder.Name = "Txtunder"
        Me.Txtunder.Size = New System.Drawing.Size(69, 23)
        Me.Txtunder.TabIndex = 3
        '
        'lbl1under
        '
        Me.lbl1under.BackColor = System.Drawing.Color.AliceBlue
        Me.lbl1under.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1under.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1under.ForeColor = System.Drawing.Color.Black
        Me.lbl1under.Location = New System.Drawing.Point(235, 176)
        Me.lbl1under.Name = "lbl1under"
        Me.lbl1under.Size = New System.Drawing.Size(220, 20)
        Me.lbl1under.TabIndex = 57
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.Black
        Me.txtName.Location = New System.Drawing.Point(160, 104)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 23)
        Me.txtName.TabIndex = 1
        '
        'txtCode
        '
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.Color.Black
        Me.txtCode.Location = New System.Drawing.Point(160, 68)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCode.MaxLength = 3
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(69, 23)
        Me.txtCode.TabIndex = 0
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
        Me.AlteaPanel2.Controls.Add(Me.GroupBox1)
        Me.AlteaPanel2.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.AlteaPanel2.Location = New System.Drawing.Point(0, -18)
        Me.AlteaPanel2.Name = "AlteaPanel2"
        Me.AlteaPanel2.Size = New System.Drawing.Size(555, 396)
        Me.AlteaPanel2.TabIndex = 52
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.FraAra)
        Me.GroupBox1.Controls.Add(Me.FraEng)
        Me.GroupBox1.Controls.Add(Me.AlteaPanel5)
        Me.GroupBox1.Controls.Add(Me.cmdExit)
        Me.GroupBox1.Controls.Add(Me.cmdDelete)
        Me.GroupBox1.Controls.Add(Me.CmdSave)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtAdd3)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 378)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'FraAra
        '
        Me.FraAra.Controls.Add(Me.Label1)
        Me.FraAra.Controls.Add(Me.Label4)
        Me.FraAra.Controls.Add(Me.Label5)
        Me.FraAra.Controls.Add(Me.Label6)
        Me.FraAra.Controls.Add(Me.Label8)
        Me.FraAra.Controls.Add(Me.Label9)
        Me.FraAra.Location = New System.Drawing.Point(49, 54)
        Me.FraAra.Name = "FraAra"
        Me.FraAra.Size = New System.Drawing.Size(97, 219)
        Me.FraAra.TabIndex = 52
        Me.FraAra.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(54, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 19)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "النوع"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 186)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 19)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "عنوان قصيرة"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(53, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 19)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "ترتيب"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(60, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 19)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "تحت"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(54, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 19)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "الاسم"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(56, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 19)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "الكود"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FraEng
        '
        Me.FraEng.Controls.Add(Me.Label3)
        Me.FraEng.Controls.Add(Me.Lblshortheading)
        Me.FraEng.Controls.Add(Me.Lblseqno)
        Me.FraEng.Controls.Add(Me.Lblunder)
        Me.FraEng.Controls.Add(Me.Lblname)
        Me.FraEng.Controls.Add(Me.Lblcode)
        Me.FraEng.Location = New System.Drawing.Point(55, 54)
        Me.FraEng.Name = "FraEng"
        Me.FraEng.Size = New System.Drawing.Size(97, 219)
        Me.FraEng.TabIndex = 51
        Me.FraEng.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(59, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Type:"
        '
        'Lblshortheading
        '
        Me.Lblshortheading.AutoSize = True
        Me.Lblshortheading.BackColor = System.Drawing.Color.Transparent
        Me.Lblshortheading.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblshortheading.ForeColor = System.Drawing.Color.Black
        Me.Lblshortheading.Location = New System.Drawing.Point(4, 186)
        Me.Lblshortheading.Name = "Lblshortheading"
        Me.Lblshortheading.Size = New System.Drawing.Size(94, 16)
        Me.Lblshortheading.TabIndex = 49
        Me.Lblshortheading.Text = "Short Heading:"
        '
        'Lblseqno
        '
        Me.Lblseqno.AutoSize = True
        Me.Lblseqno.BackColor = System.Drawing.Color.Transparent
        Me.Lblseqno.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblseqno.ForeColor = System.Drawing.Color.Black
        Me.Lblseqno.Location = New System.Drawing.Point(39, 155)
        Me.Lblseqno.Name = "Lblseqno"
        Me.Lblseqno.Size = New System.Drawing.Size(59, 16)
        Me.Lblseqno.TabIndex = 48
        Me.Lblseqno.Text = "Seq. No:"
        Me.Lblseqno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblunder
        '
        Me.Lblunder.AutoSize = True
        Me.Lblunder.BackColor = System.Drawing.Color.Transparent
        Me.Lblunder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblunder.ForeColor = System.Drawing.Color.Black
        Me.Lblunder.Location = New System.Drawing.Point(52, 122)
        Me.Lblunder.Name = "Lblunder"
        Me.Lblunder.Size = New System.Drawing.Size(46, 16)
        Me.Lblunder.TabIndex = 47
        Me.Lblunder.Text = "Under:"
        Me.Lblunder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblname
        '
        Me.Lblname.AutoSize = True
        Me.Lblname.BackColor = System.Drawing.Color.Transparent
        Me.Lblname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblname.ForeColor = System.Drawing.Color.Black
        Me.Lblname.Location = New System.Drawing.Point(52, 50)
        Me.Lblname.Name = "Lblname"
        Me.Lblname.Size = New System.Drawing.Size(46, 16)
        Me.Lblname.TabIndex = 46
        Me.Lblname.Text = "Name:"
        Me.Lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblcode
        '
        Me.Lblcode.AutoSize = True
        Me.Lblcode.BackColor = System.Drawing.Color.Transparent
        Me.Lblcode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblcode.ForeColor = System.Drawing.Color.Black
        Me.Lblcode.Location = New System.Drawing.Point(56, 21)
        Me.Lblcode.Name = "Lblcode"
        Me.Lblcode.Size = New System.Drawing.Size(42, 16)
        Me.Lblcode.TabIndex = 15
        Me.Lblcode.Text = "Code:"
        Me.Lblcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlteaPanel5
        '
        Me.AlteaPanel5.BackColor = System.Drawing.Color.SteelBlue
        Me.AlteaPanel5.BackColor2 = System.Drawing.Color.White
        Me.AlteaPanel5.BorderBottom = System.Drawing.Color.Red
        Me.AlteaPanel5.BorderLeft = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderRight = System.Drawing.Color.Black
        Me.AlteaPanel5.BorderTop = System.Drawing.Color.Black
        Me.AlteaPanel5.Controls.Add(Me.PictureBox1)
        Me.AlteaPanel5.Controls.Add(Me.lblaccountmaster)
        Me.AlteaPanel5.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.AlteaPanel5.Location = New System.Drawing.Point(-192, -3)
        Me.AlteaPanel5.Name = "AlteaPanel5"
        Me.AlteaPanel5.Size = New System.Drawing.Size(739, 51)
        Me.AlteaPanel5.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(682, 1)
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
        Me.lblaccountmaster.Location = New System.Drawing.Point(377, 13)
        Me.lblaccountmaster.Name = "lblaccountmaster"
        Me.lblaccountmaster.Size = New System.Drawing.Size(128, 24)
        Me.lblaccountmaster.TabIndex = 49
        Me.lblaccountmaster.Text = "Group Master"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(320, 299)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(93, 44)
        Me.cmdExit.TabIndex = 8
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
        Me.cmdDelete.Image = My.Resources.Resources.delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDelete.Location = New System.Drawing.Point(220, 298)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(93, 45)
        Me.cmdDelete.TabIndex = 6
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
        Me.CmdSave.Image = My.Resources.Resources.save
        Me.CmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSave.Location = New System.Drawing.Point(116, 299)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(97, 45)
        Me.CmdSave.TabIndex = 6
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(87, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 15)
        Me.Label2.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label7.Location = New System.Drawing.Point(258, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 19)
        Me.Label7.TabIndex = 30
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAdd3
        '
        Me.txtAdd3.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtAdd3.Location = New System.Drawing.Point(155, 233)
        Me.txtAdd3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtAdd3.MaxLength = 50
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.Size = New System.Drawing.Size(0, 21)
        Me.txtAdd3.TabIndex = 8
        '
        'Groupmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(553, 390)
        Me.Controls.Add(Me.Cmbtyp)
        Me.Controls.Add(Me.Txtseqno)
        Me.Controls.Add(Me.Txtunder)
        Me.Controls.Add(Me.lbl1under)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtShortHeading)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.Font = New System.Drawing.Font("Book Antiqua", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "Groupmaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AlteaPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FraAra.ResumeLayout(False)
        Me.FraAra.PerformLayout()
        Me.FraEng.ResumeLayout(False)
        Me.FraEng.PerformLayout()
        Me.AlteaPanel5.ResumeLayout(False)
        Me.AlteaPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AlteaPanel5 As BrideMex.AlteaPanel
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAdd3 As System.Windows.Forms.TextBox
    Friend WithEvents FraEng As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lblshortheading As System.Windows.Forms.Label
    Friend WithEvents Lblseqno As System.Windows.Forms.Label
    Friend WithEvents Lblunder As System.Windows.Forms.Label
    Friend WithEvents Lblname As System.Windows.Forms.Label
    Friend WithEvents Lblcode As System.Windows.Forms.Label
    Friend WithEvents FraAra As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtShortHeading As System.Windows.Forms.TextBox
    Friend WithEvents Cmbtyp As System.Windows.Forms.ComboBox
    Friend WithEvents Txtseqno As System.Windows.Forms.TextBox
    Friend WithEvents Txtunder As System.Windows.Forms.TextBox
    Friend WithEvents lbl1under As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
