<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RateUpd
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RateUpd))
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label
        Me.FraCus = New System.Windows.Forms.GroupBox
        Me.ChkSel = New System.Windows.Forms.CheckBox
        Me.CmdAdd = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.DgOrd = New System.Windows.Forms.DataGridView
        Me.BtnComSearch = New System.Windows.Forms.Button
        Me.lblcompany = New System.Windows.Forms.Label
        Me.txtcompany = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Btngensrch = New System.Windows.Forms.Button
        Me.lblgeneric = New System.Windows.Forms.Label
        Me.txtgeneric = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.BtnCatSearch = New System.Windows.Forms.Button
        Me.lblcategory = New System.Windows.Forms.Label
        Me.txtcategory = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.CmdGet = New System.Windows.Forms.Button
        Me.TxtMrpper = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.AlteaPanel1 = New BrideMex.AlteaPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label26 = New System.Windows.Forms.Label
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCus.SuspendLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LblError.Location = New System.Drawing.Point(184, 396)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 63
        '
        'FraCus
        '
        Me.FraCus.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.FraCus.CausesValidation = False
        Me.FraCus.Controls.Add(Me.ChkSel)
        Me.FraCus.Controls.Add(Me.LblError)
        Me.FraCus.Controls.Add(Me.CmdAdd)
        Me.FraCus.Controls.Add(Me.cmdExit)
        Me.FraCus.Controls.Add(Me.DgOrd)
        Me.FraCus.Location = New System.Drawing.Point(398, 71)
        Me.FraCus.Name = "FraCus"
        Me.FraCus.Size = New System.Drawing.Size(702, 409)
        Me.FraCus.TabIndex = 82
        Me.FraCus.TabStop = False
        Me.FraCus.Visible = False
        '
        'ChkSel
        '
        Me.ChkSel.AutoSize = True
        Me.ChkSel.Location = New System.Drawing.Point(253, 381)
        Me.ChkSel.Name = "ChkSel"
        Me.ChkSel.Size = New System.Drawing.Size(70, 17)
        Me.ChkSel.TabIndex = 64
        Me.ChkSel.Text = "Select All"
        Me.ChkSel.UseVisualStyleBackColor = True
        '
        'CmdAdd
        '
        Me.CmdAdd.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdAdd.CausesValidation = False
        Me.CmdAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdAdd.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAdd.ForeColor = System.Drawing.Color.White
        Me.CmdAdd.Image = My.Resources.Resources.applications
        Me.CmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAdd.Location = New System.Drawing.Point(466, 352)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(94, 41)
        Me.CmdAdd.TabIndex = 5
        Me.CmdAdd.Text = "Update"
        Me.CmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAdd.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(566, 352)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(94, 41)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "   &Close"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'DgOrd
        '
        Me.DgOrd.AllowUserToAddRows = False
        Me.DgOrd.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.DgOrd.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DgOrd.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgOrd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgOrd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgOrd.Location = New System.Drawing.Point(6, 16)
        Me.DgOrd.Name = "DgOrd"
        Me.DgOrd.RowHeadersVisible = False
        Me.DgOrd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgOrd.Size = New System.Drawing.Size(683, 330)
        Me.DgOrd.TabIndex = 5
        Me.DgOrd.TabStop = False
        '
        'BtnComSearch
        '
        Me.BtnComSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnComSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnComSearch.CausesValidation = False
        Me.BtnComSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnComSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnComSearch.ForeColor = System.Drawing.Color.White
        Me.BtnComSearch.Image = My.Resources.Resources.zoom
        Me.BtnComSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnComSearch.Location = New System.Drawing.Point(177, 86)
        Me.BtnComSearch.Name = "BtnComSearch"
        Me.BtnComSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnComSearch.TabIndex = 89
        Me.BtnComSearch.TabStop = False
        Me.BtnComSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnComSearch.UseVisualStyleBackColor = False
        '
        'lblcompany
        '
        Me.lblcompany.BackColor = System.Drawing.Color.White
        Me.lblcompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcompany.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcompany.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblcompany.Location = New System.Drawing.Point(71, 113)
        Me.lblcompany.Name = "lblcompany"
        Me.lblcompany.Size = New System.Drawing.Size(306, 24)
        Me.lblcompany.TabIndex = 88
        '
        'txtcompany
        '
        Me.txtcompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcompany.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcompany.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtcompany.Location = New System.Drawing.Point(71, 86)
        Me.txtcompany.MaxLength = 10
        Me.txtcompany.Name = "txtcompany"
        Me.txtcompany.Size = New System.Drawing.Size(100, 23)
        Me.txtcompany.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(10, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Company"
        '
        'Btngensrch
        '
        Me.Btngensrch.BackColor = System.Drawing.Color.Transparent
        Me.Btngensrch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btngensrch.CausesValidation = False
        Me.Btngensrch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btngensrch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btngensrch.ForeColor = System.Drawing.Color.White
        Me.Btngensrch.Image = My.Resources.Resources.zoom
        Me.Btngensrch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btngensrch.Location = New System.Drawing.Point(177, 140)
        Me.Btngensrch.Name = "Btngensrch"
        Me.Btngensrch.Size = New System.Drawing.Size(32, 24)
        Me.Btngensrch.TabIndex = 93
        Me.Btngensrch.TabStop = False
        Me.Btngensrch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btngensrch.UseVisualStyleBackColor = False
        '
        'lblgeneric
        '
        Me.lblgeneric.BackColor = System.Drawing.Color.White
        Me.lblgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblgeneric.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgeneric.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblgeneric.Location = New System.Drawing.Point(72, 167)
        Me.lblgeneric.Name = "lblgeneric"
        Me.lblgeneric.Size = New System.Drawing.Size(306, 24)
        Me.lblgeneric.TabIndex = 92
        '
        'txtgeneric
        '
        Me.txtgeneric.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtgeneric.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgeneric.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtgeneric.Location = New System.Drawing.Point(72, 140)
        Me.txtgeneric.MaxLength = 6
        Me.txtgeneric.Name = "txtgeneric"
        Me.txtgeneric.Size = New System.Drawing.Size(101, 23)
        Me.txtgeneric.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(21, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 16)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Group"
        '
        'BtnCatSearch
        '
        Me.BtnCatSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnCatSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnCatSearch.CausesValidation = False
        Me.BtnCatSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCatSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCatSearch.ForeColor = System.Drawing.Color.White
        Me.BtnCatSearch.Image = My.Resources.Resources.zoom
        Me.BtnCatSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCatSearch.Location = New System.Drawing.Point(177, 194)
        Me.BtnCatSearch.Name = "BtnCatSearch"
        Me.BtnCatSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnCatSearch.TabIndex = 97
        Me.BtnCatSearch.TabStop = False
        Me.BtnCatSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCatSearch.UseVisualStyleBackColor = False
        '
        'lblcategory
        '
        Me.lblcategory.BackColor = System.Drawing.Color.White
        Me.lblcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcategory.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblcategory.Location = New System.Drawing.Point(72, 221)
        Me.lblcategory.Name = "lblcategory"
        Me.lblcategory.Size = New System.Drawing.Size(303, 24)
        Me.lblcategory.TabIndex = 96
        '
        'txtcategory
        '
        Me.txtcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcategory.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcategory.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtcategory.Location = New System.Drawing.Point(71, 194)
        Me.txtcategory.MaxLength = 6
        Me.txtcategory.Name = "txtcategory"
        Me.txtcategory.Size = New System.Drawing.Size(100, 23)
        Me.txtcategory.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(10, 196)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 16)
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "Sub.Grp"
        '
        'CmdGet
        '
        Me.CmdGet.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdGet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdGet.CausesValidation = False
        Me.CmdGet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdGet.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGet.ForeColor = System.Drawing.Color.White
        Me.CmdGet.Image = My.Resources.Resources.check
        Me.CmdGet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdGet.Location = New System.Drawing.Point(72, 292)
        Me.CmdGet.Name = "CmdGet"
        Me.CmdGet.Size = New System.Drawing.Size(83, 41)
        Me.CmdGet.TabIndex = 4
        Me.CmdGet.Text = "Ok"
        Me.CmdGet.UseVisualStyleBackColor = False
        '
        'TxtMrpper
        '
        Me.TxtMrpper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMrpper.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMrpper.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TxtMrpper.Location = New System.Drawing.Point(72, 263)
        Me.TxtMrpper.MaxLength = 6
        Me.TxtMrpper.Name = "TxtMrpper"
        Me.TxtMrpper.Size = New System.Drawing.Size(100, 23)
        Me.TxtMrpper.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(11, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 16)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "MRP%"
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
        Me.AlteaPanel1.Location = New System.Drawing.Point(-2, -1)
        Me.AlteaPanel1.Name = "AlteaPanel1"
        Me.AlteaPanel1.Size = New System.Drawing.Size(1112, 56)
        Me.AlteaPanel1.TabIndex = 83
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(1055, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 147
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
        Me.Label26.Size = New System.Drawing.Size(204, 33)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Rate Updation"
        '
        'RateUpd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1112, 480)
        Me.Controls.Add(Me.TxtMrpper)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmdGet)
        Me.Controls.Add(Me.BtnCatSearch)
        Me.Controls.Add(Me.lblcategory)
        Me.Controls.Add(Me.txtcategory)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Btngensrch)
        Me.Controls.Add(Me.lblgeneric)
        Me.Controls.Add(Me.txtgeneric)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnComSearch)
        Me.Controls.Add(Me.lblcompany)
        Me.Controls.Add(Me.txtcompany)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AlteaPanel1)
        Me.Controls.Add(Me.FraCus)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "RateUpd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCus.ResumeLayout(False)
        Me.FraCus.PerformLayout()
        CType(Me.DgOrd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlteaPanel1.ResumeLayout(False)
        Me.AlteaPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents FraCus As System.Windows.Forms.GroupBox
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents DgOrd As System.Windows.Forms.DataGridView
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents ChkSel As System.Windows.Forms.CheckBox
    Friend WithEvents AlteaPanel1 As BrideMex.AlteaPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BtnComSearch As System.Windows.Forms.Button
    Friend WithEvents lblcompany As System.Windows.Forms.Label
    Friend WithEvents txtcompany As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btngensrch As System.Windows.Forms.Button
    Friend WithEvents lblgeneric As System.Windows.Forms.Label
    Friend WithEvents txtgeneric As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnCatSearch As System.Windows.Forms.Button
    Friend WithEvents lblcategory As System.Windows.Forms.Label
    Friend WithEvents txtcategory As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmdGet As System.Windows.Forms.Button
    Friend WithEvents TxtMrpper As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
