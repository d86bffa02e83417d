' Stand-in for Microsoft.Reporting.WinForms, the report viewer, which no package registry serves.
' It holds only the members the program's report forms call. RefreshReport reads the embedded
' .rdlc that ReportEmbeddedResource names (its title, data set name and fields) and shows the rows
' of the data source of that name in a grid.
Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Friend ReadOnly lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 30}
        Friend ReadOnly dgvReport As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
            .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

        Public Sub New()
            Controls.Add(dgvReport)
            Controls.Add(lblTitle)
        End Sub

        Public Sub RefreshReport()
            Dim report As XDocument = LoadReport(LocalReport.ReportEmbeddedResource)
            Dim ns As XNamespace = report.Root.Name.Namespace
            Dim title = report.Descendants(ns + "Textbox").FirstOrDefault()
            lblTitle.Text = If(title Is Nothing, "", String.Concat(title.Descendants(ns + "Value").Select(Function(v) v.Value)))
            dgvReport.Rows.Clear()
            dgvReport.Columns.Clear()
            For Each dataSet In report.Descendants(ns + "DataSet")
                Dim source = LocalReport.DataSources.FirstOrDefault(Function(d) d.Name = dataSet.Attribute("Name").Value)
                ' A report data set with no data source of its name is skipped here. The real
                ' viewer instead reports that no data source instance was supplied.
                If source Is Nothing Then Continue For
                Dim fields = dataSet.Descendants(ns + "Field").ToList()
                For Each field In fields
                    dgvReport.Columns.Add(field.Attribute("Name").Value, field.Attribute("Name").Value)
                Next
                For Each item In Rows(source.Value)
                    Dim properties = ComponentModel.TypeDescriptor.GetProperties(item)
                    dgvReport.Rows.Add(fields.Select(Function(f) properties(f.Element(ns + "DataField").Value)?.GetValue(item)).ToArray())
                Next
            Next
            dgvReport.AutoResizeColumns()
        End Sub

        Private Shared Function Rows(value As Object) As IEnumerable
            If TypeOf value Is ComponentModel.IListSource Then Return CType(value, ComponentModel.IListSource).GetList()
            Return CType(value, IEnumerable)
        End Function

        Private Shared Function LoadReport(resourceName As String) As XDocument
            For Each assembly In AppDomain.CurrentDomain.GetAssemblies()
                If assembly.IsDynamic Then Continue For
                Dim stream = assembly.GetManifestResourceStream(resourceName)
                If stream IsNot Nothing Then
                    Using stream
                        Return XDocument.Load(stream)
                    End Using
                End If
            Next
            Throw New InvalidOperationException("The report definition '" & resourceName & "' is not embedded.")
        End Function
    End Class

End Namespace
