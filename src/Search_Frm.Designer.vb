<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Search_Frm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtSearch = New System.Windows.Forms.TextBox
        Me.DgvSearch = New System.Windows.Forms.DataGridView
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSearch
        '
        Me.TxtSearch.Location = New System.Drawing.Point(12, 12)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(656, 20)
        Me.TxtSearch.TabIndex = 0
        '
        'DgvSearch
        '
        Me.DgvSearch.AllowUserToAddRows = False
        Me.DgvSearch.AllowUserToDeleteRows = False
        Me.DgvSearch.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.DgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSearch.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.DgvSearch.Location = New System.Drawing.Point(12, 38)
        Me.DgvSearch.MultiSelect = False
        Me.DgvSearch.Name = "DgvSearch"
        Me.DgvSearch.ReadOnly = True
        Me.DgvSearch.RowHeadersVisible = False
        Me.DgvSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvSearch.Size = New System.Drawing.Size(656, 390)
        Me.DgvSearch.TabIndex = 1
        '
        'Search_Frm
        '
        Me.ClientSize = New System.Drawing.Size(680, 440)
        Me.Controls.Add(Me.DgvSearch)
        Me.Controls.Add(Me.TxtSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Search_Frm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search"
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox
    Friend WithEvents DgvSearch As System.Windows.Forms.DataGridView
End Class
