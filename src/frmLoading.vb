''' <summary>
''' The please-wait window shown while a report is retrieved.
''' </summary>
Public Class frmLoading

    Public Sub SetMessage(ByVal text As String)
        lblMessage.Text = text
    End Sub

End Class
