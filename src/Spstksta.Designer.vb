<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpStksta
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelMain = New BrideMex.AlteaPanel()
        Me.LblLoc = New System.Windows.Forms.Label()
        Me.TxtLoc = New System.Windows.Forms.TextBox()
        Me.DtpDtf = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdExcel = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.OptSup = New System.Windows.Forms.RadioButton()
        Me.OptCom = New System.Windows.Forms.RadioButton()
        Me.OptSgrp = New System.Windows.Forms.RadioButton()
        Me.OptGrp = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblGcCap = New System.Windows.Forms.Label()
        Me.RptView = New System.Windows.Forms.DataGridView()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.TxtBranch = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PanelMain.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBottom.SuspendLayout()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.Color.White
        Me.PanelMain.BackColor2 = System.Drawing.Color.White
        Me.PanelMain.BorderBottom = System.Drawing.Color.DarkRed
        Me.PanelMain.BorderLeft = System.Drawing.Color.DarkRed
        Me.PanelMain.BorderRight = System.Drawing.Color.DarkRed
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMain.BorderTop = System.Drawing.Color.DarkRed
        Me.PanelMain.Controls.Add(Me.LblLoc)
        Me.PanelMain.Controls.Add(Me.TxtLoc)
        Me.PanelMain.Controls.Add(Me.DtpDtf)
        Me.PanelMain.Controls.Add(Me.PictureBox1)
        Me.PanelMain.Controls.Add(Me.PanelBottom)
        Me.PanelMain.Controls.Add(Me.OptSup)
        Me.PanelMain.Controls.Add(Me.OptCom)
        Me.PanelMain.Controls.Add(Me.OptSgrp)
        Me.PanelMain.Controls.Add(Me.OptGrp)
        Me.PanelMain.Controls.Add(Me.Label3)
        Me.PanelMain.Controls.Add(Me.Label17)
        Me.PanelMain.Controls.Add(Me.LblGcCap)
        Me.PanelMain.Controls.Add(Me.RptView)
        Me.PanelMain.Controls.Add(Me.LblBranch)
        Me.PanelMain.Controls.Add(Me.TxtBranch)
        Me.PanelMain.Controls.Add(Me.Label10)
        Me.PanelMain.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.PanelMain.Location = New System.Drawing.Point(-2, 12)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(1160, 554)
        Me.PanelMain.TabIndex = 112
        '
        'LblLoc
        '
        Me.LblLoc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblLoc.Location = New System.Drawing.Point(877, 7)
        Me.LblLoc.Name = "LblLoc"
        Me.LblLoc.Size = New System.Drawing.Size(233, 22)
        Me.LblLoc.TabIndex = 122
        '
        'TxtLoc
        '
        Me.TxtLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtLoc.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLoc.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtLoc.Location = New System.Drawing.Point(801, 8)
        Me.TxtLoc.MaxLength = 3
        Me.TxtLoc.Name = "TxtLoc"
        Me.TxtLoc.Size = New System.Drawing.Size(70, 22)
        Me.TxtLoc.TabIndex = 5
        '
        'DtpDtf
        '
        Me.DtpDtf.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpDtf.Location = New System.Drawing.Point(291, 11)
        Me.DtpDtf.Name = "DtpDtf"
        Me.DtpDtf.Size = New System.Drawing.Size(98, 22)
        Me.DtpDtf.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(25, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 49)
        Me.PictureBox1.TabIndex = 119
        Me.PictureBox1.TabStop = False
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.CmdPrint)
        Me.PanelBottom.Controls.Add(Me.CmdExcel)
        Me.PanelBottom.Controls.Add(Me.cmdExit)
        Me.PanelBottom.Controls.Add(Me.cmdSave)
        Me.PanelBottom.Location = New System.Drawing.Point(90, 147)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(834, 46)
        Me.PanelBottom.TabIndex = 118
        '
        'CmdPrint
        '
        Me.CmdPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPrint.ForeColor = System.Drawing.Color.White
        Me.CmdPrint.Image = My.Resources.Resources.PRINTFLD
        Me.CmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdPrint.Location = New System.Drawing.Point(237, 3)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(109, 41)
        Me.CmdPrint.TabIndex = 10
        Me.CmdPrint.Text = "&Print"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'CmdExcel
        '
        Me.CmdExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcel.ForeColor = System.Drawing.Color.White
        Me.CmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdExcel.Location = New System.Drawing.Point(122, 3)
        Me.CmdExcel.Name = "CmdExcel"
        Me.CmdExcel.Size = New System.Drawing.Size(109, 41)
        Me.CmdExcel.TabIndex = 9
        Me.CmdExcel.Text = " Excel"
        Me.CmdExcel.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(352, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(109, 41)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.Text = "  &Close"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.White
        Me.cmdSave.Image = My.Resources.Resources.check
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(7, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(109, 41)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Ok"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'OptSup
        '
        Me.OptSup.AutoSize = True
        Me.OptSup.BackColor = System.Drawing.Color.Transparent
        Me.OptSup.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSup.ForeColor = System.Drawing.Color.DimGray
        Me.OptSup.Location = New System.Drawing.Point(628, 12)
        Me.OptSup.Name = "OptSup"
        Me.OptSup.Size = New System.Drawing.Size(65, 18)
        Me.OptSup.TabIndex = 117
        Me.OptSup.TabStop = True
        Me.OptSup.Text = "Supplier"
        Me.OptSup.UseVisualStyleBackColor = False
        '
        'OptCom
        '
        Me.OptCom.AutoSize = True
        Me.OptCom.BackColor = System.Drawing.Color.Transparent
        Me.OptCom.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCom.ForeColor = System.Drawing.Color.DimGray
        Me.OptCom.Location = New System.Drawing.Point(538, 12)
        Me.OptCom.Name = "OptCom"
        Me.OptCom.Size = New System.Drawing.Size(71, 18)
        Me.OptCom.TabIndex = 116
        Me.OptCom.TabStop = True
        Me.OptCom.Text = "Company"
        Me.OptCom.UseVisualStyleBackColor = False
        '
        'OptSgrp
        '
        Me.OptSgrp.AutoSize = True
        Me.OptSgrp.BackColor = System.Drawing.Color.Transparent
        Me.OptSgrp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSgrp.ForeColor = System.Drawing.Color.DimGray
        Me.OptSgrp.Location = New System.Drawing.Point(456, 14)
        Me.OptSgrp.Name = "OptSgrp"
        Me.OptSgrp.Size = New System.Drawing.Size(76, 18)
        Me.OptSgrp.TabIndex = 115
        Me.OptSgrp.TabStop = True
        Me.OptSgrp.Text = "Sub Group"
        Me.OptSgrp.UseVisualStyleBackColor = False
        '
        'OptGrp
        '
        Me.OptGrp.AutoSize = True
        Me.OptGrp.BackColor = System.Drawing.Color.Transparent
        Me.OptGrp.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptGrp.ForeColor = System.Drawing.Color.DimGray
        Me.OptGrp.Location = New System.Drawing.Point(395, 14)
        Me.OptGrp.Name = "OptGrp"
        Me.OptGrp.Size = New System.Drawing.Size(55, 18)
        Me.OptGrp.TabIndex = 114
        Me.OptGrp.TabStop = True
        Me.OptGrp.Text = "Group"
        Me.OptGrp.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(47, 479)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Branch"
        Me.Label3.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(85, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(154, 26)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Stock Statement"
        '
        'LblGcCap
        '
        Me.LblGcCap.BackColor = System.Drawing.Color.Transparent
        Me.LblGcCap.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGcCap.ForeColor = System.Drawing.Color.DimGray
        Me.LblGcCap.Location = New System.Drawing.Point(699, 12)
        Me.LblGcCap.Name = "LblGcCap"
        Me.LblGcCap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblGcCap.Size = New System.Drawing.Size(88, 16)
        Me.LblGcCap.TabIndex = 110
        Me.LblGcCap.Text = "Group"
        Me.LblGcCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RptView
        '
        Me.RptView.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        Me.RptView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RptView.DefaultCellStyle = DataGridViewCellStyle3
        Me.RptView.Location = New System.Drawing.Point(3, 54)
        Me.RptView.Name = "RptView"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.RptView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.RptView.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.RptView.RowTemplate.Height = 18
        Me.RptView.Size = New System.Drawing.Size(1129, 87)
        Me.RptView.TabIndex = 100
        '
        'LblBranch
        '
        Me.LblBranch.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBranch.Location = New System.Drawing.Point(-164, 941)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(196, 22)
        Me.LblBranch.TabIndex = 44
        Me.LblBranch.Visible = False
        '
        'TxtBranch
        '
        Me.TxtBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranch.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBranch.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtBranch.Location = New System.Drawing.Point(-240, 942)
        Me.TxtBranch.MaxLength = 3
        Me.TxtBranch.Name = "TxtBranch"
        Me.TxtBranch.Size = New System.Drawing.Size(70, 22)
        Me.TxtBranch.TabIndex = 2
        Me.TxtBranch.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(245, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 16)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Date"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SpStksta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1158, 551)
        Me.Controls.Add(Me.PanelMain)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "SpStksta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBottom.ResumeLayout(False)
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtBranch As System.Windows.Forms.TextBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents LblGcCap As System.Windows.Forms.Label
    Friend WithEvents PanelMain As BrideMex.AlteaPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OptSgrp As System.Windows.Forms.RadioButton
    Friend WithEvents OptGrp As System.Windows.Forms.RadioButton
    Friend WithEvents OptSup As System.Windows.Forms.RadioButton
    Friend WithEvents OptCom As System.Windows.Forms.RadioButton
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents CmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblLoc As System.Windows.Forms.Label
    Friend WithEvents TxtLoc As System.Windows.Forms.TextBox
    Friend WithEvents DtpDtf As System.Windows.Forms.DateTimePicker
End Class
