<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GSTProdPurchase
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
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GSTProdPurchase))
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.RptView = New System.Windows.Forms.DataGridView()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.BtnCsv = New System.Windows.Forms.Button()
        Me.CmdExcel = New System.Windows.Forms.Button()
        Me.BtnNextSrch = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Txtsrch = New System.Windows.Forms.TextBox()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DtpFr = New System.Windows.Forms.DateTimePicker()
        Me.CmbFirm = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Optsale = New System.Windows.Forms.RadioButton()
        Me.optsret = New System.Windows.Forms.RadioButton()
        Me.OptPur = New System.Windows.Forms.RadioButton()
        Me.OptNet = New System.Windows.Forms.RadioButton()
        Me.PanelMain.SuspendLayout()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBottom.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.RptView)
        Me.PanelMain.Controls.Add(Me.PanelBottom)
        Me.PanelMain.Location = New System.Drawing.Point(74, 263)
        Me.PanelMain.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(1774, 378)
        Me.PanelMain.TabIndex = 299
        '
        'RptView
        '
        Me.RptView.AllowDrop = True
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RptView.DefaultCellStyle = DataGridViewCellStyle32
        Me.RptView.Location = New System.Drawing.Point(14, 26)
        Me.RptView.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RptView.Name = "RptView"
        Me.RptView.ReadOnly = True
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.RptView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RptView.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.RptView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RptView.Size = New System.Drawing.Size(1332, 172)
        Me.RptView.TabIndex = 293
        Me.RptView.TabStop = False
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.BtnCsv)
        Me.PanelBottom.Controls.Add(Me.CmdExcel)
        Me.PanelBottom.Controls.Add(Me.BtnNextSrch)
        Me.PanelBottom.Controls.Add(Me.Button1)
        Me.PanelBottom.Controls.Add(Me.Txtsrch)
        Me.PanelBottom.Controls.Add(Me.btnexit)
        Me.PanelBottom.Controls.Add(Me.BtnGenerate)
        Me.PanelBottom.Location = New System.Drawing.Point(14, 285)
        Me.PanelBottom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(1746, 89)
        Me.PanelBottom.TabIndex = 292
        '
        'BtnCsv
        '
        Me.BtnCsv.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCsv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnCsv.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCsv.ForeColor = System.Drawing.Color.White
        Me.BtnCsv.Image = My.Resources.Resources.APPTL
        Me.BtnCsv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCsv.Location = New System.Drawing.Point(616, 11)
        Me.BtnCsv.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnCsv.Name = "BtnCsv"
        Me.BtnCsv.Size = New System.Drawing.Size(132, 69)
        Me.BtnCsv.TabIndex = 301
        Me.BtnCsv.Text = "CSV"
        Me.BtnCsv.UseVisualStyleBackColor = False
        '
        'CmdExcel
        '
        Me.CmdExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcel.ForeColor = System.Drawing.Color.White
        Me.CmdExcel.Image = CType(resources.GetObject("CmdExcel.Image"), System.Drawing.Image)
        Me.CmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdExcel.Location = New System.Drawing.Point(476, 9)
        Me.CmdExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmdExcel.Name = "CmdExcel"
        Me.CmdExcel.Size = New System.Drawing.Size(132, 69)
        Me.CmdExcel.TabIndex = 300
        Me.CmdExcel.Text = " Excel"
        Me.CmdExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdExcel.UseVisualStyleBackColor = False
        '
        'BtnNextSrch
        '
        Me.BtnNextSrch.BackColor = System.Drawing.Color.Transparent
        Me.BtnNextSrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnNextSrch.CausesValidation = False
        Me.BtnNextSrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnNextSrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnNextSrch.ForeColor = System.Drawing.Color.DimGray
        Me.BtnNextSrch.Image = My.Resources.Resources.zoom
        Me.BtnNextSrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnNextSrch.Location = New System.Drawing.Point(1191, 25)
        Me.BtnNextSrch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnNextSrch.Name = "BtnNextSrch"
        Me.BtnNextSrch.Size = New System.Drawing.Size(168, 37)
        Me.BtnNextSrch.TabIndex = 299
        Me.BtnNextSrch.TabStop = False
        Me.BtnNextSrch.Text = "Find Next"
        Me.BtnNextSrch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnNextSrch.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.CausesValidation = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.Resources.zoom
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(1108, 28)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 37)
        Me.Button1.TabIndex = 298
        Me.Button1.TabStop = False
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Txtsrch
        '
        Me.Txtsrch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtsrch.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsrch.Location = New System.Drawing.Point(898, 28)
        Me.Txtsrch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Txtsrch.MaxLength = 0
        Me.Txtsrch.Name = "Txtsrch"
        Me.Txtsrch.Size = New System.Drawing.Size(203, 31)
        Me.Txtsrch.TabIndex = 297
        Me.Txtsrch.TabStop = False
        '
        'btnexit
        '
        Me.btnexit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnexit.CausesValidation = False
        Me.btnexit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.White
        Me.btnexit.Image = CType(resources.GetObject("btnexit.Image"), System.Drawing.Image)
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(758, 9)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(132, 69)
        Me.btnexit.TabIndex = 292
        Me.btnexit.Text = "&Close"
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGenerate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = My.Resources.Resources.check
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGenerate.Location = New System.Drawing.Point(334, 12)
        Me.BtnGenerate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(132, 69)
        Me.BtnGenerate.TabIndex = 293
        Me.BtnGenerate.Text = "&Ok"
        Me.BtnGenerate.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(819, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 24)
        Me.Label3.TabIndex = 298
        Me.Label3.Text = "Date To"
        '
        'DtpTo
        '
        Me.DtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpTo.Location = New System.Drawing.Point(912, 37)
        Me.DtpTo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(163, 26)
        Me.DtpTo.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(525, 40)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 24)
        Me.Label10.TabIndex = 296
        Me.Label10.Text = "Date From"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpFr
        '
        Me.DtpFr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.DtpFr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpFr.Location = New System.Drawing.Point(645, 35)
        Me.DtpFr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DtpFr.Name = "DtpFr"
        Me.DtpFr.Size = New System.Drawing.Size(163, 26)
        Me.DtpFr.TabIndex = 1
        '
        'CmbFirm
        '
        Me.CmbFirm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFirm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbFirm.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbFirm.FormattingEnabled = True
        Me.CmbFirm.Items.AddRange(New Object() {"G Floor", "Ist Floor", "2nd Floor", "3rd Floor", "4th Floor", "Vegitable"})
        Me.CmbFirm.Location = New System.Drawing.Point(108, 35)
        Me.CmbFirm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmbFirm.Name = "CmbFirm"
        Me.CmbFirm.Size = New System.Drawing.Size(406, 32)
        Me.CmbFirm.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(18, 18)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(81, 75)
        Me.PictureBox1.TabIndex = 294
        Me.PictureBox1.TabStop = False
        '
        'Optsale
        '
        Me.Optsale.AutoSize = True
        Me.Optsale.Location = New System.Drawing.Point(1148, 43)
        Me.Optsale.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Optsale.Name = "Optsale"
        Me.Optsale.Size = New System.Drawing.Size(66, 24)
        Me.Optsale.TabIndex = 300
        Me.Optsale.Text = "Sale"
        Me.Optsale.UseVisualStyleBackColor = True
        Me.Optsale.Visible = False
        '
        'optsret
        '
        Me.optsret.AutoSize = True
        Me.optsret.Location = New System.Drawing.Point(1310, 45)
        Me.optsret.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optsret.Name = "optsret"
        Me.optsret.Size = New System.Drawing.Size(127, 24)
        Me.optsret.TabIndex = 301
        Me.optsret.Text = "Sales Return"
        Me.optsret.UseVisualStyleBackColor = True
        Me.optsret.Visible = False
        '
        'OptPur
        '
        Me.OptPur.AutoSize = True
        Me.OptPur.Checked = True
        Me.OptPur.Location = New System.Drawing.Point(1509, 45)
        Me.OptPur.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OptPur.Name = "OptPur"
        Me.OptPur.Size = New System.Drawing.Size(101, 24)
        Me.OptPur.TabIndex = 302
        Me.OptPur.TabStop = True
        Me.OptPur.Text = "Purchase"
        Me.OptPur.UseVisualStyleBackColor = True
        Me.OptPur.Visible = False
        '
        'OptNet
        '
        Me.OptNet.AutoSize = True
        Me.OptNet.Location = New System.Drawing.Point(1692, 43)
        Me.OptNet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OptNet.Name = "OptNet"
        Me.OptNet.Size = New System.Drawing.Size(95, 24)
        Me.OptNet.TabIndex = 303
        Me.OptNet.Text = "Net Sale"
        Me.OptNet.UseVisualStyleBackColor = True
        Me.OptNet.Visible = False
        '
        'GSTProdPurchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1918, 818)
        Me.Controls.Add(Me.OptNet)
        Me.Controls.Add(Me.OptPur)
        Me.Controls.Add(Me.optsret)
        Me.Controls.Add(Me.Optsale)
        Me.Controls.Add(Me.CmbFirm)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpTo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DtpFr)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "GSTProdPurchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Productwise Purchase"
        Me.PanelMain.ResumeLayout(False)
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents BtnNextSrch As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Txtsrch As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DtpFr As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CmbFirm As System.Windows.Forms.ComboBox
    Friend WithEvents CmdExcel As System.Windows.Forms.Button
    Friend WithEvents BtnCsv As System.Windows.Forms.Button
    Friend WithEvents Optsale As System.Windows.Forms.RadioButton
    Friend WithEvents optsret As System.Windows.Forms.RadioButton
    Friend WithEvents OptPur As System.Windows.Forms.RadioButton
    Friend WithEvents OptNet As System.Windows.Forms.RadioButton
End Class
