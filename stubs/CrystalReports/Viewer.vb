' Crystal Reports stand-in (not the real Crystal Reports): the viewer shows the report's text
' (template, parameters and data rows, see ReportDocument.ToString) in a read-only text box.
Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox
        Private Source As Object
        Public Property ShowExportButton As Boolean = True

        Public Sub New()
            Multiline = True : [ReadOnly] = True : WordWrap = False : TabStop = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
        End Sub

        Public Property ReportSource As Object
            Get
                Return Source
            End Get
            Set(value As Object)
                Source = value
                Text = Convert.ToString(value)
            End Set
        End Property
    End Class

End Namespace
