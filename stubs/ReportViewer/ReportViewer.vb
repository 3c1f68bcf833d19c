' Stand-in for the unavailable Microsoft ReportViewer renderer (Microsoft.Reporting.WinForms).
' It does not read .rdlc files: RefreshReport shows, inside the control, the report file's
' name, each parameter with its value and each data source's rows as plain text.
Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Class ReportParameter
        Public Property Name As String
        Public Property Value As String

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportPath As String = String.Empty
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public ReadOnly Property Parameters As New List(Of ReportParameter)

        ''' <summary>
        ''' The real LocalReport.SetParameters throws for a parameter the report does not declare.
        ''' This stub accepts any name, skips Nothing entries and replaces an earlier parameter of
        ''' the same name.
        ''' </summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                If p Is Nothing Then Continue For
                Me.Parameters.RemoveAll(Function(x) x.Name = p.Name)
                Me.Parameters.Add(p)
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly txtReport As New TextBox()

        Public Property LocalReport As New LocalReport()
        Public Property ProcessingMode As ProcessingMode
        Public Property ShowPrintButton As Boolean = True

        Public Sub New()
            txtReport.Multiline = True
            txtReport.ReadOnly = True
            txtReport.ScrollBars = ScrollBars.Both
            txtReport.WordWrap = False
            txtReport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
            txtReport.Dock = DockStyle.Fill
            Controls.Add(txtReport)
        End Sub

        ''' <summary>The text RefreshReport last rendered.</summary>
        Public ReadOnly Property ReportText As String
            Get
                Return txtReport.Text
            End Get
        End Property

        Public Sub Reset()
            LocalReport = New LocalReport()
            txtReport.Text = String.Empty
        End Sub

        Public Sub RefreshReport()
            Dim sb As New StringBuilder()
            If LocalReport.ReportPath <> String.Empty Then
                sb.AppendLine("Relatório: " & System.IO.Path.GetFileName(LocalReport.ReportPath.Replace("\", "/")))
            End If
            For Each p As ReportParameter In LocalReport.Parameters
                sb.AppendLine(p.Name & " = " & p.Value)
            Next
            For Each ds As ReportDataSource In LocalReport.DataSources
                sb.AppendLine()
                sb.AppendLine("[" & ds.Name & "]")
                ' Only DataTable values are listed. The real control also renders other data
                ' sources, such as a BindingSource or an IEnumerable of objects, which here show
                ' only their bracketed name.
                Dim table As DataTable = TryCast(ds.Value, DataTable)
                If table Is Nothing Then Continue For
                Dim cols As New List(Of String)
                For Each c As DataColumn In table.Columns
                    cols.Add(c.ColumnName)
                Next
                sb.AppendLine(String.Join(" | ", cols))
                For Each r As DataRow In table.Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim vals As New List(Of String)
                    For Each item As Object In r.ItemArray
                        vals.Add(Convert.ToString(item))
                    Next
                    sb.AppendLine(String.Join(" | ", vals))
                Next
            Next
            txtReport.Text = sb.ToString()
        End Sub
    End Class

End Namespace
