<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountMaster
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
        Me.grp1accountmaster = New System.Windows.Forms.GroupBox()
        Me.lblgroup = New System.Windows.Forms.Label()
        Me.lblvatcode = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.chkpri = New System.Windows.Forms.CheckBox()
        Me.txtvatcode = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtplace = New System.Windows.Forms.TextBox()
        Me.chkvat = New System.Windows.Forms.CheckBox()
        Me.txtseqno = New System.Windows.Forms.TextBox()
        Me.cmbtype = New System.Windows.Forms.ComboBox()
        Me.txtgroup = New System.Windows.Forms.TextBox()
        Me.lblaccountmaster = New System.Windows.Forms.Label()
        Me.FraCapEng = New System.Windows.Forms.GroupBox()
        Me.LblPos1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.lblplace = New System.Windows.Forms.Label()
        Me.lblvatcode1 = New System.Windows.Forms.Label()
        Me.lbltype = New System.Windows.Forms.Label()
        Me.lblseqno = New System.Windows.Forms.Label()
        Me.lblgroup1 = New System.Windows.Forms.Label()
        Me.grpaddoninformation = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtaddress1 = New System.Windows.Forms.TextBox()
        Me.txtaddress2 = New System.Windows.Forms.TextBox()
        Me.txtaddress3 = New System.Windows.Forms.TextBox()
        Me.txtphone = New System.Windows.Forms.TextBox()
        Me.txtcrlimit = New System.Windows.Forms.TextBox()
        Me.txtcrperiod = New System.Windows.Forms.TextBox()
        Me.txtbank = New System.Windows.Forms.TextBox()
        Me.txtrc = New System.Windows.Forms.TextBox()
        Me.txtbranch = New System.Windows.Forms.TextBox()
        Me.txtstno = New System.Windows.Forms.TextBox()
        Me.txtcstno = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.grp1accountmaster.SuspendLayout()
        Me.FraCapEng.SuspendLayout()
        Me.grpaddoninformation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp1accountmaster
        '
        Me.grp1accountmaster.BackColor = System.Drawing.Color.Transparent
        Me.grp1accountmaster.Controls.Add(Me.lblgroup)
        Me.grp1accountmaster.Controls.Add(Me.lblvatcode)
        Me.grp1accountmaster.Controls.Add(Me.txtcode)
        Me.grp1accountmaster.Controls.Add(Me.chkpri)
        Me.grp1accountmaster.Controls.Add(Me.txtvatcode)
        Me.grp1accountmaster.Controls.Add(Me.txtname)
        Me.grp1accountmaster.Controls.Add(Me.txtplace)
        Me.grp1accountmaster.Controls.Add(Me.chkvat)
        Me.grp1accountmaster.Controls.Add(Me.txtseqno)
        Me.grp1accountmaster.Controls.Add(Me.cmbtype)
        Me.grp1accountmaster.Controls.Add(Me.txtgroup)
        Me.grp1accountmaster.Location = New System.Drawing.Point(85, 46)
        Me.grp1accountmaster.Name = "grp1accountmaster"
        Me.grp1accountmaster.Size = New System.Drawing.Size(339, 326)
        Me.grp1accountmaster.TabIndex = 1
        Me.grp1accountmaster.TabStop = False
        '
        'lblgroup
        '
        Me.lblgroup.BackColor = System.Drawing.Color.AliceBlue
        Me.lblgroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgroup.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgroup.Location = New System.Drawing.Point(89, 136)
        Me.lblgroup.Name = "lblgroup"
        Me.lblgroup.Size = New System.Drawing.Size(242, 20)
        Me.lblgroup.TabIndex = 5
        '
        'lblvatcode
        '
        Me.lblvatcode.BackColor = System.Drawing.Color.AliceBlue
        Me.lblvatcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvatcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvatcode.Location = New System.Drawing.Point(8, 259)
        Me.lblvatcode.Name = "lblvatcode"
        Me.lblvatcode.Size = New System.Drawing.Size(263, 23)
        Me.lblvatcode.TabIndex = 10
        Me.lblvatcode.Visible = False
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.Location = New System.Drawing.Point(8, 17)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(131, 23)
        Me.txtcode.TabIndex = 1
        '
        'chkpri
        '
        Me.chkpri.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpri.ForeColor = System.Drawing.Color.Black
        Me.chkpri.Location = New System.Drawing.Point(134, 220)
        Me.chkpri.Name = "chkpri"
        Me.chkpri.Size = New System.Drawing.Size(137, 28)
        Me.chkpri.TabIndex = 9
        Me.chkpri.Text = "PrincipleHead"
        Me.chkpri.UseVisualStyleBackColor = True
        Me.chkpri.Visible = False
        '
        'txtvatcode
        '
        Me.txtvatcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtvatcode.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvatcode.Location = New System.Drawing.Point(8, 224)
        Me.txtvatcode.MaxLength = 15
        Me.txtvatcode.Name = "txtvatcode"
        Me.txtvatcode.Size = New System.Drawing.Size(120, 23)
        Me.txtvatcode.TabIndex = 8
        Me.txtvatcode.Visible = False
        '
        'txtname
        '
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtname.Location = New System.Drawing.Point(8, 45)
        Me.txtname.MaxLength = 35
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(327, 23)
        Me.txtname.TabIndex = 2
        '
        'txtplace
        '
        Me.txtplace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtplace.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtplace.Location = New System.Drawing.Point(8, 74)
        Me.txtplace.MaxLength = 35
        Me.txtplace.Name = "txtplace"
        Me.txtplace.Size = New System.Drawing.Size(327, 23)
        Me.txtplace.TabIndex = 3
        '
        'chkvat
        '
        Me.chkvat.AutoSize = True
        Me.chkvat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvat.ForeColor = System.Drawing.Color.Black
        Me.chkvat.Location = New System.Drawing.Point(8, 201)
        Me.chkvat.Name = "chkvat"
        Me.chkvat.Size = New System.Drawing.Size(15, 14)
        Me.chkvat.TabIndex = 7
        Me.chkvat.UseVisualStyleBackColor = True
        '
        'txtseqno
        '
        Me.txtseqno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtseqno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtseqno.Location = New System.Drawing.Point(8, 165)
        Me.txtseqno.Name = "txtseqno"
        Me.txtseqno.Size = New System.Drawing.Size(131, 23)
        Me.txtseqno.TabIndex = 6
        '
        'cmbtype
        '
        Me.cmbtype.DisplayMember = "2"
        Me.cmbtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtype.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtype.FormattingEnabled = True
        Me.cmbtype.Items.AddRange(New Object() {"1.Balance Sheet", "2.Trading Account", "3.P&L Account", "4.Trading & Balance Sheet", "5.P&L & Balance Sheet"})
        Me.cmbtype.Location = New System.Drawing.Point(8, 103)
        Me.cmbtype.MaxLength = 1
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(267, 23)
        Me.cmbtype.TabIndex = 4
        '
        'txtgroup
        '
        Me.txtgroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtgroup.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgroup.Location = New System.Drawing.Point(8, 136)
        Me.txtgroup.MaxLength = 3
        Me.txtgroup.Name = "txtgroup"
        Me.txtgroup.Size = New System.Drawing.Size(75, 23)
        Me.txtgroup.TabIndex = 5
        '
        'lblaccountmaster
        '
        Me.lblaccountmaster.AutoSize = True
        Me.lblaccountmaster.BackColor = System.Drawing.Color.Transparent
        Me.lblaccountmaster.Font = New System.Drawing.Font("Calibri", 15.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaccountmaster.ForeColor = System.Drawing.Color.White
        Me.lblaccountmaster.Location = New System.Drawing.Point(382, 9)
        Me.lblaccountmaster.Name = "lblaccountmaster"
        Me.lblaccountmaster.Size = New System.Drawing.Size(138, 24)
        Me.lblaccountmaster.TabIndex = 50
        Me.lblaccountmaster.Text = "AccountMaster"
        Me.lblaccountmaster.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FraCapEng
        '
        Me.FraCapEng.BackColor = System.Drawing.Color.Transparent
        Me.FraCapEng.Controls.Add(Me.LblPos1)
        Me.FraCapEng.Controls.Add(Me.Label10)
        Me.FraCapEng.Controls.Add(Me.lblcode)
        Me.FraCapEng.Controls.Add(Me.lblname)
        Me.FraCapEng.Controls.Add(Me.lblplace)
        Me.FraCapEng.Controls.Add(Me.lblvatcode1)
        Me.FraCapEng.Controls.Add(Me.lbltype)
        Me.FraCapEng.Controls.Add(Me.lblseqno)
        Me.FraCapEng.Controls.Add(Me.lblgroup1)
        Me.FraCapEng.Location = New System.Drawing.Point(12, 46)
        Me.FraCapEng.Name = "FraCapEng"
        Me.FraCapEng.Size = New System.Drawing.Size(72, 326)
        Me.FraCapEng.TabIndex = 51
        Me.FraCapEng.TabStop = False
        '
        'LblPos1
        '
        Me.LblPos1.AutoSize = True
        Me.LblPos1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPos1.ForeColor = System.Drawing.Color.Black
        Me.LblPos1.Location = New System.Drawing.Point(73, -3)
        Me.LblPos1.Name = "LblPos1"
        Me.LblPos1.Size = New System.Drawing.Size(16, 20)
        Me.LblPos1.TabIndex = 64
        Me.LblPos1.Text = "A"
        Me.LblPos1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(11, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 20)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Gst Item"
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.ForeColor = System.Drawing.Color.Black
        Me.lblcode.Location = New System.Drawing.Point(25, 17)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(42, 20)
        Me.lblcode.TabIndex = 48
        Me.lblcode.Text = "Code:"
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.ForeColor = System.Drawing.Color.Black
        Me.lblname.Location = New System.Drawing.Point(21, 46)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(46, 20)
        Me.lblname.TabIndex = 52
        Me.lblname.Text = "Name:"
        '
        'lblplace
        '
        Me.lblplace.AutoSize = True
        Me.lblplace.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblplace.ForeColor = System.Drawing.Color.Black
        Me.lblplace.Location = New System.Drawing.Point(23, 75)
        Me.lblplace.Name = "lblplace"
        Me.lblplace.Size = New System.Drawing.Size(44, 20)
        Me.lblplace.TabIndex = 53
        Me.lblplace.Text = "Place:"
        '
        'lblvatcode1
        '
        Me.lblvatcode1.AutoSize = True
        Me.lblvatcode1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvatcode1.ForeColor = System.Drawing.Color.Black
        Me.lblvatcode1.Location = New System.Drawing.Point(5, 223)
        Me.lblvatcode1.Name = "lblvatcode1"
        Me.lblvatcode1.Size = New System.Drawing.Size(62, 20)
        Me.lblvatcode1.TabIndex = 54
        Me.lblvatcode1.Text = "Gst Code:"
        Me.lblvatcode1.Visible = False
        '
        'lbltype
        '
        Me.lbltype.AutoSize = True
        Me.lbltype.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltype.ForeColor = System.Drawing.Color.Black
        Me.lbltype.Location = New System.Drawing.Point(27, 104)
        Me.lbltype.Name = "lbltype"
        Me.lbltype.Size = New System.Drawing.Size(40, 20)
        Me.lbltype.TabIndex = 49
        Me.lbltype.Text = "Type:"
        '
        'lblseqno
        '
        Me.lblseqno.AutoSize = True
        Me.lblseqno.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseqno.ForeColor = System.Drawing.Color.Black
        Me.lblseqno.Location = New System.Drawing.Point(11, 166)
        Me.lblseqno.Name = "lblseqno"
        Me.lblseqno.Size = New System.Drawing.Size(56, 20)
        Me.lblseqno.TabIndex = 50
        Me.lblseqno.Text = "Seq.No.:"
        '
        'lblgroup1
        '
        Me.lblgroup1.AutoSize = True
        Me.lblgroup1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgroup1.ForeColor = System.Drawing.Color.Black
        Me.lblgroup1.Location = New System.Drawing.Point(20, 136)
        Me.lblgroup1.Name = "lblgroup1"
        Me.lblgroup1.Size = New System.Drawing.Size(47, 20)
        Me.lblgroup1.TabIndex = 51
        Me.lblgroup1.Text = "Group:"
        '
        'grpaddoninformation
        '
        Me.grpaddoninformation.BackColor = System.Drawing.Color.Transparent
        Me.grpaddoninformation.Controls.Add(Me.GroupBox1)
        Me.grpaddoninformation.Controls.Add(Me.txtaddress1)
        Me.grpaddoninformation.Controls.Add(Me.txtaddress2)
        Me.grpaddoninformation.Controls.Add(Me.txtaddress3)
        Me.grpaddoninformation.Controls.Add(Me.txtphone)
        Me.grpaddoninformation.Controls.Add(Me.txtcrlimit)
        Me.grpaddoninformation.Controls.Add(Me.txtcrperiod)
        Me.grpaddoninformation.Controls.Add(Me.txtbank)
        Me.grpaddoninformation.Controls.Add(Me.txtrc)
        Me.grpaddoninformation.Controls.Add(Me.txtbranch)
        Me.grpaddoninformation.Controls.Add(Me.txtstno)
        Me.grpaddoninformation.Controls.Add(Me.txtcstno)
        Me.grpaddoninformation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpaddoninformation.Font = New System.Drawing.Font("Book Antiqua", 10.0!, System.Drawing.FontStyle.Bold)
        Me.grpaddoninformation.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.grpaddoninformation.Location = New System.Drawing.Point(430, 46)
        Me.grpaddoninformation.MinimumSize = New System.Drawing.Size(24, 24)
        Me.grpaddoninformation.Name = "grpaddoninformation"
        Me.grpaddoninformation.Size = New System.Drawing.Size(468, 326)
        Me.grpaddoninformation.TabIndex = 69
        Me.grpaddoninformation.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(76, 333)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(18, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 20)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "Cr.Days"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(14, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(18, 295)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "Cr.Limit"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(22, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 20)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Phone:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(30, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "Bank:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(18, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 20)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Branch:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(35, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 20)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Rep:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(7, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 20)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "C.S.T No."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(19, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 20)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "S.T No."
        '
        'txtaddress1
        '
        Me.txtaddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtaddress1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaddress1.Location = New System.Drawing.Point(114, 17)
        Me.txtaddress1.MaxLength = 35
        Me.txtaddress1.Name = "txtaddress1"
        Me.txtaddress1.Size = New System.Drawing.Size(321, 23)
        Me.txtaddress1.TabIndex = 11
        '
        'txtaddress2
        '
        Me.txtaddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtaddress2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaddress2.Location = New System.Drawing.Point(114, 45)
        Me.txtaddress2.MaxLength = 35
        Me.txtaddress2.Name = "txtaddress2"
        Me.txtaddress2.Size = New System.Drawing.Size(321, 23)
        Me.txtaddress2.TabIndex = 12
        '
        'txtaddress3
        '
        Me.txtaddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtaddress3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaddress3.Location = New System.Drawing.Point(114, 74)
        Me.txtaddress3.MaxLength = 35
        Me.txtaddress3.Name = "txtaddress3"
        Me.txtaddress3.Size = New System.Drawing.Size(321, 23)
        Me.txtaddress3.TabIndex = 13
        '
        'txtphone
        '
        Me.txtphone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtphone.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphone.Location = New System.Drawing.Point(114, 102)
        Me.txtphone.MaxLength = 25
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(321, 23)
        Me.txtphone.TabIndex = 14
        '
        'txtcrlimit
        '
        Me.txtcrlimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcrlimit.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcrlimit.Location = New System.Drawing.Point(114, 298)
        Me.txtcrlimit.Name = "txtcrlimit"
        Me.txtcrlimit.Size = New System.Drawing.Size(133, 23)
        Me.txtcrlimit.TabIndex = 21
        '
        'txtcrperiod
        '
        Me.txtcrperiod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcrperiod.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcrperiod.Location = New System.Drawing.Point(114, 270)
        Me.txtcrperiod.Name = "txtcrperiod"
        Me.txtcrperiod.Size = New System.Drawing.Size(133, 23)
        Me.txtcrperiod.TabIndex = 20
        '
        'txtbank
        '
        Me.txtbank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbank.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbank.Location = New System.Drawing.Point(114, 130)
        Me.txtbank.MaxLength = 35
        Me.txtbank.Name = "txtbank"
        Me.txtbank.Size = New System.Drawing.Size(321, 23)
        Me.txtbank.TabIndex = 15
        '
        'txtrc
        '
        Me.txtrc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrc.Location = New System.Drawing.Point(114, 242)
        Me.txtrc.MaxLength = 2
        Me.txtrc.Name = "txtrc"
        Me.txtrc.Size = New System.Drawing.Size(133, 23)
        Me.txtrc.TabIndex = 19
        '
        'txtbranch
        '
        Me.txtbranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbranch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbranch.Location = New System.Drawing.Point(114, 158)
        Me.txtbranch.MaxLength = 35
        Me.txtbranch.Name = "txtbranch"
        Me.txtbranch.Size = New System.Drawing.Size(321, 23)
        Me.txtbranch.TabIndex = 16
        '
        'txtstno
        '
        Me.txtstno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtstno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstno.Location = New System.Drawing.Point(114, 186)
        Me.txtstno.MaxLength = 20
        Me.txtstno.Name = "txtstno"
        Me.txtstno.Size = New System.Drawing.Size(321, 23)
        Me.txtstno.TabIndex = 17
        '
        'txtcstno
        '
        Me.txtcstno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcstno.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcstno.Location = New System.Drawing.Point(114, 214)
        Me.txtcstno.MaxLength = 20
        Me.txtcstno.Name = "txtcstno"
        Me.txtcstno.Size = New System.Drawing.Size(321, 23)
        Me.txtcstno.TabIndex = 18
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Font = New System.Drawing.Font("Book Antiqua", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(503, 385)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 41)
        Me.cmdExit.TabIndex = 72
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
        Me.cmdDelete.Location = New System.Drawing.Point(414, 385)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 42)
        Me.cmdDelete.TabIndex = 71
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
        Me.CmdSave.Location = New System.Drawing.Point(319, 384)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(83, 42)
        Me.CmdSave.TabIndex = 70
        Me.CmdSave.Text = "&Save"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        'AccountMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(902, 462)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.grpaddoninformation)
        Me.Controls.Add(Me.FraCapEng)
        Me.Controls.Add(Me.lblaccountmaster)
        Me.Controls.Add(Me.grp1accountmaster)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "AccountMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grp1accountmaster.ResumeLayout(False)
        Me.grp1accountmaster.PerformLayout()
        Me.FraCapEng.ResumeLayout(False)
        Me.FraCapEng.PerformLayout()
        Me.grpaddoninformation.ResumeLayout(False)
        Me.grpaddoninformation.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp1accountmaster As System.Windows.Forms.GroupBox
    Friend WithEvents lblgroup As System.Windows.Forms.Label
    Friend WithEvents lblvatcode As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents chkpri As System.Windows.Forms.CheckBox
    Friend WithEvents txtvatcode As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtplace As System.Windows.Forms.TextBox
    Friend WithEvents chkvat As System.Windows.Forms.CheckBox
    Friend WithEvents txtseqno As System.Windows.Forms.TextBox
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents txtgroup As System.Windows.Forms.TextBox
    Friend WithEvents lblaccountmaster As System.Windows.Forms.Label
    Friend WithEvents FraCapEng As System.Windows.Forms.GroupBox
    Friend WithEvents LblPos1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents lblplace As System.Windows.Forms.Label
    Friend WithEvents lblvatcode1 As System.Windows.Forms.Label
    Friend WithEvents lbltype As System.Windows.Forms.Label
    Friend WithEvents lblseqno As System.Windows.Forms.Label
    Friend WithEvents lblgroup1 As System.Windows.Forms.Label
    Friend WithEvents grpaddoninformation As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtaddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtaddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtaddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents txtcrlimit As System.Windows.Forms.TextBox
    Friend WithEvents txtcrperiod As System.Windows.Forms.TextBox
    Friend WithEvents txtbank As System.Windows.Forms.TextBox
    Friend WithEvents txtrc As System.Windows.Forms.TextBox
    Friend WithEvents txtbranch As System.Windows.Forms.TextBox
    Friend WithEvents txtstno As System.Windows.Forms.TextBox
    Friend WithEvents txtcstno As System.Windows.Forms.TextBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
End Class
