' Stand-in for the WebBrowser control, which has no engine under Mono. It renders nothing: Navigate
' fetches the page over HTTP (so http_proxy applies) and then, on the thread that called it, marks
' the document complete and raises DocumentCompleted. Only the members the forms use are here.
Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Inherits Control

        Private mbyt_page As Byte() = New Byte() {}
        Private mstr_charset As String = Global.System.Text.Encoding.Default.WebName

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Public Property ReadyState As WebBrowserReadyState = WebBrowserReadyState.Uninitialized

        ''' <summary>The page's bytes, in a new stream at each call.</summary>
        Public ReadOnly Property DocumentStream As IO.Stream
            Get
                Return New IO.MemoryStream(mbyt_page, False)
            End Get
        End Property

        Public ReadOnly Property Document As WebBrowserDocument
            Get
                Return New WebBrowserDocument With {.Encoding = mstr_charset}
            End Get
        End Property

        ''' <summary>
        ''' WebClient raises DownloadDataCompleted through the synchronization context of the caller,
        ''' so the event comes on the UI thread even for a control whose form was never shown.
        ''' </summary>
        Public Sub Navigate(ByVal urlString As String)
            ReadyState = WebBrowserReadyState.Loading
            Dim client As New Net.WebClient
            AddHandler client.DownloadDataCompleted,
                Sub(sender As Object, e As Net.DownloadDataCompletedEventArgs)
                    ' A failed load still completes, as a browser shows its error page.
                    mbyt_page = If(e.Error Is Nothing, e.Result, New Byte() {})
                    Dim lstr_head As String = If(e.Error Is Nothing, client.ResponseHeaders(Net.HttpResponseHeader.ContentType), "") & Global.System.Text.Encoding.ASCII.GetString(mbyt_page, 0, Math.Min(mbyt_page.Length, 1024))
                    Dim match As Global.System.Text.RegularExpressions.Match = Global.System.Text.RegularExpressions.Regex.Match(lstr_head, "charset=[""']?([\w-]+)", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    mstr_charset = If(match.Success, match.Groups(1).Value, Global.System.Text.Encoding.Default.WebName)
                    client.Dispose()
                    If IsDisposed Then Exit Sub
                    ReadyState = WebBrowserReadyState.Complete
                    RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(New Uri(urlString)))
                End Sub
            client.DownloadDataAsync(New Uri(urlString))
        End Sub

        ''' <summary>What the forms read of the loaded document: its charset.</summary>
        Public Class WebBrowserDocument
            Public Property Encoding As String
        End Class
    End Class
End Namespace
