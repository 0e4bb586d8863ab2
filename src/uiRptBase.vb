''' <summary>
''' Base of the report forms. A derived form names its report definition and data source and
''' overrides RetrieveReport; Preview shows the rows it returns, or the error it raises. The host
''' sets the service and proxy fields before the form shows.
''' </summary>
Public Class uiRptBase

#Region "Property"

    Public ServiceUrl As String
    Public _CHANNEL As String
    Public proxy As Boolean
    Public proxyip As String
    Public proxyport As Integer
    Public UserNameweb As String
    Public UserPassword As String

    Protected rptRdlcName As String
    Protected DataSourceName As String

    ' Each procedure's whole result, read once.
    Private mCache As New Dictionary(Of String, DataTable)

#End Region

    Public Overridable Function RetrieveReport() As ArrayList
        Return New ArrayList
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The definition is set first, because RetrieveReport sets its parameters.
        objReportViewer.LocalReport.ReportEmbeddedResource = rptRdlcName
        Dim rows As ArrayList
        Try
            rows = RetrieveReport()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        objReportViewer.LocalReport.DataSources.Clear()
        objReportViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource(DataSourceName, rows))
        objReportViewer.RefreshReport()
    End Sub

    ''' <summary>
    ''' Gives dt the rows of the procedure's kept result that match criteria, a RowFilter expression.
    ''' </summary>
    Public Sub DataFillFromCache(ByRef dt As DataTable, ByVal procedure As String, ByVal criteria As String)
        If Not mCache.ContainsKey(procedure) Then
            mCache(procedure) = New DataTable
            Call New clsDataFiller(DSN).Fill(mCache(procedure), procedure, "", "")
        End If
        dt = New DataView(mCache(procedure), criteria, "", DataViewRowState.CurrentRows).ToTable()
    End Sub

End Class
