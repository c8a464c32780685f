''' <summary>
''' Loads a page's HTML into the shared frmshowgethtml1. Load passes frmlu1 to LobDotCn, blanks
''' frmlu1 and disposes the form. DocumentCompleted and Timer1 can also read the browser's document
''' stream. mbln完成 lets only the first of those two store the text and dispose the browser and form.
''' </summary>
Public Class frmshow1
    ''' <summary>
    ''' Raised by whichever stream reader runs first and never cleared, so at most one read is
    ''' stored per form instance.
    ''' </summary>
    Private mbln完成 As Boolean
    Private Sub web阿里客户_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web阿里客户.DocumentCompleted
        Try
            ' DocumentCompleted may fire for each frame, and checking Complete waits until the
            ' whole page has loaded.
            If web阿里客户.ReadyState = WebBrowserReadyState.Complete Then
                If mbln完成 = False Then
                    mbln完成 = True
                    Dim sr As New System.IO.StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                    frmshowgethtml1 = sr.ReadToEnd()
                    web阿里客户.Dispose()
                    Me.Dispose()
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmshow1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmshowgethtml1 = LobDotCn(frmlu1, True)
        frmlu1 = ""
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
                frmshowgethtml1 = sr.ReadToEnd()
                web阿里客户.Dispose()
                Me.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
