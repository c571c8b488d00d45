' Fetches a status page over HTTP and shows each of two game servers as online, offline or unknown
' on mainform. webQuery builds the URL, shows a wait cursor while downloading, and passes any
' non-empty body to extractData, which finds each server's entry by regex and sets its label text
' and colour.
Imports System.Net
Imports System.Text.RegularExpressions

Module functions
    Dim WithEvents httpRequest As WebClient
    Public counter As Integer

    Function webQuery(ByRef URL As String, ByRef method As String, ByRef arguments As String)
        Dim httpResponse As String = ""
        If (method = "GET") Then
            ' URL is ByRef, so the caller's variable also gets the query string appended; for any
            ' other method the arguments are not sent.
            URL = URL & "?" & arguments
        End If

        httpRequest = New WebClient

        Try
            mainform.Cursor = Cursors.WaitCursor
            ' Line breaks are stripped because "." in the patterns does not match a newline, so an
            ' entry split across lines would not be found.
            httpResponse = httpRequest.DownloadString(URL).Replace(vbCr, "").Replace(vbLf, "")
        Catch e As Net.WebException
            MsgBox("Abfrageserver nicht erreichbar", MsgBoxStyle.Critical)
            mainform.Cursor = Cursors.Default
        End Try
        httpRequest.Dispose()

        mainform.Cursor = Cursors.Default

        ' After a WebException the body stays empty, so the labels keep their previous values.
        If httpResponse <> "" Then
            extractData(httpResponse)
        End If
    End Function

    Function extractData(ByVal htmlResponse As String)
        Dim reg_tla As String = "<img src=.o.*.FOnline: The Life After<"
        Dim reg_2238 As String = "<img src=.o.*.FOnline: 2238"
        Dim statusRegEx_tla As Regex = New Regex(reg_tla)
        Dim statusRegEx_2238 As Regex = New Regex(reg_2238)
        Dim status_tla As String
        Dim status_2238 As String

        status_tla = statusRegEx_tla.Match(htmlResponse).ToString
        ' The Life After entry is removed before the 2238 search, so the greedy 2238 pattern
        ' cannot match text that belongs to that entry.
        htmlResponse = statusRegEx_tla.Replace(htmlResponse, "")
        status_2238 = statusRegEx_2238.Match(htmlResponse).ToString()

        ' status tla
        If (status_tla.IndexOf("offline") > 0) Then
            mainform.label_status_tla.Text = "OFFLINE"
            mainform.label_status_tla.ForeColor = Drawing.Color.Red
        ElseIf (status_tla.IndexOf("online") > 0) Then
            mainform.label_status_tla.Text = "ONLINE"
            mainform.label_status_tla.ForeColor = Drawing.Color.Green
        Else
            mainform.label_status_tla.Text = "UNKNOWN"
            mainform.label_status_tla.ForeColor = Drawing.Color.Yellow
        End If

        ' status 2238
        If (status_2238.IndexOf("offline") > 0) Then
            mainform.label_status_2238.Text = "OFFLINE"
            mainform.label_status_2238.ForeColor = Drawing.Color.Red
        ElseIf (status_2238.IndexOf("online") > 0) Then
            mainform.label_status_2238.Text = "ONLINE"
            mainform.label_status_2238.ForeColor = Drawing.Color.Green
        Else
            mainform.label_status_2238.Text = "UNKNOWN"
            mainform.label_status_2238.ForeColor = Drawing.Color.Yellow
        End If

        Return ""
    End Function
End Module
