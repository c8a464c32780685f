' Stand-in for the B2B search site, which cannot be reached here. It listens on 127.0.0.1 at the
' port of http_proxy, so the program's fixed site addresses reach it as their proxy, and it answers
' by the request's host and path, for GET and POST alike: the company search, computed from
' companies.txt beside it, and each company's contact page. Anything else gets 404.
Public Module Site
    Private ReadOnly GB2312 As Text.Encoding = Text.Encoding.GetEncoding("GB2312")
    Private ReadOnly Companies As List(Of String()) = LoadCompanies()

    Sub Main()
        Start()
        Console.WriteLine("site stand-in listening at " & Environment.GetEnvironmentVariable("http_proxy"))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Starts listening at the port of http_proxy and serves each request on its own thread.</summary>
    Public Sub Start()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port)
        listener.Start()
        Dim accept As New Threading.Thread(
            Sub()
                Do
                    Dim client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                    Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(client))
                Loop
            End Sub)
        accept.IsBackground = True
        accept.Start()
    End Sub

    Private Sub Serve(ByVal client As Net.Sockets.TcpClient)
        Using client
            Dim stream As Net.Sockets.NetworkStream = client.GetStream()
            Dim request As String() = ReadLine(stream).Split(" "c)
            Dim lint_length As Integer = 0
            Dim header As String = ReadLine(stream)
            Do While header <> ""
                If header.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then lint_length = CInt(header.Substring(15).Trim)
                header = ReadLine(stream)
            Loop
            For i As Integer = 1 To lint_length
                stream.ReadByte()
            Next
            Dim status As String = "404 Not Found", contentType As String = "text/plain", body As Byte() = New Byte() {}
            Dim url As Uri = Nothing
            If request.Length = 3 AndAlso Uri.TryCreate(request(1), UriKind.Absolute, url) Then Answer(url, status, contentType, body)
            Console.WriteLine(String.Join(" ", request) & " -> " & status)
            Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & contentType & vbCrLf &
                "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    Private Function ReadLine(ByVal stream As IO.Stream) As String
        Dim line As New Text.StringBuilder
        Dim b As Integer = stream.ReadByte()
        Do While b >= 0 AndAlso b <> 10
            If b <> 13 Then line.Append(ChrW(b))
            b = stream.ReadByte()
        Loop
        Return line.ToString()
    End Function

    Private Sub Answer(ByVal url As Uri, ByRef status As String, ByRef contentType As String, ByRef body As Byte())
        If url.Host = "search.china.alibaba.com" And url.AbsolutePath = "/company/company_search.htm" Then
            status = "200 OK"
            contentType = "text/html; charset=gb2312"
            body = GB2312.GetBytes(SearchPage(Web.HttpUtility.ParseQueryString(url.Query, GB2312)))
        ElseIf url.Host.EndsWith(".cn.alibaba.com") And url.AbsolutePath = "/page/contactinfo.htm" Then
            Dim company As String() = Companies.FirstOrDefault(Function(c) c(0) & ".cn.alibaba.com" = url.Host)
            If company Is Nothing Then Exit Sub
            status = "200 OK"
            contentType = "text/html; charset=gb2312"
            body = GB2312.GetBytes(ContactPage(company))
        End If
    End Sub

    ''' <summary>Each row: member id, name, province, city, business mode, member level, products, contact, phone, mobile, fax, address.</summary>
    Private Function LoadCompanies() As List(Of String())
        Dim path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "companies.txt")
        Return IO.File.ReadAllLines(path).Where(Function(l) l.Trim <> "" And Not l.StartsWith("#")).Select(Function(l) l.Split(vbTab(0))).ToList()
    End Function

    ''' <summary>
    ''' Filters by keywords (in the name or the products), province, city, biztype and member level
    ''' (memberlevel=free, or memberlevel=pm with pmType person or enterprise), then pages by
    ''' pageSize and beginPage (page 1 when it is missing or below 1).
    ''' </summary>
    Private Function SearchPage(ByVal query As Specialized.NameValueCollection) As String
        Dim keywords As String = If(query("keywords"), "").Trim
        Dim found As List(Of String()) = Companies.Where(Function(c) _
            (keywords = "" OrElse c(1).Contains(keywords) OrElse c(6).Contains(keywords)) AndAlso
            (query("province") Is Nothing OrElse c(2) = query("province")) AndAlso
            (query("city") Is Nothing OrElse c(3) = query("city")) AndAlso
            (query("biztype") Is Nothing OrElse c(4) = query("biztype")) AndAlso
            (query("memberlevel") <> "free" OrElse c(5) = "free") AndAlso
            (query("memberlevel") <> "pm" OrElse (c(5) <> "free" AndAlso (query("pmType") Is Nothing OrElse c(5) = query("pmType"))))).ToList()
        Dim pageSize As Integer = If(query("pageSize") Is Nothing, 20, CInt(query("pageSize")))
        Dim beginPage As Integer = Math.Max(1, CInt(Val(query("beginPage"))))
        Dim pages As Integer = (found.Count + pageSize - 1) \ pageSize
        Dim html As New Text.StringBuilder("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312""><title>公司搜索</title></head><body>" & vbCrLf & "<ul>" & vbCrLf)
        For Each c As String() In found.Skip((beginPage - 1) * pageSize).Take(pageSize)
            html.AppendLine("<li><a href=""http://" & c(0) & ".cn.alibaba.com"" target=""_blank"">" & c(1) & "</a> 主营: " & c(6) & "</li>")
        Next
        html.AppendLine("</ul>")
        html.AppendLine("<div class=""page""><span>共" & pages & "页</span>到第<input type=""text"" value=""" & beginPage & """>页</div>")
        html.AppendLine("</body></html>")
        Return html.ToString()
    End Function

    ''' <summary>A hidden mobile is served as the link that asks the visitor to log in.</summary>
    Private Function ContactPage(ByVal c As String()) As String
        Dim mobile As String = If(c(9) = "hidden", "<a class=""mobilephone"" href=""javascript:void(0)"" onmousedown=""return aliclick(this,'?tracelog=wp_widget_contact_side_viewmobilephone')"">登录后可见</a>", c(9))
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312""><title>" & c(1) & "</title></head><body>" & vbCrLf &
            "<div class=""m-header""><h3>联系方式</h3></div>" & vbCrLf &
            "<div class=""m-content"">" & vbCrLf &
            "<h4>" & c(1) & "</h4>" & vbCrLf &
            "<dl>" & vbCrLf &
            "<dt>联系人：</dt><dd><a class=""membername"" target=""_blank"">" & c(7) & "</a></dd>" & vbCrLf &
            "<dt>电话：</dt><dd>" & c(8) & "</dd>" & vbCrLf &
            "<dt>移动电话：</dt><dd>" & mobile & "</dd>" & vbCrLf &
            "<dt>传真：</dt><dd>" & c(10) & "</dd>" & vbCrLf &
            "<dt>地址：</dt><dd>" & c(11) & "</dd>" & vbCrLf &
            "</dl>" & vbCrLf & "</div></body></html>"
    End Function
End Module
