' STAND-IN for Microsoft.Reporting.WinForms (Microsoft ReportViewer), which cannot be had on this
' machine: a renderer is not rebuilt. It keeps only the members the program calls. RefreshReport
' reads the .rdlc at LocalReport.ReportPath, takes the data set it names and shows the rows of the
' data source of that name, in the order of the report's fields, in a grid inside the control.
' A missing report file or data source is shown inside the control as an error text.
Imports System.IO
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
        Public ReadOnly Mensaje As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 40, .ForeColor = Drawing.Color.Red}

        Public Sub New()
            Controls.Add(Grid)
            Controls.Add(Mensaje)
        End Sub

        Public Sub RefreshReport()
            Mensaje.Text = ""
            Grid.DataSource = Nothing
            Try
                Dim ruta As String = LocalReport.ReportPath.Replace("\"c, Path.DirectorySeparatorChar)
                If Not File.Exists(ruta) Then Throw New FileNotFoundException("Report file not found: " & ruta)
                Dim doc As XDocument = XDocument.Load(ruta)
                Dim dataSet As XElement = doc.Descendants().First(Function(e) e.Name.LocalName = "DataSet")
                Dim nombre As String = dataSet.Attribute("Name").Value
                Dim origen As ReportDataSource = LocalReport.DataSources.FirstOrDefault(Function(d) d.Name = nombre)
                If origen Is Nothing Then Throw New InvalidOperationException("No data source named " & nombre)
                Dim campos = dataSet.Descendants().Where(Function(e) e.Name.LocalName = "DataField").Select(Function(e) e.Value).ToList()
                Dim datos As DataTable = TablaDe(origen.Value)
                Grid.DataSource = New DataView(datos).ToTable(False, campos.ToArray())
            Catch ex As Exception
                Mensaje.Text = ex.Message
            End Try
        End Sub

        Private Shared Function TablaDe(valor As Object) As DataTable
            If TypeOf valor Is DataTable Then Return valor
            If TypeOf valor Is BindingSource Then
                Dim bs As BindingSource = valor
                If TypeOf bs.DataSource Is DataSet Then Return CType(bs.DataSource, DataSet).Tables(bs.DataMember)
                Return TablaDe(bs.DataSource)
            End If
            Throw New InvalidOperationException("Unsupported data source")
        End Function
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class
End Namespace
