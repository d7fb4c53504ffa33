Partial Class Billing
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Billing))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CmdS.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdS.CausesValidation = False
        Me.CmdS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdS.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdS.ForeColor = System.Drawing.Color.White
        Me.CmdS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdS.Location = New System.Drawing.Point(337, 44)
        Me.CmdS.Name = "CmdS"
        Me.CmdS.Size = New System.Drawing.Size(44, 42)
        Me.CmdS.TabIndex = 78
        Me.CmdS.TabStop = False
        Me.CmdS.Text = "S"
        Me.CmdS.UseVisualStyleBackColor = False
        '
        'CmdR
        '
        Me.CmdR.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdR.CausesValidation = False
        Me.CmdR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdR.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdR.ForeColor = System.Drawing.Color.White
        Me.CmdR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdR.Location = New System.Drawing.Point(287, 44)
        Me.CmdR.Name = "CmdR"
        Me.CmdR.Size = New System.Drawing.Size(44, 42)
        Me.CmdR.TabIndex = 77
        Me.CmdR.TabStop = False
        Me.CmdR.Text = "R"
        Me.CmdR.UseVisualStyleBackColor = False
        '
        'CmdQ
        '
        Me.CmdQ.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdQ.CausesValidation = False
        Me.CmdQ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdQ.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdQ.ForeColor = System.Drawing.Color.White
        Me.CmdQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdQ.Location = New System.Drawing.Point(241, 44)
        Me.CmdQ.Name = "CmdQ"
        Me.CmdQ.Size = New System.Drawing.Size(44, 42)
        Me.CmdQ.TabIndex = 76
        Me.CmdQ.TabStop = False
        Me.CmdQ.Text = "Q"
        Me.CmdQ.UseVisualStyleBackColor = False
        '
        'CmdP
        '
        Me.CmdP.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdP.CausesValidation = False
        Me.CmdP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdP.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdP.ForeColor = System.Drawing.Color.White
        Me.CmdP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdP.Location = New System.Drawing.Point(196, 44)
        Me.CmdP.Name = "CmdP"
        Me.CmdP.Size = New System.Drawing.Size(44, 42)
        Me.CmdP.TabIndex = 75
        Me.CmdP.TabStop = False
        Me.CmdP.Text = "P"
        Me.CmdP.UseVisualStyleBackColor = False
        '
        'CmdO
        '
        Me.CmdO.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdO.CausesValidation = False
        Me.CmdO.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdO.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdO.ForeColor = System.Drawing.Color.White
        Me.CmdO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdO.Location = New System.Drawing.Point(152, 44)
        Me.CmdO.Name = "CmdO"
        Me.CmdO.Size = New System.Drawing.Size(44, 42)
        Me.CmdO.TabIndex = 74
        Me.CmdO.TabStop = False
        Me.CmdO.Text = "O"
        Me.CmdO.UseVisualStyleBackColor = False
        '
        'CmdN
        '
        Me.CmdN.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdN.CausesValidation = False
        Me.CmdN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdN.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdN.ForeColor = System.Drawing.Color.White
        Me.CmdN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdN.Location = New System.Drawing.Point(102, 44)
        Me.CmdN.Name = "CmdN"
        Me.CmdN.Size = New System.Drawing.Size(44, 42)
        Me.CmdN.TabIndex = 73
        Me.CmdN.TabStop = False
        Me.CmdN.Text = "N"
        Me.CmdN.UseVisualStyleBackColor = False
        '
        'cmdM
        '
        Me.cmdM.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdM.CausesValidation = False
        Me.cmdM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdM.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdM.ForeColor = System.Drawing.Color.White
        Me.cmdM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdM.Location = New System.Drawing.Point(53, 44)
        Me.cmdM.Name = "cmdM"
        Me.cmdM.Size = New System.Drawing.Size(44, 42)
        Me.cmdM.TabIndex = 72
        Me.cmdM.TabStop = False
        Me.cmdM.Text = "M"
        Me.cmdM.UseVisualStyleBackColor = False
        '
        'CmdG
        '
        Me.CmdG.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdG.CausesValidation = False
        Me.CmdG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdG.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdG.ForeColor = System.Drawing.Color.White
        Me.CmdG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdG.Location = New System.Drawing.Point(284, 0)
        Me.CmdG.Name = "CmdG"
        Me.CmdG.Size = New System.Drawing.Size(44, 42)
        Me.CmdG.TabIndex = 71
        Me.CmdG.TabStop = False
        Me.CmdG.Text = "G"
        Me.CmdG.UseVisualStyleBackColor = False
        '
        'CmdF
        '
        Me.CmdF.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdF.CausesValidation = False
        Me.CmdF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdF.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdF.ForeColor = System.Drawing.Color.White
        Me.CmdF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdF.Location = New System.Drawing.Point(234, 0)
        Me.CmdF.Name = "CmdF"
        Me.CmdF.Size = New System.Drawing.Size(44, 42)
        Me.CmdF.TabIndex = 70
        Me.CmdF.TabStop = False
        Me.CmdF.Text = "F"
        Me.CmdF.UseVisualStyleBackColor = False
        '
        'CmdL
        '
        Me.CmdL.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdL.CausesValidation = False
        Me.CmdL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdL.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdL.ForeColor = System.Drawing.Color.White
        Me.CmdL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdL.Location = New System.Drawing.Point(4, 44)
        Me.CmdL.Name = "CmdL"
        Me.CmdL.Size = New System.Drawing.Size(44, 42)
        Me.CmdL.TabIndex = 69
        Me.CmdL.TabStop = False
        Me.CmdL.Text = "L"
        Me.CmdL.UseVisualStyleBackColor = False
        '
        'CmdK
        '
        Me.CmdK.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdK.CausesValidation = False
        Me.CmdK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdK.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdK.ForeColor = System.Drawing.Color.White
        Me.CmdK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdK.Location = New System.Drawing.Point(484, 0)
        Me.CmdK.Name = "CmdK"
        Me.CmdK.Size = New System.Drawing.Size(44, 42)
        Me.CmdK.TabIndex = 68
        Me.CmdK.TabStop = False
        Me.CmdK.Text = "K"
        Me.CmdK.UseVisualStyleBackColor = False
        '
        'CmdJ
        '
        Me.CmdJ.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdJ.CausesValidation = False
        Me.CmdJ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdJ.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdJ.ForeColor = System.Drawing.Color.White
        Me.CmdJ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdJ.Location = New System.Drawing.Point(433, 0)
        Me.CmdJ.Name = "CmdJ"
        Me.CmdJ.Size = New System.Drawing.Size(44, 42)
        Me.CmdJ.TabIndex = 67
        Me.CmdJ.TabStop = False
        Me.CmdJ.Text = "J"
        Me.CmdJ.UseVisualStyleBackColor = False
        '
        'CmdI
        '
        Me.CmdI.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdI.CausesValidation = False
        Me.CmdI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdI.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdI.ForeColor = System.Drawing.Color.White
        Me.CmdI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdI.Location = New System.Drawing.Point(384, 0)
        Me.CmdI.Name = "CmdI"
        Me.CmdI.Size = New System.Drawing.Size(44, 42)
        Me.CmdI.TabIndex = 66
        Me.CmdI.TabStop = False
        Me.CmdI.Text = "I"
        Me.CmdI.UseVisualStyleBackColor = False
        '
        'CmdH
        '
        Me.CmdH.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdH.CausesValidation = False
        Me.CmdH.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdH.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdH.ForeColor = System.Drawing.Color.White
        Me.CmdH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdH.Location = New System.Drawing.Point(334, 0)
        Me.CmdH.Name = "CmdH"
        Me.CmdH.Size = New System.Drawing.Size(44, 42)
        Me.CmdH.TabIndex = 65
        Me.CmdH.TabStop = False
        Me.CmdH.Text = "H"
        Me.CmdH.UseVisualStyleBackColor = False
        '
        'CmdE
        '
        Me.CmdE.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdE.CausesValidation = False
        Me.CmdE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdE.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdE.ForeColor = System.Drawing.Color.White
        Me.CmdE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdE.Location = New System.Drawing.Point(187, 0)
        Me.CmdE.Name = "CmdE"
        Me.CmdE.Size = New System.Drawing.Size(44, 42)
        Me.CmdE.TabIndex = 64
        Me.CmdE.TabStop = False
        Me.CmdE.Text = "E"
        Me.CmdE.UseVisualStyleBackColor = False
        '
        'CmdD
        '
        Me.CmdD.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdD.CausesValidation = False
        Me.CmdD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdD.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdD.ForeColor = System.Drawing.Color.White
        Me.CmdD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdD.Location = New System.Drawing.Point(137, 0)
        Me.CmdD.Name = "CmdD"
        Me.CmdD.Size = New System.Drawing.Size(44, 42)
        Me.CmdD.TabIndex = 63
        Me.CmdD.TabStop = False
        Me.CmdD.Text = "D"
        Me.CmdD.UseVisualStyleBackColor = False
        '
        'CmdC
        '
        Me.CmdC.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdC.CausesValidation = False
        Me.CmdC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdC.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdC.ForeColor = System.Drawing.Color.White
        Me.CmdC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdC.Location = New System.Drawing.Point(91, 0)
        Me.CmdC.Name = "CmdC"
        Me.CmdC.Size = New System.Drawing.Size(44, 42)
        Me.CmdC.TabIndex = 62
        Me.CmdC.TabStop = False
        Me.CmdC.Text = "C"
        Me.CmdC.UseVisualStyleBackColor = False
        '
        'CmdB
        '
        Me.CmdB.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdB.CausesValidation = False
        Me.CmdB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdB.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdB.ForeColor = System.Drawing.Color.White
        Me.CmdB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdB.Location = New System.Drawing.Point(46, 0)
        Me.CmdB.Name = "CmdB"
        Me.CmdB.Size = New System.Drawing.Size(44, 42)
        Me.CmdB.TabIndex = 61
        Me.CmdB.TabStop = False
        Me.CmdB.Text = "B"
        Me.CmdB.UseVisualStyleBackColor = False
        '
        'CmdA
        '
        Me.CmdA.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CmdA.CausesValidation = False
        Me.CmdA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CmdA.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdA.ForeColor = System.Drawing.Color.White
        Me.CmdA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdA.Location = New System.Drawing.Point(2, 0)
        Me.CmdA.Name = "CmdA"
        Me.CmdA.Size = New System.Drawing.Size(44, 42)
        Me.CmdA.TabIndex = 60
        Me.CmdA.TabStop = False
        Me.CmdA.Text = "A"
        Me.CmdA.UseVisualStyleBackColor = False
        '
        'Cmdpoint
        '
        Me.Cmdpoint.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmdpoint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmdpoint.CausesValidation = False
        Me.Cmdpoint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmdpoint.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmdpoint.ForeColor = System.Drawing.Color.White
        Me.Cmdpoint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmdpoint.Location = New System.Drawing.Point(487, 13)
        Me.Cmdpoint.Name = "Cmdpoint"
        Me.Cmdpoint.Size = New System.Drawing.Size(44, 42)
        Me.Cmdpoint.TabIndex = 71
        Me.Cmdpoint.TabStop = False
        Me.Cmdpoint.Text = "."
        Me.Cmdpoint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmdpoint.UseVisualStyleBackColor = False
        '
        'Cmd0
        '
        Me.Cmd0.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd0.CausesValidation = False
        Me.Cmd0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd0.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd0.ForeColor = System.Drawing.Color.White
        Me.Cmd0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd0.Location = New System.Drawing.Point(437, 14)
        Me.Cmd0.Name = "Cmd0"
        Me.Cmd0.Size = New System.Drawing.Size(44, 42)
        Me.Cmd0.TabIndex = 69
        Me.Cmd0.TabStop = False
        Me.Cmd0.Text = "0"
        Me.Cmd0.UseVisualStyleBackColor = False
        '
        'Cmd9
        '
        Me.Cmd9.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd9.CausesValidation = False
        Me.Cmd9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd9.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd9.ForeColor = System.Drawing.Color.White
        Me.Cmd9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd9.Location = New System.Drawing.Point(388, 14)
        Me.Cmd9.Name = "Cmd9"
        Me.Cmd9.Size = New System.Drawing.Size(44, 42)
        Me.Cmd9.TabIndex = 68
        Me.Cmd9.TabStop = False
        Me.Cmd9.Text = "9"
        Me.Cmd9.UseVisualStyleBackColor = False
        '
        'Cmd8
        '
        Me.Cmd8.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd8.CausesValidation = False
        Me.Cmd8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd8.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd8.ForeColor = System.Drawing.Color.White
        Me.Cmd8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd8.Location = New System.Drawing.Point(338, 14)
        Me.Cmd8.Name = "Cmd8"
        Me.Cmd8.Size = New System.Drawing.Size(44, 42)
        Me.Cmd8.TabIndex = 67
        Me.Cmd8.TabStop = False
        Me.Cmd8.Text = "8"
        Me.Cmd8.UseVisualStyleBackColor = False
        '
        'Cmd7
        '
        Me.Cmd7.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd7.CausesValidation = False
        Me.Cmd7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd7.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd7.ForeColor = System.Drawing.Color.White
        Me.Cmd7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd7.Location = New System.Drawing.Point(288, 14)
        Me.Cmd7.Name = "Cmd7"
        Me.Cmd7.Size = New System.Drawing.Size(44, 42)
        Me.Cmd7.TabIndex = 66
        Me.Cmd7.TabStop = False
        Me.Cmd7.Text = "7"
        Me.Cmd7.UseVisualStyleBackColor = False
        '
        'Cmd6
        '
        Me.Cmd6.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd6.CausesValidation = False
        Me.Cmd6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd6.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd6.ForeColor = System.Drawing.Color.White
        Me.Cmd6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd6.Location = New System.Drawing.Point(238, 14)
        Me.Cmd6.Name = "Cmd6"
        Me.Cmd6.Size = New System.Drawing.Size(44, 42)
        Me.Cmd6.TabIndex = 65
        Me.Cmd6.TabStop = False
        Me.Cmd6.Text = "6"
        Me.Cmd6.UseVisualStyleBackColor = False
        '
        'Cmd5
        '
        Me.Cmd5.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd5.CausesValidation = False
        Me.Cmd5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd5.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd5.ForeColor = System.Drawing.Color.White
        Me.Cmd5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd5.Location = New System.Drawing.Point(188, 14)
        Me.Cmd5.Name = "Cmd5"
        Me.Cmd5.Size = New System.Drawing.Size(44, 42)
        Me.Cmd5.TabIndex = 64
        Me.Cmd5.TabStop = False
        Me.Cmd5.Text = "5"
        Me.Cmd5.UseVisualStyleBackColor = False
        '
        'Cmd4
        '
        Me.Cmd4.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd4.CausesValidation = False
        Me.Cmd4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd4.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd4.ForeColor = System.Drawing.Color.White
        Me.Cmd4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd4.Location = New System.Drawing.Point(141, 14)
        Me.Cmd4.Name = "Cmd4"
        Me.Cmd4.Size = New System.Drawing.Size(44, 42)
        Me.Cmd4.TabIndex = 63
        Me.Cmd4.TabStop = False
        Me.Cmd4.Text = "4"
        Me.Cmd4.UseVisualStyleBackColor = False
        '
        'Cmd3
        '
        Me.Cmd3.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd3.CausesValidation = False
        Me.Cmd3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd3.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd3.ForeColor = System.Drawing.Color.White
        Me.Cmd3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd3.Location = New System.Drawing.Point(95, 14)
        Me.Cmd3.Name = "Cmd3"
        Me.Cmd3.Size = New System.Drawing.Size(44, 42)
        Me.Cmd3.TabIndex = 62
        Me.Cmd3.TabStop = False
        Me.Cmd3.Text = "3"
        Me.Cmd3.UseVisualStyleBackColor = False
        '
        'Cmd2
        '
        Me.Cmd2.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd2.CausesValidation = False
        Me.Cmd2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd2.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd2.ForeColor = System.Drawing.Color.White
        Me.Cmd2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd2.Location = New System.Drawing.Point(50, 14)
        Me.Cmd2.Name = "Cmd2"
        Me.Cmd2.Size = New System.Drawing.Size(44, 42)
        Me.Cmd2.TabIndex = 61
        Me.Cmd2.TabStop = False
        Me.Cmd2.Text = "2"
        Me.Cmd2.UseVisualStyleBackColor = False
        '
        'Cmd1
        '
        Me.Cmd1.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cmd1.CausesValidation = False
        Me.Cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmd1.Font = New System.Drawing.Font("Calibri", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1.ForeColor = System.Drawing.Color.White
        Me.Cmd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cmd1.Location = New System.Drawing.Point(6, 14)
        Me.Cmd1.Name = "Cmd1"
        Me.Cmd1.Size = New System.Drawing.Size(44, 42)
        Me.Cmd1.TabIndex = 60
        Me.Cmd1.TabStop = False
        Me.Cmd1.Text = "1"
        Me.Cmd1.UseVisualStyleBackColor = False
        '
        'Frasales
        '
        Me.Frasales.BackColor = System.Drawing.Color.Transparent
        Me.Frasales.Controls.Add(Me.CmdSalesPrint)
        Me.Frasales.Controls.Add(Me.CmdSaleok)
        Me.Frasales.Controls.Add(Me.DgvSales)
        Me.Frasales.Controls.Add(Me.TxtCardNo)
        Me.Frasales.Location = New System.Drawing.Point(596, 202)
        Me.Frasales.Name = "Frasales"
        Me.Frasales.Size = New System.Drawing.Size(279, 204)
        Me.Frasales.TabIndex = 139
        Me.Frasales.TabStop = False
        Me.Frasales.Text = "Scan Your Card"
        Me.Frasales.Visible = False
        '
        'CmdSalesPrint
        '
        Me.CmdSalesPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalesPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalesPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSalesPrint.Image = CType(resources.GetObject("CmdSalesPrint.Image"), System.Drawing.Image)
        Me.CmdSalesPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSalesPrint.Location = New System.Drawing.Point(170, 20)
        Me.CmdSalesPrint.Name = "CmdSalesPrint"
        Me.CmdSalesPrint.Size = New System.Drawing.Size(51, 32)
        Me.CmdSalesPrint.TabIndex = 135
        Me.CmdSalesPrint.UseVisualStyleBackColor = False
        '
        'CmdSaleok
        '
        Me.CmdSaleok.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSaleok.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaleok.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSaleok.Image = CType(resources.GetObject("CmdSaleok.Image"), System.Drawing.Image)
        Me.CmdSaleok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSaleok.Location = New System.Drawing.Point(222, 18)
        Me.CmdSaleok.Name = "CmdSaleok"
        Me.CmdSaleok.Size = New System.Drawing.Size(51, 32)
        Me.CmdSaleok.TabIndex = 134
        Me.CmdSaleok.Text = "Ok"
        Me.CmdSaleok.UseVisualStyleBackColor = False
        '
        'DgvSales
        '
        Me.DgvSales.AllowUserToAddRows = False
        Me.DgvSales.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvSales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvSales.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvSales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvSales.DefaultCellStyle = DataGridViewCellStyle3
        Me.DgvSales.Location = New System.Drawing.Point(9, 63)
        Me.DgvSales.Name = "DgvSales"
        Me.DgvSales.ReadOnly = True
        Me.DgvSales.RowHeadersVisible = False
        Me.DgvSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvSales.Size = New System.Drawing.Size(242, 118)
        Me.DgvSales.TabIndex = 133
        '
        'TxtCardNo
        '
        Me.TxtCardNo.BackColor = System.Drawing.Color.White
        Me.TxtCardNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCardNo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCardNo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCardNo.Location = New System.Drawing.Point(21, 20)
        Me.TxtCardNo.MaxLength = 0
        Me.TxtCardNo.Name = "TxtCardNo"
        Me.TxtCardNo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtCardNo.Size = New System.Drawing.Size(148, 27)
        Me.TxtCardNo.TabIndex = 126
        '
        'FrSrpay
        '
        Me.FrSrpay.BackColor = System.Drawing.Color.Transparent
        Me.FrSrpay.Controls.Add(Me.CmdSrpayExit)
        Me.FrSrpay.Controls.Add(Me.CmdSrpayPrint)
        Me.FrSrpay.Controls.Add(Me.TxtSrpaycardno)
        Me.FrSrpay.Location = New System.Drawing.Point(378, 239)
        Me.FrSrpay.Name = "FrSrpay"
        Me.FrSrpay.Size = New System.Drawing.Size(253, 141)
        Me.FrSrpay.TabIndex = 95
        Me.FrSrpay.TabStop = False
        Me.FrSrpay.Text = "Scan/Return No."
        Me.FrSrpay.Visible = False
        '
        'CmdSrpayExit
        '
        Me.CmdSrpayExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSrpayExit.CausesValidation = False
        Me.CmdSrpayExit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrpayExit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSrpayExit.Image = CType(resources.GetObject("CmdSrpayExit.Image"), System.Drawing.Image)
        Me.CmdSrpayExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSrpayExit.Location = New System.Drawing.Point(127, 85)
        Me.CmdSrpayExit.Name = "CmdSrpayExit"
        Me.CmdSrpayExit.Size = New System.Drawing.Size(74, 32)
        Me.CmdSrpayExit.TabIndex = 98
        Me.CmdSrpayExit.TabStop = False
        Me.CmdSrpayExit.Text = "&Close"
        Me.CmdSrpayExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSrpayExit.UseVisualStyleBackColor = False
        '
        'CmdSrpayPrint
        '
        Me.CmdSrpayPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSrpayPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSrpayPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.CmdSrpayPrint.Image = CType(resources.GetObject("CmdSrpayPrint.Image"), System.Drawing.Image)
        Me.CmdSrpayPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSrpayPrint.Location = New System.Drawing.Point(48, 85)
        Me.CmdSrpayPrint.Name = "CmdSrpayPrint"
        Me.CmdSrpayPrint.Size = New System.Drawing.Size(74, 32)
        Me.CmdSrpayPrint.TabIndex = 97
        Me.CmdSrpayPrint.Text = "Print"
        Me.CmdSrpayPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSrpayPrint.UseVisualStyleBackColor = False
        '
        'TxtSrpaycardno
        '
        Me.TxtSrpaycardno.BackColor = System.Drawing.Color.White
        Me.TxtSrpaycardno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrpaycardno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSrpaycardno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSrpaycardno.Location = New System.Drawing.Point(39, 41)
        Me.TxtSrpaycardno.MaxLength = 0
        Me.TxtSrpaycardno.Name = "TxtSrpaycardno"
        Me.TxtSrpaycardno.Size = New System.Drawing.Size(148, 27)
        Me.TxtSrpaycardno.TabIndex = 96
        '
        'AltCash
        '
        Me.AltCash.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AltCash.BackColor2 = System.Drawing.Color.White
        Me.AltCash.BorderBottom = System.Drawing.Color.Black
        Me.AltCash.BorderLeft = System.Drawing.Color.Black
        Me.AltCash.BorderRight = System.Drawing.Color.Black
        Me.AltCash.BorderTop = System.Drawing.Color.White
        Me.AltCash.Controls.Add(Me.Label10)
        Me.AltCash.Controls.Add(Me.CmbType)
        Me.AltCash.Controls.Add(Me.Label15)
        Me.AltCash.Controls.Add(Me.Lblredeemed)
        Me.AltCash.Controls.Add(Me.FraRedeem)
        Me.AltCash.Controls.Add(Me.BtnRedeem)
        Me.AltCash.Controls.Add(Me.Label13)
        Me.AltCash.Controls.Add(Me.LblRtn)
        Me.AltCash.Controls.Add(Me.FraSr)
        Me.AltCash.Controls.Add(Me.CmdSr)
        Me.AltCash.Controls.Add(Me.LblSodamt)
        Me.AltCash.Controls.Add(Me.TxtSodqty)
        Me.AltCash.Controls.Add(Me.TxtSodrate)
        Me.AltCash.Controls.Add(Me.LblSod)
        Me.AltCash.Controls.Add(Me.TxtSod)
        Me.AltCash.Controls.Add(Me.Label6)
        Me.AltCash.Controls.Add(Me.LblColtot)
        Me.AltCash.Controls.Add(Me.Label2)
        Me.AltCash.Controls.Add(Me.LblBIllamt)
        Me.AltCash.Controls.Add(Me.DgvPay)
        Me.AltCash.Controls.Add(Me.CmbCurrency)
        Me.AltCash.Controls.Add(Me.BtnCashOk)
        Me.AltCash.Controls.Add(Me.BtnCashExit)
        Me.AltCash.Controls.Add(Me.Label30)
        Me.AltCash.Controls.Add(Me.LblBalancetopay)
        Me.AltCash.Controls.Add(Me.TxtCashPaid)
        Me.AltCash.Controls.Add(Me.Label28)
        Me.AltCash.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AltCash.Location = New System.Drawing.Point(45, 127)
        Me.AltCash.Name = "AltCash"
        Me.AltCash.Size = New System.Drawing.Size(542, 417)
        Me.AltCash.TabIndex = 124
        Me.AltCash.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(3, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 19)
        Me.Label10.TabIndex = 145
        Me.Label10.Text = "Type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbType
        '
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbType.ForeColor = System.Drawing.Color.MidnightBlue
        Me.CmbType.FormattingEnabled = True
        Me.CmbType.Items.AddRange(New Object() {"Sales", "Estimate"})
        Me.CmbType.Location = New System.Drawing.Point(47, 8)
        Me.CmbType.Name = "CmbType"
        Me.CmbType.Size = New System.Drawing.Size(177, 27)
        Me.CmbType.TabIndex = 122
        Me.CmbType.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(199, 228)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 19)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "Point Redeemed"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lblredeemed
        '
        Me.Lblredeemed.BackColor = System.Drawing.Color.White
        Me.Lblredeemed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lblredeemed.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblredeemed.Location = New System.Drawing.Point(332, 224)
        Me.Lblredeemed.Name = "Lblredeemed"
        Me.Lblredeemed.Size = New System.Drawing.Size(146, 26)
        Me.Lblredeemed.TabIndex = 142
        Me.Lblredeemed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FraRedeem
        '
        Me.FraRedeem.BackColor = System.Drawing.Color.Transparent
        Me.FraRedeem.Controls.Add(Me.TxtRedeem)
        Me.FraRedeem.Location = New System.Drawing.Point(26, 189)
        Me.FraRedeem.Name = "FraRedeem"
        Me.FraRedeem.Size = New System.Drawing.Size(190, 66)
        Me.FraRedeem.TabIndex = 141
        Me.FraRedeem.TabStop = False
        Me.FraRedeem.Text = "Scan/Redeem Voucher NO"
        Me.FraRedeem.Visible = False
        '
        'TxtRedeem
        '
        Me.TxtRedeem.BackColor = System.Drawing.Color.White
        Me.TxtRedeem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRedeem.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtRedeem.Location = New System.Drawing.Point(21, 20)
        Me.TxtRedeem.MaxLength = 0
        Me.TxtRedeem.Name = "TxtRedeem"
        Me.TxtRedeem.Size = New System.Drawing.Size(148, 27)
        Me.TxtRedeem.TabIndex = 126
        '
        'BtnRedeem
        '
        Me.BtnRedeem.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRedeem.ForeColor = System.Drawing.Color.White
        Me.BtnRedeem.Image = My.Resources.Resources.Available
        Me.BtnRedeem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRedeem.Location = New System.Drawing.Point(156, 354)
        Me.BtnRedeem.Name = "BtnRedeem"
        Me.BtnRedeem.Size = New System.Drawing.Size(74, 57)
        Me.BtnRedeem.TabIndex = 140
        Me.BtnRedeem.Text = "Alt+F10 Point"
        Me.BtnRedeem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRedeem.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(265, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 19)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "Return"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRtn
        '
        Me.LblRtn.BackColor = System.Drawing.Color.White
        Me.LblRtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRtn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRtn.Location = New System.Drawing.Point(333, 189)
        Me.LblRtn.Name = "LblRtn"
        Me.LblRtn.Size = New System.Drawing.Size(146, 26)
        Me.LblRtn.TabIndex = 138
        Me.LblRtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FraSr
        '
        Me.FraSr.BackColor = System.Drawing.Color.Transparent
        Me.FraSr.Controls.Add(Me.TxtCrno)
        Me.FraSr.Location = New System.Drawing.Point(26, 261)
        Me.FraSr.Name = "FraSr"
        Me.FraSr.Size = New System.Drawing.Size(190, 66)
        Me.FraSr.TabIndex = 137
        Me.FraSr.TabStop = False
        Me.FraSr.Text = "Scan/Return No."
        Me.FraSr.Visible = False
        '
        'TxtCrno
        '
        Me.TxtCrno.BackColor = System.Drawing.Color.White
        Me.TxtCrno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCrno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCrno.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtCrno.Location = New System.Drawing.Point(21, 20)
        Me.TxtCrno.MaxLength = 0
        Me.TxtCrno.Name = "TxtCrno"
        Me.TxtCrno.Size = New System.Drawing.Size(148, 27)
        Me.TxtCrno.TabIndex = 127
        '
        'CmdSr
        '
        Me.CmdSr.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdSr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSr.ForeColor = System.Drawing.Color.White
        Me.CmdSr.Image = CType(resources.GetObject("CmdSr.Image"), System.Drawing.Image)
        Me.CmdSr.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSr.Location = New System.Drawing.Point(245, 354)
        Me.CmdSr.Name = "CmdSr"
        Me.CmdSr.Size = New System.Drawing.Size(74, 57)
        Me.CmdSr.TabIndex = 136
        Me.CmdSr.Text = "F10 SR"
        Me.CmdSr.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSr.UseVisualStyleBackColor = False
        '
        'LblSodamt
        '
        Me.LblSodamt.BackColor = System.Drawing.Color.White
        Me.LblSodamt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSodamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSodamt.Location = New System.Drawing.Point(374, 159)
        Me.LblSodamt.Name = "LblSodamt"
        Me.LblSodamt.Size = New System.Drawing.Size(105, 27)
        Me.LblSodamt.TabIndex = 135
        Me.LblSodamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSodqty
        '
        Me.TxtSodqty.BackColor = System.Drawing.Color.White
        Me.TxtSodqty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodqty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodqty.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodqty.Location = New System.Drawing.Point(322, 159)
        Me.TxtSodqty.MaxLength = 0
        Me.TxtSodqty.Name = "TxtSodqty"
        Me.TxtSodqty.Size = New System.Drawing.Size(50, 27)
        Me.TxtSodqty.TabIndex = 124
        Me.TxtSodqty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSodrate
        '
        Me.TxtSodrate.BackColor = System.Drawing.Color.White
        Me.TxtSodrate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSodrate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSodrate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSodrate.Location = New System.Drawing.Point(243, 159)
        Me.TxtSodrate.MaxLength = 0
        Me.TxtSodrate.Name = "TxtSodrate"
        Me.TxtSodrate.Size = New System.Drawing.Size(78, 27)
        Me.TxtSodrate.TabIndex = 123
        Me.TxtSodrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSod
        '
        Me.LblSod.BackColor = System.Drawing.Color.White
        Me.LblSod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSod.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSod.Location = New System.Drawing.Point(94, 159)
        Me.LblSod.Name = "LblSod"
        Me.LblSod.Size = New System.Drawing.Size(148, 27)
        Me.LblSod.TabIndex = 132
        Me.LblSod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSod
        '
        Me.TxtSod.BackColor = System.Drawing.Color.White
        Me.TxtSod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSod.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSod.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSod.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TxtSod.Location = New System.Drawing.Point(15, 159)
        Me.TxtSod.MaxLength = 0
        Me.TxtSod.Name = "TxtSod"
        Me.TxtSod.Size = New System.Drawing.Size(78, 27)
        Me.TxtSod.TabIndex = 122
        Me.TxtSod.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(281, 284)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 19)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Total"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblColtot
        '
        Me.LblColtot.BackColor = System.Drawing.Color.White
        Me.LblColtot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblColtot.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblColtot.Location = New System.Drawing.Point(332, 288)
        Me.LblColtot.Name = "LblColtot"
        Me.LblColtot.Size = New System.Drawing.Size(147, 26)
        Me.LblColtot.TabIndex = 129
        Me.LblColtot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(234, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 19)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Bill Amount"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBIllamt
        '
        Me.LblBIllamt.BackColor = System.Drawing.Color.White
        Me.LblBIllamt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBIllamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBIllamt.Location = New System.Drawing.Point(332, 11)
        Me.LblBIllamt.Name = "LblBIllamt"
        Me.LblBIllamt.Size = New System.Drawing.Size(144, 26)
        Me.LblBIllamt.TabIndex = 127
        Me.LblBIllamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DgvPay
        '
        Me.DgvPay.AllowUserToAddRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.AliceBlue
        Me.DgvPay.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvPay.BackgroundColor = System.Drawing.Color.White
        Me.DgvPay.CausesValidation = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.SteelBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvPay.Location = New System.Drawing.Point(15, 43)
        Me.DgvPay.Name = "DgvPay"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvPay.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvPay.RowHeadersVisible = False
        Me.DgvPay.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvPay.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DgvPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvPay.Size = New System.Drawing.Size(464, 113)
        Me.DgvPay.TabIndex = 121
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCurrency.ForeColor = System.Drawing.Color.MidnightBlue
    End Sub
End Class
