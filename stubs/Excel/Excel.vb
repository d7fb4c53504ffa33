' Excel stand-in (not Microsoft Excel or its interop assembly): the interop members the program calls, done
' with NPOI. Workbooks.Open reads a real .xlsx, .xls or .csv. The program never saves a workbook it makes:
' it shows it (Visible = True) and leaves it to the user. Here, once the handler that showed it has returned
' (Application.Idle), each workbook made with Workbooks.Add is written to a new .xlsx file in the folder named
' by the AppSettings key "ExcelFolder" (default: Excel beside the program).
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Private Shown As Boolean

        Public Property Visible As Boolean
            Get
                Return Shown
            End Get
            Set(value As Boolean)
                If value AndAlso Not Shown Then AddHandler System.Windows.Forms.Application.Idle, AddressOf SaveAll
                Shown = value
            End Set
        End Property

        Public Sub Quit()
            Workbooks.Close()
        End Sub

        Private Sub SaveAll(sender As Object, e As EventArgs)
            RemoveHandler System.Windows.Forms.Application.Idle, AddressOf SaveAll
            For Each b In Workbooks.List.Where(Function(w) w.Path Is Nothing)
                b.Save()
            Next
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly List As New List(Of Workbook)

        ''' <summary>
        ''' Template is ignored here; in Excel it names a file or template type to base the new
        ''' workbook on.
        ''' </summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim wb As New XSSFWorkbook
            wb.CreateSheet("Sheet1")
            List.Add(New Workbook(wb, Nothing))
            Return List.Last
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim wb As IWorkbook
            If System.IO.Path.GetExtension(Filename).ToLower = ".csv" Then
                wb = New XSSFWorkbook
                Dim sh = wb.CreateSheet("Sheet1")
                Using p As New Microsoft.VisualBasic.FileIO.TextFieldParser(Filename)
                    p.SetDelimiters(",")
                    While Not p.EndOfData
                        Dim row = sh.CreateRow(sh.PhysicalNumberOfRows)
                        Dim f = p.ReadFields()
                        For c = 0 To f.Length - 1
                            row.CreateCell(c).SetCellValue(f(c))
                        Next
                    End While
                End Using
            Else
                Using fs As New System.IO.FileStream(Filename, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                    wb = WorkbookFactory.Create(fs)
                End Using
            End If
            List.Add(New Workbook(wb, Filename))
            Return List.Last
        End Function

        Public Sub Close()
            For Each b In List
                b.Book.Close()
            Next
            List.Clear()
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly Book As IWorkbook
        Friend Path As String
        Public ReadOnly Property Worksheets As Sheets
        Private Shared Saved As Integer

        Friend Sub New(book As IWorkbook, path As String)
            Me.Book = book : Me.Path = path : Worksheets = New Sheets(book)
        End Sub

        Friend Sub Save()
            Dim folder As String = System.Configuration.ConfigurationManager.AppSettings("ExcelFolder")
            If String.IsNullOrEmpty(folder) Then folder = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
            System.IO.Directory.CreateDirectory(folder)
            Saved += 1
            Path = System.IO.Path.Combine(folder, "Book_" & Now.ToString("yyyyMMdd_HHmmss") & "_" & Saved & ".xlsx")
            For Each ws In Worksheets.Made.Values
                ws.Format()
            Next
            Using fs As New System.IO.FileStream(Path, System.IO.FileMode.Create)
                Book.Write(fs)
            End Using
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Book As IWorkbook
        Friend ReadOnly Made As New Dictionary(Of Integer, Worksheet)

        Friend Sub New(book As IWorkbook)
            Me.Book = book
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Dim i As Integer = CInt(Index)
                ' Only a number works as Index here; Excel also takes a sheet name, which CInt
                ' rejects.
                If Not Made.ContainsKey(i) Then Made(i) = New Worksheet(Book.GetSheetAt(i - 1))
                Return Made(i)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As ISheet
        Friend ReadOnly Bold As New HashSet(Of Integer)
        Friend ReadOnly Size As New Dictionary(Of Integer, Double)
        Friend AutoFit As Boolean

        Friend Sub New(sheet As ISheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1048576, 1, 16384, False)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1048576, 1, 16384, True)
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(Me, Sheet.FirstRowNum + 1, Sheet.LastRowNum + 1, 1, 16384, False)
            End Get
        End Property

        ''' <summary>Puts the row fonts and column widths the program asked for into the sheet.</summary>
        Friend Sub Format()
            Dim styles As New Dictionary(Of String, ICellStyle)
            For Each r In Bold.Union(Size.Keys)
                Dim key As String = Bold.Contains(r) & "/" & If(Size.ContainsKey(r), Size(r), 11)
                If Not styles.ContainsKey(key) Then
                    Dim f = Sheet.Workbook.CreateFont()
                    f.IsBold = Bold.Contains(r) : f.FontHeightInPoints = If(Size.ContainsKey(r), Size(r), 11)
                    styles(key) = Sheet.Workbook.CreateCellStyle()
                    styles(key).SetFont(f)
                End If
                Dim row = If(Sheet.GetRow(r - 1), Sheet.CreateRow(r - 1))
                row.RowStyle = styles(key)
                For Each c In row.Cells
                    c.CellStyle = styles(key)
                Next
            Next
            If AutoFit AndAlso Sheet.PhysicalNumberOfRows > 0 Then
                For c = 0 To Enumerable.Range(Sheet.FirstRowNum, Sheet.LastRowNum - Sheet.FirstRowNum + 1).Max(Function(r) If(Sheet.GetRow(r)?.LastCellNum, 0))
                    Sheet.AutoSizeColumn(c)
                Next
            End If
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Ws As Worksheet
        Private ReadOnly R1, R2, C1, C2 As Integer
        Private ReadOnly IsRows As Boolean

        Friend Sub New(ws As Worksheet, r1 As Integer, r2 As Integer, c1 As Integer, c2 As Integer, isRows As Boolean)
            Me.Ws = ws : Me.R1 = r1 : Me.R2 = r2 : Me.C1 = c1 : Me.C2 = c2 : Me.IsRows = isRows
        End Sub

        ''' <summary>Cells(row, column) is one cell; Rows(n) and Rows("a:b") are whole rows.</summary>
        Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                ' One argument always gives whole rows here, even on Cells, where Excel counts the
                ' nth cell across each row in turn.
                If ColumnIndex Is Nothing OrElse TypeOf ColumnIndex Is System.Reflection.Missing Then
                    Dim p = CStr(RowIndex).Split(":"c).Select(Function(s) R1 + CInt(s) - 1)
                    Return New Range(Ws, p.Min, p.Max, C1, C2, True)
                End If
                Return New Range(Ws, R1 + CInt(RowIndex) - 1, R1 + CInt(RowIndex) - 1, C1 + CInt(ColumnIndex) - 1, C1 + CInt(ColumnIndex) - 1, False)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Ws, R1, R2, C1, C2, True)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                ' Columns and EntireColumn give back this same range, so Columns.Count counts
                ' rows, unlike Excel.
                Return Me
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The number of rows (the program counts only rows).</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return R2 - R1 + 1
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Ws, R1, R2)
            End Get
        End Property

        Public Property Value As Object
            Get
                ' Only the top-left cell is read or, in the setter, written; Excel reads a
                ' multi-cell range as a two-dimensional array and writes every cell.
                Dim c = Ws.Sheet.GetRow(R1 - 1)?.GetCell(C1 - 1)
                If c Is Nothing Then Return Nothing
                Select Case If(c.CellType = CellType.Formula, c.CachedFormulaResultType, c.CellType)
                    Case CellType.Numeric
                        If DateUtil.IsCellDateFormatted(c) Then Return c.DateCellValue
                        Return c.NumericCellValue
                    Case CellType.String
                        Return c.StringCellValue
                    Case CellType.Boolean
                        Return c.BooleanCellValue
                End Select
                Return Nothing
            End Get
            Set(v As Object)
                Dim row = If(Ws.Sheet.GetRow(R1 - 1), Ws.Sheet.CreateRow(R1 - 1))
                Dim c = If(row.GetCell(C1 - 1), row.CreateCell(C1 - 1))
                If v Is Nothing OrElse IsDBNull(v) Then
                    c.SetBlank()
                ElseIf TypeOf v Is Boolean Then
                    c.SetCellValue(CBool(v))
                ElseIf TypeOf v Is String OrElse Not IsNumeric(v) Then
                    c.SetCellValue(Convert.ToString(v))
                Else
                    c.SetCellValue(CDbl(v))
                End If
            End Set
        End Property

        Public Sub [Select]()
        End Sub

        ''' <summary>Clears the rows of the range (the program deletes only the whole sheet).</summary>
        Public Sub Delete()
            ' Rows below are not moved up as they are in Excel.
            For r = Math.Min(R2, Ws.Sheet.LastRowNum + 1) To R1 Step -1
                Dim row = Ws.Sheet.GetRow(r - 1)
                If row IsNot Nothing Then Ws.Sheet.RemoveRow(row)
                Ws.Bold.Remove(r) : Ws.Size.Remove(r)
            Next
        End Sub

        Public Sub AutoFit()
            ' Flags the whole sheet, so all used columns are sized at save; Excel sizes only this
            ' range's columns.
            Ws.AutoFit = True
        End Sub
    End Class

    Public Class Font
        Private ReadOnly Ws As Worksheet
        Private ReadOnly R1, R2 As Integer

        Friend Sub New(ws As Worksheet, r1 As Integer, r2 As Integer)
            Me.Ws = ws : Me.R1 = r1 : Me.R2 = r2
        End Sub

        Public WriteOnly Property FontStyle As String
            Set(value As String)
                For r = R1 To R2
                    ' Bold and Size below mark whole rows R1 to R2 whatever the columns; Excel
                    ' changes only the range's cells.
                    If value.ToLower.Contains("bold") Then Ws.Bold.Add(r) Else Ws.Bold.Remove(r)
                Next
            End Set
        End Property

        Public WriteOnly Property Size As Object
            Set(value As Object)
                For r = R1 To R2
                    Ws.Size(r) = CDbl(value)
                Next
            End Set
        End Property
    End Class

End Namespace
