' Stand-in for Microsoft's ReportViewer (Microsoft.Reporting.WinForms), which is not served here and
' whose renderer is not rebuilt: it checks the report definition's parameters and data sets, then
' shows the parameters' values above a grid of the data source's rows.

Public Class ReportViewer
    Inherits UserControl

    Public ReadOnly Property LocalReport As New LocalReport
    Private lblParameters As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
    Private grdRows As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        Controls.Add(grdRows)
        Controls.Add(lblParameters)
    End Sub

    Public Sub RefreshReport()
        Dim dataSets As List(Of String) = LocalReport.Declared("DataSet")
        For Each source As ReportDataSource In LocalReport.DataSources
            If Not dataSets.Contains(source.Name) Then Throw New InvalidOperationException("The report has no data set " & source.Name)
            grdRows.DataSource = source.Value
        Next
        lblParameters.Text = String.Join(vbNewLine, LocalReport.Parameters.Select(Function(p) p.Value))
    End Sub
End Class

Public Class LocalReport
    Private mAssembly As Assembly
    Private mReportEmbeddedResource As String
    Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    Friend ReadOnly Parameters As New List(Of ReportParameter)

    ''' <summary>
    ''' The resource is read from the assembly whose code set this name.
    ''' </summary>
    Public Property ReportEmbeddedResource() As String
        Get
            Return mReportEmbeddedResource
        End Get
        <MethodImpl(MethodImplOptions.NoInlining)>
        Set(ByVal Value As String)
            mReportEmbeddedResource = Value
            mAssembly = Assembly.GetCallingAssembly()
        End Set
    End Property

    Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
        Dim names As List(Of String) = Declared("ReportParameter")
        For Each parameter As ReportParameter In parameters
            If Not names.Contains(parameter.Name) Then Throw New ArgumentException("The report declares no parameter " & parameter.Name)
            Me.Parameters.RemoveAll(Function(p) p.Name = parameter.Name)
            Me.Parameters.Add(parameter)
        Next
    End Sub

    ''' <summary>
    ''' The names of the report definition's elements of one kind, such as DataSet.
    ''' </summary>
    Friend Function Declared(ByVal kind As String) As List(Of String)
        Using definition As IO.Stream = mAssembly?.GetManifestResourceStream(mReportEmbeddedResource)
            If definition Is Nothing Then Throw New InvalidOperationException("The report definition " & mReportEmbeddedResource & " is missing")
            Return XDocument.Load(definition).Descendants().Where(Function(e) e.Name.LocalName = kind).Select(Function(e) e.@Name).ToList()
        End Using
    End Function
End Class

Public Class ReportParameter
    Friend ReadOnly Name, Value As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal name As String, ByVal value As String)
        Me.Name = name
        Me.Value = value
    End Sub
End Class

Public Class ReportDataSource
    Friend ReadOnly Name As String, Value As Object

    Public Sub New(ByVal name As String, ByVal value As Object)
        Me.Name = name
        Me.Value = value
    End Sub
End Class
