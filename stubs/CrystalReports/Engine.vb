' Crystal Reports stand-in (not the real Crystal Reports). A report is not rendered: ReportDocument keeps
' what the program hands it (template, data rows, parameter values, logon, selection formula, table
' locations), shows it as text (ToString) and PrintToPrinter writes that text to a file in the folder
' named by the AppSettings key "PrintFolder" (default: Print beside the program).
Imports System.Data
Imports System.Text

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Public FileName As String = ""
        Public DataSource As Object
        Public ReadOnly ParameterValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Logon As New CrystalDecisions.Shared.ConnectionInfo
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property Database As New Database
        Private ReadOnly Subs As New List(Of ReportDocument)
        Private Shared Printed As Integer

        Public Sub Load(filename As String)
            ' A missing file throws FileNotFoundException here, unlike the real engine, which
            ' raises LoadSaveReportException. The template's content is never read.
            If Not IO.File.Exists(filename) Then Throw New IO.FileNotFoundException("Load report failed.", filename)
            Me.FileName = filename
        End Sub

        Public Sub SetDataSource(dataSource As Object)
            Me.DataSource = dataSource
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            ParameterValues(name) = val
        End Sub

        Public Sub SetDatabaseLogon(user As String, password As String, server As String, database As String)
            ' The values are only stored here. The real call also applies the logon to the
            ' report's tables.
            Logon.UserID = user : Logon.Password = password : Logon.ServerName = server : Logon.DatabaseName = database
        End Sub

        ''' <summary>The template's subreports, made on first use (a placeholder template names none).</summary>
        Public ReadOnly Property Subreports(index As Integer) As ReportDocument
            Get
                While Subs.Count <= index
                    Subs.Add(New ReportDocument With {.FileName = "Subreport " & Subs.Count})
                End While
                Return Subs(index)
            End Get
        End Property

        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            Dim folder As String = System.Configuration.ConfigurationManager.AppSettings("PrintFolder")
            If String.IsNullOrEmpty(folder) Then folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print")
            IO.Directory.CreateDirectory(folder)
            Printed += 1
            Dim name As String = IO.Path.GetFileNameWithoutExtension(FileName.Replace("\", "/")) & "_" & Now.ToString("yyyyMMdd_HHmmss") & "_" & Printed & ".txt"
            IO.File.WriteAllText(IO.Path.Combine(folder, name), "Copies: " & nCopies & ", pages " & startPageN & "-" & endPageN & vbCrLf & ToString())
        End Sub

        ''' <summary>Releases the report. The stand-in holds no engine handle or temp file, so there is nothing to free.</summary>
        Public Sub Close()
        End Sub

        ''' <summary>
        ''' Does nothing here, unlike the real ReportDocument, which frees its engine resources.
        ''' </summary>
        Public Sub Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder
            sb.Append("Report: ").Append(FileName).Append(vbCrLf)
            If Logon.DatabaseName <> "" Then sb.Append("Logon: ").Append(Logon.ServerName).Append(" / ").Append(Logon.DatabaseName).Append(vbCrLf)
            If RecordSelectionFormula <> "" Then sb.Append("Selection: ").Append(RecordSelectionFormula).Append(vbCrLf)
            For Each p In ParameterValues
                sb.Append("Parameter ").Append(p.Key).Append(" = ").Append(Convert.ToString(p.Value)).Append(vbCrLf)
            Next
            For Each t In Database.Tables
                sb.Append("Table: ").Append(t.Location).Append(vbCrLf)
            Next
            Dim tables As New List(Of DataTable)
            If TypeOf DataSource Is DataSet Then tables.AddRange(CType(DataSource, DataSet).Tables.Cast(Of DataTable))
            If TypeOf DataSource Is DataTable Then tables.Add(DataSource)
            For Each dt In tables
                sb.Append("Data ").Append(dt.TableName).Append(": ").Append(dt.Rows.Count).Append(" rows").Append(vbCrLf)
                sb.Append(String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))).Append(vbCrLf)
                For Each r As DataRow In dt.Rows
                    sb.Append(String.Join(" | ", r.ItemArray.Select(Function(v) If(TypeOf v Is Byte(), "(" & CType(v, Byte()).Length & " bytes)", Convert.ToString(v))))).Append(vbCrLf)
                Next
            Next
            For Each s In Subs
                sb.Append("---- ").Append(s.ToString())
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New List(Of Table)
    End Class

    Public Class Table
        Public Property Location As String
    End Class

End Namespace
