''' <summary>
''' Does the HR program's shell's part for the report screen: sets the settings of App.config on it
''' and runs it. With the argument "dialog" it also opens dlgExample over the screen.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim settings As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
        Dim ui As New uiJamsostekEmployee
        ui.DSN = settings("DSN")
        ui.ServiceUrl = settings("ServiceUrl")
        ui._CHANNEL = settings("Channel")
        ui.proxy = settings("Proxy")
        ui.proxyip = settings("ProxyIp")
        ui.proxyport = settings("ProxyPort")
        ui.UserNameweb = settings("UserNameweb")
        ui.UserPassword = settings("UserPassword")
        If args.Length > 0 AndAlso args(0) = "dialog" Then
            AddHandler ui.Shown, Sub() Console.WriteLine("OpenDialog returned: " & New dlgExample().OpenDialog(ui, Nothing, ui._CHANNEL))
        End If
        Application.Run(ui)
    End Sub

End Module
