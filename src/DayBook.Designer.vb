<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DayBook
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
        Me.LblWait = New System.Windows.Forms.Label()
        Me.ErrMsg = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LblError = New System.Windows.Forms.Label()
        Me.RptView = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MskDtf = New System.Windows.Forms.DateTimePicker()
        Me.MskDtt = New System.Windows.Forms.DateTimePicker()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdExcel = New System.Windows.Forms.Button()
        Me.CmdDown = New System.Windows.Forms.Button()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.LblBc = New System.Windows.Forms.Label()
        Me.txtBc = New System.Windows.Forms.TextBox()
        Me.lblbr = New System.Windows.Forms.Label()
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblWait
        '
        Me.LblWait.AutoSize = True
        Me.LblWait.Location = New System.Drawing.Point(352, 411)
        Me.LblWait.Name = "LblWait"
        Me.LblWait.Size = New System.Drawing.Size(0, 13)
        Me.LblWait.TabIndex = 69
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
        Me.LblError.Location = New System.Drawing.Point(309, 405)
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(0, 19)
        Me.LblError.TabIndex = 70
        '
        'RptView
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Gainsboro
        Me.RptView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.RptView.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RptView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.RptView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RptView.Location = New System.Drawing.Point(22, 46)
        Me.RptView.Name = "RptView"
        Me.RptView.RowHeadersVisible = False
        Me.RptView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RptView.Size = New System.Drawing.Size(1184, 435)
        Me.RptView.TabIndex = 3
        Me.RptView.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label15.Location = New System.Drawing.Point(229, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 19)
        Me.Label15.TabIndex = 87
        Me.Label15.Text = "Date From"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(422, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 19)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Date To"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskDtf
        '
        Me.MskDtf.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MskDtf.Location = New System.Drawing.Point(315, 9)
        Me.MskDtf.Name = "MskDtf"
        Me.MskDtf.Size = New System.Drawing.Size(98, 20)
        Me.MskDtf.TabIndex = 0
        '
        'MskDtt
        '
        Me.MskDtt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.MskDtt.Location = New System.Drawing.Point(489, 9)
        Me.MskDtt.Name = "MskDtt"
        Me.MskDtt.Size = New System.Drawing.Size(98, 20)
        Me.MskDtt.TabIndex = 1
        '
        'CmdPrint
        '
        Me.CmdPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdPrint.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPrint.ForeColor = System.Drawing.Color.White
        Me.CmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdPrint.Location = New System.Drawing.Point(489, 491)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(109, 48)
        Me.CmdPrint.TabIndex = 97
        Me.CmdPrint.Text = "Print"
        Me.CmdPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'CmdExcel
        '
        Me.CmdExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdExcel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdExcel.ForeColor = System.Drawing.Color.White
        Me.CmdExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdExcel.Location = New System.Drawing.Point(374, 491)
        Me.CmdExcel.Name = "CmdExcel"
        Me.CmdExcel.Size = New System.Drawing.Size(109, 48)
        Me.CmdExcel.TabIndex = 96
        Me.CmdExcel.Text = " Excel"
        Me.CmdExcel.UseVisualStyleBackColor = False
        '
        'CmdDown
        '
        Me.CmdDown.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdDown.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDown.ForeColor = System.Drawing.Color.White
        Me.CmdDown.Image = My.Resources.Resources.check
        Me.CmdDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDown.Location = New System.Drawing.Point(259, 492)
        Me.CmdDown.Name = "CmdDown"
        Me.CmdDown.Size = New System.Drawing.Size(109, 48)
        Me.CmdDown.TabIndex = 3
        Me.CmdDown.Text = "OK"
        Me.CmdDown.UseVisualStyleBackColor = False
        '
        'CmdClose
        '
        Me.CmdClose.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdClose.CausesValidation = False
        Me.CmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdClose.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.ForeColor = System.Drawing.Color.White
        Me.CmdClose.Image = My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(604, 491)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(109, 48)
        Me.CmdClose.TabIndex = 4
        Me.CmdClose.Text = "Close"
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'LblBc
        '
        Me.LblBc.BackColor = System.Drawing.Color.AliceBlue
        Me.LblBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBc.Location = New System.Drawing.Point(724, 6)
        Me.LblBc.Name = "LblBc"
        Me.LblBc.Size = New System.Drawing.Size(218, 23)
        Me.LblBc.TabIndex = 99
        Me.LblBc.Visible = False
        '
        'txtBc
        '
        Me.txtBc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBc.Location = New System.Drawing.Point(653, 6)
        Me.txtBc.MaxLength = 3
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(67, 23)
        Me.txtBc.TabIndex = 2
        Me.txtBc.TabStop = False
        Me.txtBc.Visible = False
        '
        'lblbr
        '
        Me.lblbr.AutoSize = True
        Me.lblbr.BackColor = System.Drawing.Color.Transparent
        Me.lblbr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbr.ForeColor = System.Drawing.Color.White
        Me.lblbr.Location = New System.Drawing.Point(586, 9)
        Me.lblbr.Name = "lblbr"
        Me.lblbr.Size = New System.Drawing.Size(61, 19)
        Me.lblbr.TabIndex = 100
        Me.lblbr.Text = "Branch:"
        Me.lblbr.Visible = False
        '
        'DayBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1218, 551)
        Me.Controls.Add(Me.LblBc)
        Me.Controls.Add(Me.txtBc)
        Me.Controls.Add(Me.lblbr)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.CmdExcel)
        Me.Controls.Add(Me.MskDtt)
        Me.Controls.Add(Me.MskDtf)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.RptView)
        Me.Controls.Add(Me.LblError)
        Me.Controls.Add(Me.LblWait)
        Me.Controls.Add(Me.CmdDown)
        Me.Controls.Add(Me.CmdClose)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "DayBook"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Day Book"
        CType(Me.ErrMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RptView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdDown As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents LblWait As System.Windows.Forms.Label
    Friend WithEvents ErrMsg As System.Windows.Forms.ErrorProvider
    Friend WithEvents LblError As System.Windows.Forms.Label
    Friend WithEvents RptView As System.Windows.Forms.DataGridView
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MskDtt As System.Windows.Forms.DateTimePicker
    Friend WithEvents MskDtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdExcel As System.Windows.Forms.Button
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents LblBc As System.Windows.Forms.Label
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents lblbr As System.Windows.Forms.Label
End Class
