' Renders a ClassPdf's DataTable as a single PDF table with iTextSharp, writes it to a file under
' the application's PDF folder, and then opens that file with the system's default handler. The
' caller supplies heading text, relative widths and alignments per column. A header of firm name,
' firm address and report heading, each centred by padding, repeats on every page.
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Public Class ClassPdfFn

    Public Sub PrintPdf(ByVal ColHdg() As String, ByVal Cwidth() As Single, ByVal Colali() As Integer, ByVal Pddata As ClassPdf)
        Dim Dt As New DataTable
        Dt = Pddata.Dt
        Dim strAcrobatPath As String = Application.StartupPath & "\AcroRd32.exe"
        Dim strPdfPath As String = Application.StartupPath & "/PDF/" & Pddata.PdfFilename
        IO.Directory.CreateDirectory(Application.StartupPath & "/PDF")
        Dim ms As New System.IO.MemoryStream()
        Dim docu As New Document
        Dim writer As PdfWriter = PdfWriter.GetInstance(docu, ms)
        writer.ViewerPreferences = PdfWriter.PageModeUseOutlines
        ' This writer sends the document to the file at strPdfPath; FileMode.Create overwrites an
        ' existing report with the same name.
        Dim bftab As PdfWriter = PdfWriter.GetInstance(docu, New System.IO.FileStream(Application.StartupPath & "/PDF/" & Pddata.PdfFilename, IO.FileMode.Create))
        Dim Fs As Font = New Font(Font.TIMES_ROMAN, 8, Font.BOLD) '8 is size
        Dim Fs1 As Font = New Font(Font.TIMES_ROMAN, 8, Font.NORMAL) '8 is size
        Dim Fs2 As Font = New Font(Font.COURIER, 10, Font.BOLD) '10 is size
        Dim Constr As String
        Dim hfHead As HeaderFooter
        Dim hf As HeaderFooter
        ' Each line is centred on a 96-character width by prefixing half the spare length; for
        ' example, a 20-character firm name gets Space(38). A text longer than 96 characters gives
        ' a negative count, which makes Space throw.
        Constr = Space((96 - Len(m_sFirm)) / 2) & m_sFirm & ControlChars.NewLine _
        & Space((96 - Len(m_sFirmAdd)) / 2) & m_sFirmAdd & ControlChars.NewLine _
        & Space((96 - Len(Pddata.PdfHead)) / 2) & Pddata.PdfHead

        hfHead = New HeaderFooter(New Phrase(New Chunk(Constr, Fs2)), False)
        hf = New HeaderFooter(New Phrase("Page:" & docu.PageNumber.ToString), False)
        hfHead.Border = Rectangle.NO_BORDER
        docu.Header = hfHead
        docu.Open()
        Dim wrkTable As PdfPTable
        wrkTable = New PdfPTable(Pddata.PdfCols)


        wrkTable.TotalWidth = Pddata.Pdftotwidh
        wrkTable.LockedWidth = True

        Dim Rwidth As Single() = Cwidth
        ' SetWidths needs exactly PdfCols entries in Cwidth, and ColHdg and Colali must each hold
        ' at least PdfCols entries.
        wrkTable.SetWidths(Rwidth)
        wrkTable.HorizontalAlignment = 1 '0=Left, 1=Centre, 2=Right
        wrkTable.SpacingBefore = 20.0F ' Give some space after the text or it may overlap the table
        wrkTable.SpacingAfter = 30.0F
        ' One header row makes the column headings repeat when the table breaks across pages.
        wrkTable.HeaderRows = 1
        Dim hcell As PdfPCell = Nothing
        Dim curr As Integer = 0
        For j As Integer = curr To Pddata.PdfCols - 1
            hcell = New PdfPCell(New Phrase(New Chunk(ColHdg(j), Fs)))
            hcell.HorizontalAlignment = Colali(j)
            wrkTable.AddCell(hcell)
        Next
        Dim cell As PdfPCell
        Dim i, k As Integer
        If Not Dt Is Nothing Then
            For i = 0 To Dt.Rows.Count - 1
                ' The last DataTable column is skipped, so Dt should have PdfCols + 1 columns.
                ' PdfPTable starts a new row every PdfCols cells; for example, with PdfCols 5 and
                ' a 6-column table, each data row fills exactly one table row.
                For k = 0 To Dt.Columns.Count - 2
                    ' A row whose flag column holds exactly "*" uses the bold font and every other
                    ' row the normal one; the test runs per cell but depends only on the row.
                    If Not Dt.Rows(i).Item(Pddata.Pdfflgcol).ToString = "*" Then
                        cell = New PdfPCell(New Phrase(Dt.Rows(i).Item(k).ToString, Fs1))
                    Else
                        cell = New PdfPCell(New Phrase(Dt.Rows(i).Item(k).ToString, Fs))
                    End If
                    cell.HorizontalAlignment = Colali(k)
                    wrkTable.AddCell(cell)
                Next
            Next
            docu.Add(wrkTable)
        End If
        docu.Close()
        ' Errors from here on are ignored, so failing to launch a viewer for the file does not
        ' raise.
        On Error Resume Next
        System.Diagnostics.Process.Start(strPdfPath)

    End Sub

End Class
