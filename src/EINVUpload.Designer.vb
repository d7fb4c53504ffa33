<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EINVUpload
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
        Me.CmbFirm = New System.Windows.Forms.ComboBox()
        Me.CmbMth = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.ChkSel = New System.Windows.Forms.CheckBox()
        Me.DgBarcode = New System.Windows.Forms.DataGridView()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnBarclose = New System.Windows.Forms.Button()
        Me.AlteaPanel2.SuspendLayout()
        Me.AlteaPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(900, 560)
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
        Me.AlteaPanel1.Size = New System.Drawing.Size(901, 57)
        Me.AlteaPanel1.TabIndex = 42
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(844, 0)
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
        Me.Label26.Text = "E-Invoice Upload"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CmbFirm)
        Me.GroupBox1.Controls.Add(Me.CmbMth)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DtpFr)
        Me.GroupBox1.Controls.Add(Me.BtnRefresh)
        Me.GroupBox1.Controls.Add(Me.ChkSel)
        Me.GroupBox1.Controls.Add(Me.DgBarcode)
        Me.GroupBox1.Controls.Add(Me.lblMsg)
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.BtnBarclose)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(884, 490)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'CmbFirm
        '
        Me.CmbFirm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFirm.FormattingEnabled = True
        Me.CmbFirm.Location = New System.Drawing.Point(12, 20)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(300, 21)
        Me.CmbFirm.TabIndex = 0
        '
        'CmbMth
        '
        Me.CmbMth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMth.FormattingEnabled = True
        Me.CmbMth.Location = New System.Drawing.Point(330, 20)
        Me.CmbMth.Name = "CmbMth"
        Me.CmbMth.Size = New System.Drawing.Size(130, 21)
        Me.CmbMth.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(480, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Date"
        '
        'DtpFr
        '
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(520, 20)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(100, 20)
        Me.DtpFr.TabIndex = 3
        '
        'BtnRefresh
        '
        Me.BtnRefresh.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRefresh.ForeColor = System.Drawing.Color.White
        Me.BtnRefresh.Image = Global.BrideMex.My.Resources.Resources.update
        Me.BtnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRefresh.Location = New System.Drawing.Point(750, 10)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(110, 36)
        Me.BtnRefresh.TabIndex = 4
        Me.BtnRefresh.Text = "&Refresh"
        Me.BtnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSel.ForeColor = System.Drawing.Color.DimGray
        Me.ChkSel.Location = New System.Drawing.Point(12, 52)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.TabIndex = 5
        Me.ChkSel.Text = "Select All"
        Me.ChkSel.UseVisualStyleBackColor = False
        '
        'DgBarcode
        '
        Me.DgBarcode.AllowUserToAddRows = False
        Me.DgBarcode.AllowUserToDeleteRows = False
        Me.DgBarcode.BackgroundColor = System.Drawing.Color.White
        Me.DgBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgBarcode.Location = New System.Drawing.Point(10, 74)
        Me.DgBarcode.Name = "DgBarcode"
        Me.DgBarcode.RowHeadersVisible = False
        Me.DgBarcode.Size = New System.Drawing.Size(860, 330)
        Me.DgBarcode.TabIndex = 6
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblMsg.Location = New System.Drawing.Point(10, 412)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(500, 20)
        Me.lblMsg.TabIndex = 7
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = Global.BrideMex.My.Resources.Resources.DownloadSoftwareIcon
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrint.Location = New System.Drawing.Point(620, 430)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(110, 42)
        Me.BtnPrint.TabIndex = 8
        Me.BtnPrint.Text = "&Upload"
        Me.BtnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnBarclose
        '
        Me.BtnBarclose.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBarclose.CausesValidation = False
        Me.BtnBarclose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnBarclose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBarclose.ForeColor = System.Drawing.Color.White
        Me.BtnBarclose.Image = Global.BrideMex.My.Resources.Resources.close
        Me.BtnBarclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBarclose.Location = New System.Drawing.Point(745, 430)
        Me.BtnBarclose.Name = "BtnBarclose"
        Me.BtnBarclose.Size = New System.Drawing.Size(110, 42)
        Me.BtnBarclose.TabIndex = 9
        Me.BtnBarclose.Text = "&Close"
        Me.BtnBarclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBarclose.UseVisualStyleBackColor = False
        '
        'EINVUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.KeyPreview = True
        Me.Name = "EINVUpload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Invoice Upload"
        Me.AlteaPanel2.ResumeLayout(False)
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AlteaPanel2 As BrideMex.AlteaPanel
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbFirm As System.Windows.Forms.ComboBox
    Friend WithEvents CmbMth As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents DgBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnBarclose As System.Windows.Forms.Button
End Class
