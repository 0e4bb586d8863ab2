' Client of the payroll web service, as a web reference generates one. The form sets Url.
Namespace wsSlipGaji

    <System.Web.Services.WebServiceBindingAttribute(Name:="wsSlipGaji02Soap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class wsSlipGaji02
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Document-literal wrapped: the five arguments travel as child elements of an
        ''' OpenRowJamsostek element in the tempuri.org namespace, and the payroll stub looks them
        ''' up there by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/OpenRowJamsostek", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function OpenRowJamsostek(ByVal channel_id As String, ByVal start_month As String, ByVal end_month As String, ByVal year As String, ByVal flag As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("OpenRowJamsostek", New Object() {channel_id, start_month, end_month, year, flag})
            ' The first result is the OpenRowJamsostekResult element, read back as a DataSet from
            ' the schema and DiffGram that the service writes.
            Return CType(results(0), System.Data.DataSet)
        End Function

    End Class

End Namespace
