<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EWAYBILL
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
        Me.AlteaPanel2 = New BrideMex.AlteaPanel()
        Me.AlteaPanel1 = New BrideMex.AlteaPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbFirm = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbMth = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBillno = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtpBdt = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEwno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEwdt = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValid = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTrans = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtGstn = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLrno = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DtpLrdt = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtVehno = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.AlteaPanel2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(560, 520)
        Me.AlteaPanel2.TabIndex = 6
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
        Me.AlteaPanel1.Location = New System.Drawing.Point(-2, -2)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(561, 57)
        Me.AlteaPanel1.TabIndex = 42
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(504, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 56)
        Me.PictureBox1.TabIndex = 2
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
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "E-Way Bill"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CmbFirm)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CmbMth)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBillno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DtpBdt)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtEwno)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEwdt)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtValid)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTrans)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtGstn)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtLrno)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.DtpLrdt)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtVehno)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtRemark)
        Me.GroupBox1.Controls.Add(Me.Btnsave)
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(544, 450)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Firm"
        '
        'CmbFirm
        '
        Me.CmbFirm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFirm.FormattingEnabled = True
        Me.CmbFirm.Location = New System.Drawing.Point(110, 20)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(300, 21)
        Me.CmbFirm.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Sales Of"
        '
        'CmbMth
        '
        Me.CmbMth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMth.FormattingEnabled = True
        Me.CmbMth.Location = New System.Drawing.Point(110, 48)
        Me.CmbMth.Name = "CmbMth"
        Me.CmbMth.Size = New System.Drawing.Size(130, 21)
        Me.CmbMth.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Bill No."
        '
        'txtBillno
        '
        Me.txtBillno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillno.Location = New System.Drawing.Point(110, 76)
        Me.txtBillno.MaxLength = 25
        Me.txtBillno.Name = "txtBillno"
        Me.txtBillno.Size = New System.Drawing.Size(150, 20)
        Me.txtBillno.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(12, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bill Date"
        '
        'DtpBdt
        '
        Me.DtpBdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpBdt.Location = New System.Drawing.Point(110, 104)
        Me.DtpBdt.Name = "DtpBdt"
        Me.DtpBdt.Size = New System.Drawing.Size(100, 20)
        Me.DtpBdt.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(12, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "E-Way Bill No."
        '
        'txtEwno
        '
        Me.txtEwno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEwno.Location = New System.Drawing.Point(110, 132)
        Me.txtEwno.MaxLength = 25
        Me.txtEwno.Name = "txtEwno"
        Me.txtEwno.Size = New System.Drawing.Size(150, 20)
        Me.txtEwno.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(12, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "E-Way Bill Date"
        '
        'txtEwdt
        '
        Me.txtEwdt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEwdt.Location = New System.Drawing.Point(110, 160)
        Me.txtEwdt.MaxLength = 100
        Me.txtEwdt.Name = "txtEwdt"
        Me.txtEwdt.Size = New System.Drawing.Size(200, 20)
        Me.txtEwdt.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(12, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Valid Upto"
        '
        'txtValid
        '
        Me.txtValid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValid.Location = New System.Drawing.Point(110, 188)
        Me.txtValid.MaxLength = 200
        Me.txtValid.Name = "txtValid"
        Me.txtValid.Size = New System.Drawing.Size(200, 20)
        Me.txtValid.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(12, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Transporter"
        '
        'txtTrans
        '
        Me.txtTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrans.Location = New System.Drawing.Point(110, 216)
        Me.txtTrans.MaxLength = 25
        Me.txtTrans.Name = "txtTrans"
        Me.txtTrans.Size = New System.Drawing.Size(200, 20)
        Me.txtTrans.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(12, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "GST No."
        '
        'txtGstn
        '
        Me.txtGstn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGstn.Location = New System.Drawing.Point(110, 244)
        Me.txtGstn.MaxLength = 15
        Me.txtGstn.Name = "txtGstn"
        Me.txtGstn.Size = New System.Drawing.Size(150, 20)
        Me.txtGstn.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(12, 274)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "L.R. No."
        '
        'txtLrno
        '
        Me.txtLrno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLrno.Location = New System.Drawing.Point(110, 272)
        Me.txtLrno.MaxLength = 25
        Me.txtLrno.Name = "txtLrno"
        Me.txtLrno.Size = New System.Drawing.Size(150, 20)
        Me.txtLrno.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(12, 302)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "L.R. Date"
        '
        'DtpLrdt
        '
        Me.DtpLrdt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpLrdt.Location = New System.Drawing.Point(110, 300)
        Me.DtpLrdt.Name = "DtpLrdt"
        Me.DtpLrdt.Size = New System.Drawing.Size(100, 20)
        Me.DtpLrdt.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(12, 330)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Vehicle No."
        '
        'txtVehno
        '
        Me.txtVehno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVehno.Location = New System.Drawing.Point(110, 328)
        Me.txtVehno.MaxLength = 25
        Me.txtVehno.Name = "txtVehno"
        Me.txtVehno.Size = New System.Drawing.Size(150, 20)
        Me.txtVehno.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(12, 358)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Remarks"
        '
        'txtRemark
        '
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Location = New System.Drawing.Point(110, 356)
        Me.txtRemark.MaxLength = 200
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(300, 20)
        Me.txtRemark.TabIndex = 25
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = Global.BrideMex.My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.Location = New System.Drawing.Point(110, 392)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(103, 42)
        Me.Btnsave.TabIndex = 26
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = Global.BrideMex.My.Resources.Resources.printer
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrint.Location = New System.Drawing.Point(220, 392)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(103, 42)
        Me.BtnPrint.TabIndex = 27
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = Global.BrideMex.My.Resources.Resources.close
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnexit.Location = New System.Drawing.Point(330, 392)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(103, 42)
        Me.btnexit.TabIndex = 28
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'EWAYBILL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 520)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.KeyPreview = True
        Me.Name = "EWAYBILL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Way Bill"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbFirm As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbMth As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBillno As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtpBdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEwno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEwdt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValid As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTrans As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtGstn As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLrno As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DtpLrdt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVehno As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
