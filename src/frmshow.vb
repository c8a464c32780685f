''' <summary>
''' Fetches a page's HTML into the shared frmshowgethtml. Load calls LobDotCn with frmlu, clears
''' frmlu and disposes the form. The browser's DocumentCompleted handler and Timer1 can also read
''' its document stream. mbln完成 lets only the first of them store the text and dispose the browser
''' and form.
''' </summary>
Public Class frmshow
    ''' <summary>
    ''' Set by the first stream reader and never reset, so the timer and document handler store at
    ''' most one read between them.
    ''' </summary>
    Private mbln完成 As Boolean
    Private Sub frmshow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmshowgethtml = LobDotCn(frmlu, True)
        frmlu = ""
        Me.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' A fallback read after 60 seconds. mbln完成 lets only one of this and DocumentCompleted store
    ''' the HTML.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If mbln完成 = False Then
                mbln完成 = True
                Dim sr As New System.IO.StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                frmshowgethtml = sr.ReadToEnd()
                web阿里客户.Dispose()
                Me.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub web阿里客户_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web阿里客户.DocumentCompleted
        Try
            ' DocumentCompleted can fire once per frame, and the Complete check waits for the
            ' whole page.
            If web阿里客户.ReadyState = WebBrowserReadyState.Complete Then
                If mbln完成 = False Then
                    mbln完成 = True
                    Dim sr As New System.IO.StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                    frmshowgethtml = sr.ReadToEnd()
                    web阿里客户.Dispose()
                    Me.Dispose()
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
