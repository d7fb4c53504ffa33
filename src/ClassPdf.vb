''' <summary>
''' Carries the settings that ClassPdfFn.PrintPdf reads to build a table report: output file name,
''' heading line, column count, total table width, the index of a flag column and the DataTable of
''' rows.
''' </summary>
<Serializable()> Public Class ClassPdf
    Dim mvarPdfHead As String
    Dim mvarPdfFilename As String

    Dim mvarPdfCols As Integer
    ''' <summary>
    ''' PrintPdf checks this column index in each row for "*" to choose a bold font for that row.
    ''' </summary>
    Dim mvarPdfflgcol As Integer
    Dim mvarDt As DataTable

    ''' <summary>
    ''' Declared without a type, so it is an Object. PrintPdf assigns it to PdfPTable.TotalWidth,
    ''' which converts it to a number at run time.
    ''' </summary>
    Dim mvarPdfTotwidth

    Public Property Pdftotwidh() As Object
        Get
            Pdftotwidh = mvarPdfTotwidth
        End Get
        Set(ByVal value As Object)
            mvarPdfTotwidth = value
        End Set
    End Property
    Public Property Dt() As DataTable
        Get

            Dt = mvarDt
        End Get
        Set(ByVal Value As DataTable)
            mvarDt = Value
        End Set
    End Property
    Public Property PdfCols() As Integer
        Get

            PdfCols = mvarPdfCols
        End Get
        Set(ByVal Value As Integer)
            mvarPdfCols = Value
        End Set
    End Property
    Public Property PdfFilename() As String
        Get

            PdfFilename = mvarPdfFilename
        End Get
        Set(ByVal Value As String)
            mvarPdfFilename = Value
        End Set
    End Property
    Public Property PdfHead() As String
        Get

            PdfHead = mvarPdfHead
        End Get
        Set(ByVal Value As String)
            mvarPdfHead = Value
        End Set
    End Property
    Public Property Pdfflgcol() As Integer
        Get

            Pdfflgcol = mvarPdfflgcol
        End Get
        Set(ByVal Value As Integer)
            mvarPdfflgcol = Value
        End Set
    End Property
End Class
