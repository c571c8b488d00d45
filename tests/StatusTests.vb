Imports System.Drawing
Imports System.Net
Imports System.Windows.Forms
Imports FOnline_Tool
Imports Xunit

Public Class StatusTests
    ''' <summary>
    ''' Assertions read the labels of the project's default mainform instance, so the code under
    ''' test must update that same instance.
    ''' </summary>
    Private ReadOnly form As mainform = FOnline_Tool.My.MyProject.Forms.mainform

    Private Sub Expect(label As Label, text As String, color As Color)
        Assert.Equal(text, label.Text)
        Assert.Equal(color, label.ForeColor)
    End Sub

    <Fact>
    Public Sub QueryShowsStatusOfServedPage()
        Dim listener As New HttpListener()
        ' The port and path must match the address queried below.
        listener.Prefixes.Add("http://127.0.0.1:8765/")
        listener.Start()
        ' Only one request is answered, so the query must make a single request.
        listener.BeginGetContext(
            Sub(result)
                Dim response = listener.EndGetContext(result).Response
                ' The page mixes LF and CRLF line breaks, and each server name follows its status
                ' image.
                Dim page = System.Text.Encoding.UTF8.GetBytes("<img src=""offline.png"">" & vbLf & " FOnline: The Life After<br>" &
                                                       vbNewLine & "<img src=""online.png""> FOnline: 2238<br>")
                response.OutputStream.Write(page, 0, page.Length)
                response.Close()
            End Sub, Nothing)
        webQuery("http://127.0.0.1:8765/status.html", "GET", "")
        ' The listener is stopped only after webQuery returns, so it is still serving while the
        ' request is made.
        listener.Stop()
        Expect(form.label_status_tla, "OFFLINE", Color.Red)
        Expect(form.label_status_2238, "ONLINE", Color.Green)
    End Sub

    <Fact>
    Public Sub ExtractDataTellsOnlineOfflineAndUnknown()
        extractData("<img src=""online.png""> FOnline: The Life After<br><img src=""other.png""> FOnline: 2238")
        Expect(form.label_status_tla, "ONLINE", Color.Green)
        Expect(form.label_status_2238, "UNKNOWN", Color.Yellow)
        ' The same labels are reused, so each extractData call must overwrite both labels.
        extractData("<img src=""ok.png""> FOnline: The Life After<br><img src=""offline.png""> FOnline: 2238")
        Expect(form.label_status_tla, "UNKNOWN", Color.Yellow)
        Expect(form.label_status_2238, "OFFLINE", Color.Red)
        ' A page naming neither server leaves both labels UNKNOWN in yellow.
        extractData("<h1>502 Bad Gateway</h1>")
        Expect(form.label_status_tla, "UNKNOWN", Color.Yellow)
        Expect(form.label_status_2238, "UNKNOWN", Color.Yellow)
    End Sub
End Class
