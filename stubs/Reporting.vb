' Stand-in for the Microsoft Report Viewer (Microsoft.Reporting.WinForms), which does not run here.
' A plain renderer: it loads the .rdlc named by ReportEmbeddedResource from the program, refuses a
' parameter the .rdlc does not declare (as the real viewer does), raises SubreportProcessing for
' each subreport, and shows the parameters and the rows of each data set as text.
Namespace Global.Microsoft.Reporting.WinForms
    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Class ReportParameter
        Public Property Name As String
        Public Property Value As String

        Public Sub New(name As String, value As String)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)

        Friend Sub New(pfad As String)
            ReportPath = pfad
        End Sub
    End Class

    Public Delegate Sub SubreportProcessingEventHandler(sender As Object, e As SubreportProcessingEventArgs)

    Public Class LocalReport
        Implements IDisposable

        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String
        Public Property DisplayName As String
        Friend ReadOnly Parameter As New List(Of ReportParameter)
        Public Event SubreportProcessing As SubreportProcessingEventHandler

        Private Shared ReadOnly Ns As Xml.Linq.XNamespace = "http://schemas.microsoft.com/sqlserver/reporting/2008/01/reportdefinition"

        Friend Shared Function Laden(name As String) As Xml.Linq.XDocument
            Using s = GetType(LocalReport).Assembly.GetManifestResourceStream(name)
                If s Is Nothing Then Throw New InvalidOperationException("The report definition '" & name & "' has not been specified")
                Return Xml.Linq.XDocument.Load(s)
            End Using
        End Function

        Public Sub SetParameters(p As ReportParameter)
            Dim erklaert = Laden(ReportEmbeddedResource).Descendants(Ns + "ReportParameter").Select(Function(x) x.Attribute("Name").Value)
            If Not erklaert.Contains(p.Name) Then Throw New ArgumentException("An attempt was made to set a report parameter '" & p.Name & "' that is not defined in this report.")
            Parameter.RemoveAll(Function(x) x.Name = p.Name)
            Parameter.Add(p)
        End Sub

        ''' <summary>The report as text: parameters, data set rows, then each subreport's rows.</summary>
        Friend Function Darstellen() As String
            If ReportEmbeddedResource Is Nothing Then Return ""
            Dim doc = Laden(ReportEmbeddedResource)
            Dim text As New Text.StringBuilder
            For Each p In Parameter
                text.AppendLine(p.Name & ": " & p.Value)
            Next
            Zeilen(doc, DataSources, text)
            For Each sub1 In doc.Descendants(Ns + "Subreport")
                Dim pfad As String = sub1.Element(Ns + "ReportName").Value
                Dim e As New SubreportProcessingEventArgs(pfad)
                RaiseEvent SubreportProcessing(Me, e)
                text.AppendLine("[" & pfad & "]")
                Zeilen(Laden("Kassenbuch7x." & pfad & ".rdlc"), e.DataSources, text)
            Next
            Return text.ToString()
        End Function

        Private Shared Sub Zeilen(doc As Xml.Linq.XDocument, quellen As List(Of ReportDataSource), text As Text.StringBuilder)
            For Each ds In doc.Descendants(Ns + "DataSet")
                Dim felder = ds.Descendants(Ns + "DataField").Select(Function(f) f.Value).ToList()
                Dim quelle = quellen.FirstOrDefault(Function(q) q.Name = ds.Attribute("Name").Value)
                Dim tabelle = TryCast(quelle?.Value, DataTable)
                If tabelle Is Nothing Then Continue For
                For Each r As DataRow In tabelle.Rows
                    text.AppendLine(String.Join(" | ", felder.Select(Function(f) If(tabelle.Columns.Contains(f), r(f).ToString(), ""))))
                Next
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            DataSources.Clear()
        End Sub
    End Class

    Public Class ServerReport
        Public Property BearerToken As Object
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly Anzeige As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .WordWrap = False, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)}
        Public Property LocalReport As New LocalReport
        Public ReadOnly Property ServerReport As New ServerReport
        ''' <summary>
        ''' Stored only; nothing here reads it, while the real viewer zooms its page by it.
        ''' </summary>
        Public Property ZoomMode As ZoomMode

        Public Sub New()
            Controls.Add(Anzeige)
        End Sub

        Public Sub RefreshReport()
            Anzeige.Text = LocalReport.Darstellen()
            Anzeige.Select(0, 0)
        End Sub

        ''' <summary>
        ''' Empty, so the display never changes; the real viewer switches between normal and
        ''' print-layout view.
        ''' </summary>
        Public Sub SetDisplayMode(modus As DisplayMode)
        End Sub

        ''' <summary>
        ''' Empty; the real viewer resets the page settings to those the report defines.
        ''' </summary>
        Public Sub ResetPageSettings()
        End Sub

        Public Sub Reset()
            LocalReport = New LocalReport
            Anzeige.Text = ""
        End Sub
    End Class
End Namespace
