<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PtaxMaster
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
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtper = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtSac = New System.Windows.Forms.TextBox()
        Me.TxtPuac = New System.Windows.Forms.TextBox()
        Me.TxtSrac = New System.Windows.Forms.TextBox()
        Me.TxtPrac = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtSgstSa = New System.Windows.Forms.TextBox()
        Me.TxtSgstPu = New System.Windows.Forms.TextBox()
        Me.TxtSgstSr = New System.Windows.Forms.TextBox()
        Me.TxtSgstPr = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCgstSa = New System.Windows.Forms.TextBox()
        Me.TxtCgstPu = New System.Windows.Forms.TextBox()
        Me.TxtCgstSr = New System.Windows.Forms.TextBox()
        Me.TxtCgstPr = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtIgstSa = New System.Windows.Forms.TextBox()
        Me.TxtIgstPu = New System.Windows.Forms.TextBox()
        Me.TxtIgstSr = New System.Windows.Forms.TextBox()
        Me.TxtIgstPr = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtIgst = New System.Windows.Forms.TextBox()
        Me.TxtIgstPuSt = New System.Windows.Forms.TextBox()
        Me.TxtIgstSrSt = New System.Windows.Forms.TextBox()
        Me.TxtIgstPrSt = New System.Windows.Forms.TextBox()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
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
        Me.AlteaPanel2.Size = New System.Drawing.Size(640, 380)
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
        Me.AlteaPanel1.Size = New System.Drawing.Size(641, 57)
        Me.AlteaPanel1.TabIndex = 42
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = Global.BrideMex.My.Resources.Resources.KLUSLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(584, 0)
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
        Me.Label26.Text = "Tax File"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcode)
        Me.GroupBox1.Controls.Add(Me.BtnSearch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtper)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtSac)
        Me.GroupBox1.Controls.Add(Me.TxtPuac)
        Me.GroupBox1.Controls.Add(Me.TxtSrac)
        Me.GroupBox1.Controls.Add(Me.TxtPrac)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtSgstSa)
        Me.GroupBox1.Controls.Add(Me.TxtSgstPu)
        Me.GroupBox1.Controls.Add(Me.TxtSgstSr)
        Me.GroupBox1.Controls.Add(Me.TxtSgstPr)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtCgstSa)
        Me.GroupBox1.Controls.Add(Me.TxtCgstPu)
        Me.GroupBox1.Controls.Add(Me.TxtCgstSr)
        Me.GroupBox1.Controls.Add(Me.TxtCgstPr)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtIgstSa)
        Me.GroupBox1.Controls.Add(Me.TxtIgstPu)
        Me.GroupBox1.Controls.Add(Me.TxtIgstSr)
        Me.GroupBox1.Controls.Add(Me.TxtIgstPr)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TxtIgst)
        Me.GroupBox1.Controls.Add(Me.TxtIgstPuSt)
        Me.GroupBox1.Controls.Add(Me.TxtIgstSrSt)
        Me.GroupBox1.Controls.Add(Me.TxtIgstPrSt)
        Me.GroupBox1.Controls.Add(Me.Btnsave)
        Me.GroupBox1.Controls.Add(Me.btndelete)
        Me.GroupBox1.Controls.Add(Me.btnexit)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 310)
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
        Me.Label1.Text = "Code"
        '
        'txtcode
        '
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcode.Location = New System.Drawing.Point(110, 20)
        Me.txtcode.MaxLength = 2
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(40, 20)
        Me.txtcode.TabIndex = 1
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.Transparent
        Me.BtnSearch.CausesValidation = False
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = Global.BrideMex.My.Resources.Resources.zoom
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.Location = New System.Drawing.Point(156, 18)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(32, 24)
        Me.BtnSearch.TabIndex = 2
        Me.BtnSearch.TabStop = False
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Description"
        '
        'txtname
        '
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Location = New System.Drawing.Point(110, 48)
        Me.txtname.MaxLength = 25
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(235, 20)
        Me.txtname.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Percentage"
        '
        'txtper
        '
        Me.txtper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtper.Location = New System.Drawing.Point(110, 76)
        Me.txtper.MaxLength = 8
        Me.txtper.Name = "txtper"
        Me.txtper.Size = New System.Drawing.Size(80, 20)
        Me.txtper.TabIndex = 6
        Me.txtper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Accounts"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(110, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Sales"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(200, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Purchase"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(290, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "S.Return"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(380, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "P.Return"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(12, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Ledger"
        '
        'TxtSac
        '
        Me.TxtSac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSac.Location = New System.Drawing.Point(110, 130)
        Me.TxtSac.MaxLength = 15
        Me.TxtSac.Name = "TxtSac"
        Me.TxtSac.Size = New System.Drawing.Size(84, 20)
        Me.TxtSac.TabIndex = 13
        '
        'TxtPuac
        '
        Me.TxtPuac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPuac.Location = New System.Drawing.Point(200, 130)
        Me.TxtPuac.MaxLength = 15
        Me.TxtPuac.Name = "TxtPuac"
        Me.TxtPuac.Size = New System.Drawing.Size(84, 20)
        Me.TxtPuac.TabIndex = 14
        '
        'TxtSrac
        '
        Me.TxtSrac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSrac.Location = New System.Drawing.Point(290, 130)
        Me.TxtSrac.MaxLength = 15
        Me.TxtSrac.Name = "TxtSrac"
        Me.TxtSrac.Size = New System.Drawing.Size(84, 20)
        Me.TxtSrac.TabIndex = 15
        '
        'TxtPrac
        '
        Me.TxtPrac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPrac.Location = New System.Drawing.Point(380, 130)
        Me.TxtPrac.MaxLength = 15
        Me.TxtPrac.Name = "TxtPrac"
        Me.TxtPrac.Size = New System.Drawing.Size(84, 20)
        Me.TxtPrac.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(12, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "SGST"
        '
        'TxtSgstSa
        '
        Me.TxtSgstSa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSgstSa.Location = New System.Drawing.Point(110, 158)
        Me.TxtSgstSa.MaxLength = 15
        Me.TxtSgstSa.Name = "TxtSgstSa"
        Me.TxtSgstSa.Size = New System.Drawing.Size(84, 20)
        Me.TxtSgstSa.TabIndex = 18
        '
        'TxtSgstPu
        '
        Me.TxtSgstPu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSgstPu.Location = New System.Drawing.Point(200, 158)
        Me.TxtSgstPu.MaxLength = 15
        Me.TxtSgstPu.Name = "TxtSgstPu"
        Me.TxtSgstPu.Size = New System.Drawing.Size(84, 20)
        Me.TxtSgstPu.TabIndex = 19
        '
        'TxtSgstSr
        '
        Me.TxtSgstSr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSgstSr.Location = New System.Drawing.Point(290, 158)
        Me.TxtSgstSr.MaxLength = 15
        Me.TxtSgstSr.Name = "TxtSgstSr"
        Me.TxtSgstSr.Size = New System.Drawing.Size(84, 20)
        Me.TxtSgstSr.TabIndex = 20
        '
        'TxtSgstPr
        '
        Me.TxtSgstPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSgstPr.Location = New System.Drawing.Point(380, 158)
        Me.TxtSgstPr.MaxLength = 15
        Me.TxtSgstPr.Name = "TxtSgstPr"
        Me.TxtSgstPr.Size = New System.Drawing.Size(84, 20)
        Me.TxtSgstPr.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(12, 188)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "CGST"
        '
        'TxtCgstSa
        '
        Me.TxtCgstSa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCgstSa.Location = New System.Drawing.Point(110, 186)
        Me.TxtCgstSa.MaxLength = 15
        Me.TxtCgstSa.Name = "TxtCgstSa"
        Me.TxtCgstSa.Size = New System.Drawing.Size(84, 20)
        Me.TxtCgstSa.TabIndex = 23
        '
        'TxtCgstPu
        '
        Me.TxtCgstPu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCgstPu.Location = New System.Drawing.Point(200, 186)
        Me.TxtCgstPu.MaxLength = 15
        Me.TxtCgstPu.Name = "TxtCgstPu"
        Me.TxtCgstPu.Size = New System.Drawing.Size(84, 20)
        Me.TxtCgstPu.TabIndex = 24
        '
        'TxtCgstSr
        '
        Me.TxtCgstSr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCgstSr.Location = New System.Drawing.Point(290, 186)
        Me.TxtCgstSr.MaxLength = 15
        Me.TxtCgstSr.Name = "TxtCgstSr"
        Me.TxtCgstSr.Size = New System.Drawing.Size(84, 20)
        Me.TxtCgstSr.TabIndex = 25
        '
        'TxtCgstPr
        '
        Me.TxtCgstPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCgstPr.Location = New System.Drawing.Point(380, 186)
        Me.TxtCgstPr.MaxLength = 15
        Me.TxtCgstPr.Name = "TxtCgstPr"
        Me.TxtCgstPr.Size = New System.Drawing.Size(84, 20)
        Me.TxtCgstPr.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(12, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "IGST Ledger"
        '
        'TxtIgstSa
        '
        Me.TxtIgstSa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstSa.Location = New System.Drawing.Point(110, 214)
        Me.TxtIgstSa.MaxLength = 15
        Me.TxtIgstSa.Name = "TxtIgstSa"
        Me.TxtIgstSa.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstSa.TabIndex = 28
        '
        'TxtIgstPu
        '
        Me.TxtIgstPu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstPu.Location = New System.Drawing.Point(200, 214)
        Me.TxtIgstPu.MaxLength = 15
        Me.TxtIgstPu.Name = "TxtIgstPu"
        Me.TxtIgstPu.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstPu.TabIndex = 29
        '
        'TxtIgstSr
        '
        Me.TxtIgstSr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstSr.Location = New System.Drawing.Point(290, 214)
        Me.TxtIgstSr.MaxLength = 15
        Me.TxtIgstSr.Name = "TxtIgstSr"
        Me.TxtIgstSr.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstSr.TabIndex = 30
        '
        'TxtIgstPr
        '
        Me.TxtIgstPr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstPr.Location = New System.Drawing.Point(380, 214)
        Me.TxtIgstPr.MaxLength = 15
        Me.TxtIgstPr.Name = "TxtIgstPr"
        Me.TxtIgstPr.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstPr.TabIndex = 31
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(12, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "IGST"
        '
        'TxtIgst
        '
        Me.TxtIgst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgst.Location = New System.Drawing.Point(110, 242)
        Me.TxtIgst.MaxLength = 15
        Me.TxtIgst.Name = "TxtIgst"
        Me.TxtIgst.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgst.TabIndex = 33
        '
        'TxtIgstPuSt
        '
        Me.TxtIgstPuSt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstPuSt.Location = New System.Drawing.Point(200, 242)
        Me.TxtIgstPuSt.MaxLength = 15
        Me.TxtIgstPuSt.Name = "TxtIgstPuSt"
        Me.TxtIgstPuSt.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstPuSt.TabIndex = 34
        '
        'TxtIgstSrSt
        '
        Me.TxtIgstSrSt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstSrSt.Location = New System.Drawing.Point(290, 242)
        Me.TxtIgstSrSt.MaxLength = 15
        Me.TxtIgstSrSt.Name = "TxtIgstSrSt"
        Me.TxtIgstSrSt.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstSrSt.TabIndex = 35
        '
        'TxtIgstPrSt
        '
        Me.TxtIgstPrSt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIgstPrSt.Location = New System.Drawing.Point(380, 242)
        Me.TxtIgstPrSt.MaxLength = 15
        Me.TxtIgstPrSt.Name = "TxtIgstPrSt"
        Me.TxtIgstPrSt.Size = New System.Drawing.Size(84, 20)
        Me.TxtIgstPrSt.TabIndex = 36
        '
        'Btnsave
        '
        Me.Btnsave.BackColor = System.Drawing.Color.SteelBlue
        Me.Btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btnsave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btnsave.ForeColor = System.Drawing.Color.White
        Me.Btnsave.Image = Global.BrideMex.My.Resources.Resources.save
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnsave.Location = New System.Drawing.Point(505, 20)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(103, 42)
        Me.Btnsave.TabIndex = 37
        Me.Btnsave.Text = "&Save"
        Me.Btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btndelete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btndelete.ForeColor = System.Drawing.Color.White
        Me.btndelete.Image = Global.BrideMex.My.Resources.Resources.delete
        Me.btndelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndelete.Location = New System.Drawing.Point(505, 68)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(103, 42)
        Me.btndelete.TabIndex = 38
        Me.btndelete.TabStop = False
        Me.btndelete.Text = "Delete"
        Me.btndelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndelete.UseVisualStyleBackColor = False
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
        Me.btnexit.Location = New System.Drawing.Point(505, 116)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(103, 42)
        Me.btnexit.TabIndex = 39
        Me.btnexit.Text = "&Close"
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.UseVisualStyleBackColor = False
        '
        'PtaxMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 380)
        Me.Controls.Add(Me.AlteaPanel2)
        Me.KeyPreview = True
        Me.Name = "PtaxMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tax File"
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
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtper As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtSac As System.Windows.Forms.TextBox
    Friend WithEvents TxtPuac As System.Windows.Forms.TextBox
    Friend WithEvents TxtSrac As System.Windows.Forms.TextBox
    Friend WithEvents TxtPrac As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtSgstSa As System.Windows.Forms.TextBox
    Friend WithEvents TxtSgstPu As System.Windows.Forms.TextBox
    Friend WithEvents TxtSgstSr As System.Windows.Forms.TextBox
    Friend WithEvents TxtSgstPr As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCgstSa As System.Windows.Forms.TextBox
    Friend WithEvents TxtCgstPu As System.Windows.Forms.TextBox
    Friend WithEvents TxtCgstSr As System.Windows.Forms.TextBox
    Friend WithEvents TxtCgstPr As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtIgstSa As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstPu As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstSr As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstPr As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtIgst As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstPuSt As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstSrSt As System.Windows.Forms.TextBox
    Friend WithEvents TxtIgstPrSt As System.Windows.Forms.TextBox
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
