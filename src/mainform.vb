Public Class mainform

    Private Sub button_query_Click(sender As Object, e As EventArgs) Handles button_query.Click
        ' URL is ByRef in webQuery: a local keeps it from writing back into AppSettings.
        Dim address As String = Configuration.ConfigurationManager.AppSettings("statusUrl")
        webQuery(address, "GET", "")
    End Sub
End Class
