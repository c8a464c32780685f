' Stand-in for the COM object Microsoft.XMLHttp, which is not here: CreateObject finds it by its
' ProgId. It makes the request with the framework's HttpWebRequest, so http_proxy applies.
<Runtime.InteropServices.ProgId("Microsoft.XMLHttp")>
Public Class XMLHttp
    Private mobj_request As Net.HttpWebRequest
    Private mstr_charset As String

    Public Property ResponseBody As Byte()

    ''' <summary>The body decoded with the charset the response declares, else UTF-8.</summary>
    Public ReadOnly Property ResponseText As String
        Get
            Return Text.Encoding.GetEncoding(If(String.IsNullOrEmpty(mstr_charset), "utf-8", mstr_charset)).GetString(ResponseBody)
        End Get
    End Property

    ''' <summary>Only synchronous requests: Send returns once the whole response is read.</summary>
    Public Sub Open(ByVal method As String, ByVal url As String, Optional ByVal async As Boolean = False)
        mobj_request = Net.WebRequest.Create(url)
        mobj_request.Method = method
    End Sub

    Public Sub Send()
        If mobj_request.Method = "POST" Then mobj_request.ContentLength = 0
        Dim response As Net.HttpWebResponse
        Try
            response = mobj_request.GetResponse()
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            response = ex.Response
        End Try
        Using body As New IO.MemoryStream
            response.GetResponseStream().CopyTo(body)
            ResponseBody = body.ToArray()
            mstr_charset = response.CharacterSet
            response.Close()
        End Using
    End Sub
End Class
