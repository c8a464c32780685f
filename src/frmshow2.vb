' Downloads a page into the shared string frmshowgethtml2, using the address already stored in
' frmlu2. On load, it fetches that address through LobDotCn with GB2312 decoding, clears frmlu2,
' and disposes and closes the form. The browser-completion and timer handlers read the embedded
' browser's document stream, decoded with the page's own encoding, into the same string and then
' tear the form down.
Imports System.Text
Imports System.IO

Public Class frmshow2

    ''' <summary>
    ''' Set before reading, so only the first of DocumentCompleted or Timer1_Tick to run copies the
    ''' page; later calls skip the copy.
    ''' </summary>
    Private mbln完成 As Boolean

    Private Sub web阿里客户_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web阿里客户.DocumentCompleted
        Try
            ' DocumentCompleted can fire once per frame, so this waits until the whole document
            ' reports Complete.
            If web阿里客户.ReadyState = WebBrowserReadyState.Complete Then
                If mbln完成 = False Then
                    mbln完成 = True
                    Dim webStreamReader As New StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                    frmshowgethtml2 = webStreamReader.ReadToEnd()
                    web阿里客户.Dispose()
                    Me.Dispose()
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmshow2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' True selects LobDotCn's GB2312 byte-decoding branch rather than ResponseText.
        frmshowgethtml2 = LobDotCn(frmlu2, True)
        frmlu2 = ""
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If mbln完成 = False Then
                mbln完成 = True
                Dim webStreamReader As New StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                frmshowgethtml2 = webStreamReader.ReadToEnd()
                web阿里客户.Dispose()
                Me.Dispose()
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
