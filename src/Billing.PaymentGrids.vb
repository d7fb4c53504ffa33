' Builds an empty six-column payment table and binds it to a grid with fixed headers, widths,
' order and number formats: ClearPayFlex does this for DgvPay and ClearHDFlex for DgvHd. Both
' assign their new table to the shared Paydt field. Whichever method runs last leaves Paydt
' pointing at its own grid's table. The other grid keeps the table it was bound to earlier.
Partial Public Class Billing
    Inherits System.Windows.Forms.Form

    Private Sub ClearPayFlex()
        Dim styles1 As System.Drawing.Color
        ' A new table replaces any earlier rows and columns, so the grid starts empty. Each call
        ' leaves Paydt pointing at the table bound to DgvPay.
        Paydt = New DataTable
        Paydt.Clear()
        ' Rate, quantity and amount are held as numbers; the other columns are held as text. The
        ' names below must match the ones used later in the With block, which finds columns by name.
        Paydt.Columns.Add(New DataColumn("PAY_COD", GetType(System.String)))
        Paydt.Columns.Add(New DataColumn("PAY_NM", GetType(System.String)))
        Paydt.Columns.Add(New DataColumn("PAY_RATE", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_QTY", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_AMT", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_CARDNO", GetType(System.String)))

        ' Binding has to come before the With block. The grid builds its columns from the table
        ' and names them after the DataColumns, and the .Item lookups below depend on those names.
        DgvPay.DataSource = Paydt
        ' Without this, the visual-style renderer draws the headers and the SteelBlue and white
        ' colours set next are not shown.
        DgvPay.EnableHeadersVisualStyles = False
        DgvPay.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvPay.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvPay.Columns

            .Item("PAY_COD").Width = 70
            .Item("PAY_COD").HeaderText = "Code"
            .Item("PAY_COD").DisplayIndex = 0
            ' Code, Description and Amount are read-only. Rate and Nos are left editable.
            .Item("PAY_COD").ReadOnly = True
            .Item("PAY_NM").Width = 150
            .Item("PAY_NM").HeaderText = "Description"
            .Item("PAY_NM").DisplayIndex = 1
            .Item("PAY_NM").ReadOnly = True
            .Item("PAY_RATE").Width = 75
            .Item("PAY_RATE").HeaderText = "Rate"
            .Item("PAY_RATE").DisplayIndex = 2
            .Item("PAY_RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Str puts a leading space before a positive number, and LTrim removes it. For
            ' example, m_IDecpos = 2 gives "N2", so 1234.5 is shown with two decimals and group
            ' separators.
            .Item("PAY_RATE").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("PAY_QTY").Width = 45
            .Item("PAY_QTY").HeaderText = "Nos"
            .Item("PAY_QTY").DisplayIndex = 3
            .Item("PAY_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            ' "N0" shows quantities as whole numbers. A stored 2.5 is displayed rounded, but the
            ' table still holds 2.5.
            .Item("PAY_QTY").DefaultCellStyle.Format = "N0"
            .Item("PAY_AMT").Width = 90
            .Item("PAY_AMT").HeaderText = "Amount"
            .Item("PAY_AMT").DisplayIndex = 4
            .Item("PAY_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("PAY_AMT").ReadOnly = True
            ' The card number stays in the table for the code that reads it, but it is hidden and
            ' gets no display position.
            .Item("PAY_CARDNO").Visible = False
        End With



    End Sub
    Private Sub ClearHDFlex()
        Dim styles1 As System.Drawing.Color
        ' This gives DgvHd its own fresh table. It also moves the shared Paydt field away from the
        ' table bound to DgvPay.
        Paydt = New DataTable
        Paydt.Clear()
        Paydt.Columns.Add(New DataColumn("PAY_COD", GetType(System.String)))
        Paydt.Columns.Add(New DataColumn("PAY_NM", GetType(System.String)))
        Paydt.Columns.Add(New DataColumn("PAY_RATE", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_QTY", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_AMT", GetType(System.Decimal)))
        Paydt.Columns.Add(New DataColumn("PAY_CARDNO", GetType(System.String)))

        ' As in ClearPayFlex, the columns the With block looks up by name only exist after the
        ' table is bound.
        DgvHd.DataSource = Paydt
        DgvHd.EnableHeadersVisualStyles = False
        DgvHd.ColumnHeadersDefaultCellStyle.BackColor = Color.SteelBlue
        DgvHd.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        With DgvHd.Columns

            .Item("PAY_COD").Width = 70
            .Item("PAY_COD").HeaderText = "Code"
            .Item("PAY_COD").DisplayIndex = 0
            .Item("PAY_COD").ReadOnly = True
            .Item("PAY_NM").Width = 150
            .Item("PAY_NM").HeaderText = "Description"
            .Item("PAY_NM").DisplayIndex = 1
            .Item("PAY_NM").ReadOnly = True
            .Item("PAY_RATE").Width = 75
            .Item("PAY_RATE").HeaderText = "Rate"
            .Item("PAY_RATE").DisplayIndex = 2
            .Item("PAY_RATE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_RATE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_RATE").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))

            .Item("PAY_QTY").Width = 45
            .Item("PAY_QTY").HeaderText = "Nos"
            .Item("PAY_QTY").DisplayIndex = 3
            .Item("PAY_QTY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            .Item("PAY_QTY").DefaultCellStyle.Format = "N0"
            .Item("PAY_AMT").Width = 90
            .Item("PAY_AMT").HeaderText = "Amount"
            .Item("PAY_AMT").DisplayIndex = 4
            .Item("PAY_AMT").HeaderCell.Style.Alignment = DataGridViewContentAlignment.BottomRight
            .Item("PAY_AMT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Item("PAY_AMT").DefaultCellStyle.Format = "N" & LTrim(Str(m_IDecpos))
            .Item("PAY_AMT").ReadOnly = True
            .Item("PAY_CARDNO").Visible = False
        End With

    End Sub
End Class
