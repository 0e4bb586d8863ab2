' Stand-in for the payroll web service (wsSlipGaji02), a server that can't be had here. It answers
' SOAP 1.1 calls of OpenRowJamsostek from the database replacement in stubs/hr_db.sql.
' Usage: PayrollService.exe <listener prefix, such as http://127.0.0.1:8731/> <ODBC connection string>
Module Program

    Const Ns As String = "http://tempuri.org/"
    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ' The Jamsostek contributions of a channel's employees in one year, from start month to end month.
    Const SelectJamsostek As String = "SELECT h.employee_id, e.employee_name, h.payrollhistory_amount, h.payroll_month, " &
        "h.component_name, e.department_name, e.unit_name, e.position_name FROM tr_payrollhistory h " &
        "JOIN mst_employee e ON e.employee_id = h.employee_id WHERE e.channel_id = ? AND h.payroll_year = ? " &
        "AND h.payroll_month BETWEEN ? AND ? ORDER BY h.payroll_month, h.employee_id, h.component_name"

    Sub Main(ByVal args() As String)
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(args(0))
        listener.Start()
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                Answer(context, args(1))
            Catch ex As Exception
                Console.Error.WriteLine(ex)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Sub Answer(ByVal context As Net.HttpListenerContext, ByVal dsn As String)
        Dim request As New Xml.XmlDocument
        request.Load(context.Request.InputStream)
        Dim ds As New DataSet
        Using cn As New Odbc.OdbcConnection(dsn), cmd As New Odbc.OdbcCommand(SelectJamsostek, cn)
            For Each name As String In {"channel_id", "year", "start_month", "end_month"}
                cmd.Parameters.AddWithValue(name, request.GetElementsByTagName(name, Ns)(0).InnerText)
            Next
            Call New Odbc.OdbcDataAdapter(cmd).Fill(ds, "Jamsostek")
        End Using
        context.Response.ContentType = "text/xml; charset=utf-8"
        Using writer As Xml.XmlWriter = Xml.XmlWriter.Create(context.Response.OutputStream)
            writer.WriteStartElement("soap", "Envelope", SoapNs)
            writer.WriteStartElement("soap", "Body", SoapNs)
            writer.WriteStartElement("OpenRowJamsostekResponse", Ns)
            writer.WriteStartElement("OpenRowJamsostekResult", Ns)
            ds.WriteXmlSchema(writer)
            ds.WriteXml(writer, XmlWriteMode.DiffGram)
            writer.WriteEndDocument()
        End Using
    End Sub

End Module
