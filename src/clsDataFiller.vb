''' <summary>
''' Runs a stored procedure on a DSN, an ODBC connection string, and fills a DataTable with its rows.
''' Every procedure takes the criteria and the channel as its two parameters.
''' </summary>
Public Class clsDataFiller

    Private mDSN As String

    Public Sub New(ByVal dsn As String)
        mDSN = dsn
    End Sub

    Public Sub Fill(ByVal dt As DataTable, ByVal procedure As String, ByVal criteria As String, ByVal channel_id As String)
        Using cn As New Odbc.OdbcConnection(mDSN), cmd As New Odbc.OdbcCommand("{CALL " & procedure & "(?, ?)}", cn)
            cmd.Parameters.AddWithValue("criteria", criteria)
            cmd.Parameters.AddWithValue("channel_id", channel_id)
            Call New Odbc.OdbcDataAdapter(cmd).Fill(dt)
        End Using
    End Sub

End Class
