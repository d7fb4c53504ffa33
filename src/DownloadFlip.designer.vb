<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownloadFlip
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TxtFilename = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBillfilename = New System.Windows.Forms.TextBox()
        Me.TxtRedaydispfilename = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtTransitfilename = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txtdeliveredfilename = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCancelfilename = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtReturnfilename = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtUnsetfilename = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnUnsetOk = New System.Windows.Forms.Button()
        Me.BtnUnset = New System.Windows.Forms.Button()
        Me.BtnReturnok = New System.Windows.Forms.Button()
        Me.BtnReturn = New System.Windows.Forms.Button()
        Me.BtnCancelok = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.Btndeliveredok = New System.Windows.Forms.Button()
        Me.BtnBrowDelivered = New System.Windows.Forms.Button()
        Me.BtnTransitok = New System.Windows.Forms.Button()
        Me.BtnBrowseTransit = New System.Windows.Forms.Button()
        Me.Btnreadytodispok = New System.Windows.Forms.Button()
        Me.Btnreadytodisp = New System.Windows.Forms.Button()
        Me.BtnBIllok = New System.Windows.Forms.Button()
        Me.BtnBrowseBill = New System.Windows.Forms.Button()
        Me.CmdBrowse = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdAp = New System.Windows.Forms.Button()
        Me.BtnSettledOk = New System.Windows.Forms.Button()
        Me.TxtSettledfilename = New System.Windows.Forms.TextBox()
        Me.BtnSettled = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TxtFilename
        '
        Me.TxtFilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFilename.Location = New System.Drawing.Point(265, 36)
        Me.TxtFilename.MaxLength = 0
        Me.TxtFilename.Name = "TxtFilename"
        Me.TxtFilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtFilename.TabIndex = 267
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label25.Location = New System.Drawing.Point(147, 38)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 15)
        Me.Label25.TabIndex = 268
        Me.Label25.Text = "Task"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(168, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 269
        Me.Label1.Text = "Billing"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBillfilename
        '
        Me.TxtBillfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBillfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBillfilename.Location = New System.Drawing.Point(265, 72)
        Me.TxtBillfilename.MaxLength = 0
        Me.TxtBillfilename.Name = "TxtBillfilename"
        Me.TxtBillfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtBillfilename.TabIndex = 271
        '
        'TxtRedaydispfilename
        '
        Me.TxtRedaydispfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRedaydispfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRedaydispfilename.Location = New System.Drawing.Point(265, 107)
        Me.TxtRedaydispfilename.MaxLength = 0
        Me.TxtRedaydispfilename.Name = "TxtRedaydispfilename"
        Me.TxtRedaydispfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtRedaydispfilename.TabIndex = 275
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(147, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 273
        Me.Label2.Text = "Handover"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTransitfilename
        '
        Me.TxtTransitfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTransitfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTransitfilename.Location = New System.Drawing.Point(265, 136)
        Me.TxtTransitfilename.MaxLength = 0
        Me.TxtTransitfilename.Name = "TxtTransitfilename"
        Me.TxtTransitfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtTransitfilename.TabIndex = 279
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(151, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 15)
        Me.Label3.TabIndex = 277
        Me.Label3.Text = "In Transit"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtdeliveredfilename
        '
        Me.Txtdeliveredfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtdeliveredfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtdeliveredfilename.Location = New System.Drawing.Point(265, 171)
        Me.Txtdeliveredfilename.MaxLength = 0
        Me.Txtdeliveredfilename.Name = "Txtdeliveredfilename"
        Me.Txtdeliveredfilename.Size = New System.Drawing.Size(210, 23)
        Me.Txtdeliveredfilename.TabIndex = 283
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label4.Location = New System.Drawing.Point(149, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 281
        Me.Label4.Text = "Delivered"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCancelfilename
        '
        Me.TxtCancelfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCancelfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCancelfilename.Location = New System.Drawing.Point(265, 202)
        Me.TxtCancelfilename.MaxLength = 0
        Me.TxtCancelfilename.Name = "TxtCancelfilename"
        Me.TxtCancelfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtCancelfilename.TabIndex = 287
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label5.Location = New System.Drawing.Point(134, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 15)
        Me.Label5.TabIndex = 285
        Me.Label5.Text = "Cancellation"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtReturnfilename
        '
        Me.TxtReturnfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtReturnfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReturnfilename.Location = New System.Drawing.Point(265, 237)
        Me.TxtReturnfilename.MaxLength = 0
        Me.TxtReturnfilename.Name = "TxtReturnfilename"
        Me.TxtReturnfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtReturnfilename.TabIndex = 291
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label6.Location = New System.Drawing.Point(162, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 289
        Me.Label6.Text = "Return"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUnsetfilename
        '
        Me.TxtUnsetfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUnsetfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnsetfilename.Location = New System.Drawing.Point(265, 269)
        Me.TxtUnsetfilename.MaxLength = 0
        Me.TxtUnsetfilename.Name = "TxtUnsetfilename"
        Me.TxtUnsetfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtUnsetfilename.TabIndex = 295
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label7.Location = New System.Drawing.Point(93, 271)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 15)
        Me.Label7.TabIndex = 293
        Me.Label7.Text = "Un Settled Payment"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnUnsetOk
        '
        Me.BtnUnsetOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUnsetOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnUnsetOk.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUnsetOk.ForeColor = System.Drawing.Color.White
        Me.BtnUnsetOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnUnsetOk.Location = New System.Drawing.Point(481, 266)
        Me.BtnUnsetOk.Name = "BtnUnsetOk"
        Me.BtnUnsetOk.Size = New System.Drawing.Size(33, 29)
        Me.BtnUnsetOk.TabIndex = 296
        Me.BtnUnsetOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnUnsetOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnUnsetOk.UseVisualStyleBackColor = False
        '
        'BtnUnset
        '
        Me.BtnUnset.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnUnset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnUnset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnUnset.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUnset.ForeColor = System.Drawing.Color.White
        Me.BtnUnset.Location = New System.Drawing.Point(213, 266)
        Me.BtnUnset.Name = "BtnUnset"
        Me.BtnUnset.Size = New System.Drawing.Size(35, 28)
        Me.BtnUnset.TabIndex = 294
        Me.BtnUnset.TabStop = False
        Me.BtnUnset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnUnset.UseVisualStyleBackColor = False
        '
        'BtnReturnok
        '
        Me.BtnReturnok.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnReturnok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnReturnok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReturnok.ForeColor = System.Drawing.Color.White
        Me.BtnReturnok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReturnok.Location = New System.Drawing.Point(481, 234)
        Me.BtnReturnok.Name = "BtnReturnok"
        Me.BtnReturnok.Size = New System.Drawing.Size(33, 29)
        Me.BtnReturnok.TabIndex = 292
        Me.BtnReturnok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReturnok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnReturnok.UseVisualStyleBackColor = False
        '
        'BtnReturn
        '
        Me.BtnReturn.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnReturn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnReturn.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReturn.ForeColor = System.Drawing.Color.White
        Me.BtnReturn.Location = New System.Drawing.Point(213, 234)
        Me.BtnReturn.Name = "BtnReturn"
        Me.BtnReturn.Size = New System.Drawing.Size(35, 28)
        Me.BtnReturn.TabIndex = 290
        Me.BtnReturn.TabStop = False
        Me.BtnReturn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReturn.UseVisualStyleBackColor = False
        '
        'BtnCancelok
        '
        Me.BtnCancelok.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnCancelok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnCancelok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelok.ForeColor = System.Drawing.Color.White
        Me.BtnCancelok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancelok.Location = New System.Drawing.Point(481, 199)
        Me.BtnCancelok.Name = "BtnCancelok"
        Me.BtnCancelok.Size = New System.Drawing.Size(33, 29)
        Me.BtnCancelok.TabIndex = 288
        Me.BtnCancelok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancelok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCancelok.UseVisualStyleBackColor = False
        '
        'Btncancel
        '
        Me.Btncancel.BackColor = System.Drawing.Color.SteelBlue
        Me.Btncancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btncancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.Btncancel.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btncancel.ForeColor = System.Drawing.Color.White
        Me.Btncancel.Location = New System.Drawing.Point(213, 199)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(35, 28)
        Me.Btncancel.TabIndex = 286
        Me.Btncancel.TabStop = False
        Me.Btncancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btncancel.UseVisualStyleBackColor = False
        '
        'Btndeliveredok
        '
        Me.Btndeliveredok.BackColor = System.Drawing.Color.SteelBlue
        Me.Btndeliveredok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btndeliveredok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btndeliveredok.ForeColor = System.Drawing.Color.White
        Me.Btndeliveredok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndeliveredok.Location = New System.Drawing.Point(479, 168)
        Me.Btndeliveredok.Name = "Btndeliveredok"
        Me.Btndeliveredok.Size = New System.Drawing.Size(33, 29)
        Me.Btndeliveredok.TabIndex = 284
        Me.Btndeliveredok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btndeliveredok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btndeliveredok.UseVisualStyleBackColor = False
        '
        'BtnBrowDelivered
        '
        Me.BtnBrowDelivered.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBrowDelivered.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnBrowDelivered.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnBrowDelivered.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowDelivered.ForeColor = System.Drawing.Color.White
        Me.BtnBrowDelivered.Location = New System.Drawing.Point(213, 168)
        Me.BtnBrowDelivered.Name = "BtnBrowDelivered"
        Me.BtnBrowDelivered.Size = New System.Drawing.Size(35, 28)
        Me.BtnBrowDelivered.TabIndex = 282
        Me.BtnBrowDelivered.TabStop = False
        Me.BtnBrowDelivered.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBrowDelivered.UseVisualStyleBackColor = False
        '
        'BtnTransitok
        '
        Me.BtnTransitok.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnTransitok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnTransitok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTransitok.ForeColor = System.Drawing.Color.White
        Me.BtnTransitok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnTransitok.Location = New System.Drawing.Point(481, 133)
        Me.BtnTransitok.Name = "BtnTransitok"
        Me.BtnTransitok.Size = New System.Drawing.Size(33, 29)
        Me.BtnTransitok.TabIndex = 280
        Me.BtnTransitok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnTransitok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnTransitok.UseVisualStyleBackColor = False
        '
        'BtnBrowseTransit
        '
        Me.BtnBrowseTransit.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBrowseTransit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnBrowseTransit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnBrowseTransit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowseTransit.ForeColor = System.Drawing.Color.White
        Me.BtnBrowseTransit.Location = New System.Drawing.Point(213, 133)
        Me.BtnBrowseTransit.Name = "BtnBrowseTransit"
        Me.BtnBrowseTransit.Size = New System.Drawing.Size(35, 28)
        Me.BtnBrowseTransit.TabIndex = 278
        Me.BtnBrowseTransit.TabStop = False
        Me.BtnBrowseTransit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBrowseTransit.UseVisualStyleBackColor = False
        '
        'Btnreadytodispok
        '
        Me.Btnreadytodispok.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnreadytodispok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Btnreadytodispok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnreadytodispok.ForeColor = System.Drawing.Color.White
        Me.Btnreadytodispok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnreadytodispok.Location = New System.Drawing.Point(481, 104)
        Me.Btnreadytodispok.Name = "Btnreadytodispok"
        Me.Btnreadytodispok.Size = New System.Drawing.Size(33, 29)
        Me.Btnreadytodispok.TabIndex = 276
        Me.Btnreadytodispok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnreadytodispok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btnreadytodispok.UseVisualStyleBackColor = False
        '
        'Btnreadytodisp
        '
        Me.Btnreadytodisp.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnreadytodisp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btnreadytodisp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.Btnreadytodisp.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnreadytodisp.ForeColor = System.Drawing.Color.White
        Me.Btnreadytodisp.Location = New System.Drawing.Point(213, 104)
        Me.Btnreadytodisp.Name = "Btnreadytodisp"
        Me.Btnreadytodisp.Size = New System.Drawing.Size(35, 28)
        Me.Btnreadytodisp.TabIndex = 274
        Me.Btnreadytodisp.TabStop = False
        Me.Btnreadytodisp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnreadytodisp.UseVisualStyleBackColor = False
        '
        'BtnBIllok
        '
        Me.BtnBIllok.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBIllok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnBIllok.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBIllok.ForeColor = System.Drawing.Color.White
        Me.BtnBIllok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnBIllok.Location = New System.Drawing.Point(481, 69)
        Me.BtnBIllok.Name = "BtnBIllok"
        Me.BtnBIllok.Size = New System.Drawing.Size(33, 29)
        Me.BtnBIllok.TabIndex = 272
        Me.BtnBIllok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBIllok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnBIllok.UseVisualStyleBackColor = False
        '
        'BtnBrowseBill
        '
        Me.BtnBrowseBill.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnBrowseBill.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnBrowseBill.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnBrowseBill.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowseBill.ForeColor = System.Drawing.Color.White
        Me.BtnBrowseBill.Image = My.Resources.Resources.zoom
        Me.BtnBrowseBill.Location = New System.Drawing.Point(213, 69)
        Me.BtnBrowseBill.Name = "BtnBrowseBill"
        Me.BtnBrowseBill.Size = New System.Drawing.Size(35, 28)
        Me.BtnBrowseBill.TabIndex = 270
        Me.BtnBrowseBill.TabStop = False
        Me.BtnBrowseBill.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnBrowseBill.UseVisualStyleBackColor = False
        '
        'CmdBrowse
        '
        Me.CmdBrowse.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdBrowse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.CmdBrowse.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBrowse.ForeColor = System.Drawing.Color.White
        Me.CmdBrowse.Image = My.Resources.Resources.zoom
        Me.CmdBrowse.Location = New System.Drawing.Point(213, 35)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(35, 28)
        Me.CmdBrowse.TabIndex = 266
        Me.CmdBrowse.TabStop = False
        Me.CmdBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdBrowse.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdExit.CausesValidation = False
        Me.cmdExit.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Image = My.Resources.Resources.close
        Me.cmdExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(568, 374)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(80, 41)
        Me.cmdExit.TabIndex = 7
        Me.cmdExit.Text = "&Close"
        Me.cmdExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdAp
        '
        Me.cmdAp.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdAp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdAp.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAp.ForeColor = System.Drawing.Color.White
        Me.cmdAp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAp.Location = New System.Drawing.Point(481, 35)
        Me.cmdAp.Name = "cmdAp"
        Me.cmdAp.Size = New System.Drawing.Size(167, 29)
        Me.cmdAp.TabIndex = 6
        Me.cmdAp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAp.UseVisualStyleBackColor = False
        '
        'BtnSettledOk
        '
        Me.BtnSettledOk.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSettledOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnSettledOk.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSettledOk.ForeColor = System.Drawing.Color.White
        Me.BtnSettledOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSettledOk.Location = New System.Drawing.Point(481, 301)
        Me.BtnSettledOk.Name = "BtnSettledOk"
        Me.BtnSettledOk.Size = New System.Drawing.Size(33, 29)
        Me.BtnSettledOk.TabIndex = 300
        Me.BtnSettledOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSettledOk.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSettledOk.UseVisualStyleBackColor = False
        '
        'TxtSettledfilename
        '
        Me.TxtSettledfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSettledfilename.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSettledfilename.Location = New System.Drawing.Point(265, 304)
        Me.TxtSettledfilename.MaxLength = 0
        Me.TxtSettledfilename.Name = "TxtSettledfilename"
        Me.TxtSettledfilename.Size = New System.Drawing.Size(210, 23)
        Me.TxtSettledfilename.TabIndex = 299
        '
        'BtnSettled
        '
        Me.BtnSettled.BackColor = System.Drawing.Color.SteelBlue
        Me.BtnSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnSettled.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.BtnSettled.Font = New System.Drawing.Font("Calibri", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSettled.ForeColor = System.Drawing.Color.White
        Me.BtnSettled.Image = My.Resources.Resources.zoom
        Me.BtnSettled.Location = New System.Drawing.Point(213, 301)
        Me.BtnSettled.Name = "BtnSettled"
        Me.BtnSettled.Size = New System.Drawing.Size(35, 28)
        Me.BtnSettled.TabIndex = 298
        Me.BtnSettled.TabStop = False
        Me.BtnSettled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSettled.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label8.Location = New System.Drawing.Point(109, 306)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 15)
        Me.Label8.TabIndex = 297
        Me.Label8.Text = "Settled Payment"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DownloadFlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(660, 427)
        Me.Controls.Add(Me.BtnSettledOk)
        Me.Controls.Add(Me.TxtSettledfilename)
        Me.Controls.Add(Me.BtnSettled)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnUnsetOk)
        Me.Controls.Add(Me.TxtUnsetfilename)
        Me.Controls.Add(Me.BtnUnset)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnReturnok)
        Me.Controls.Add(Me.TxtReturnfilename)
        Me.Controls.Add(Me.BtnReturn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnCancelok)
        Me.Controls.Add(Me.TxtCancelfilename)
        Me.Controls.Add(Me.Btncancel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btndeliveredok)
        Me.Controls.Add(Me.Txtdeliveredfilename)
        Me.Controls.Add(Me.BtnBrowDelivered)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnTransitok)
        Me.Controls.Add(Me.TxtTransitfilename)
        Me.Controls.Add(Me.BtnBrowseTransit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Btnreadytodispok)
        Me.Controls.Add(Me.TxtRedaydispfilename)
        Me.Controls.Add(Me.Btnreadytodisp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnBIllok)
        Me.Controls.Add(Me.TxtBillfilename)
        Me.Controls.Add(Me.BtnBrowseBill)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtFilename)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.CmdBrowse)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdAp)
        Me.Name = "DownloadFlip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Flipkart"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdAp As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtFilename As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnBrowseBill As System.Windows.Forms.Button
    Friend WithEvents TxtBillfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnBIllok As System.Windows.Forms.Button
    Friend WithEvents Btnreadytodispok As System.Windows.Forms.Button
    Friend WithEvents TxtRedaydispfilename As System.Windows.Forms.TextBox
    Friend WithEvents Btnreadytodisp As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnTransitok As System.Windows.Forms.Button
    Friend WithEvents TxtTransitfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowseTransit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btndeliveredok As System.Windows.Forms.Button
    Friend WithEvents Txtdeliveredfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowDelivered As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelok As System.Windows.Forms.Button
    Friend WithEvents TxtCancelfilename As System.Windows.Forms.TextBox
    Friend WithEvents Btncancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnReturnok As System.Windows.Forms.Button
    Friend WithEvents TxtReturnfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnReturn As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnUnsetOk As System.Windows.Forms.Button
    Friend WithEvents TxtUnsetfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnUnset As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnSettledOk As System.Windows.Forms.Button
    Friend WithEvents TxtSettledfilename As System.Windows.Forms.TextBox
    Friend WithEvents BtnSettled As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
