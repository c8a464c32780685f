''' <summary>
''' Holds address and result string pairs shared with the fetch forms, and LobDotCn, which sends a
''' synchronous, bodiless POST through the Microsoft.XMLHttp COM object and returns the response as
''' text.
''' </summary>
Module mod1
    Public Astr_Encrypt As String
    Public Acst_通行密码 As String = "YOUR_PASSPHRASE"
    Public frmshowgethtml, frmlu As String
    Public frmshowgethtml1, frmlu1 As String
    Public frmshowgethtml2, frmlu2 As String
    Public frmshowgethtml3, frmlu3 As String
    Public frmshowgethtml4, frmlu4 As String
    Public Astr_system As String = Application.StartupPath & "\system.ini"

    Public Function LobDotCn(ByVal url_Link As String, ByVal IsGb2312 As Boolean)

        ' Any failing step is skipped, so a failed request returns strRet unassigned, which is
        ' Nothing.
        On Error Resume Next

        ' 创建xmlhttp对象 

        Dim xmlhttp As Object = CreateObject("Microsoft.XMLHttp")

        ' 初始化xmlhttp,准备向服务器发送请求 

        xmlhttp.Open("POST", url_Link, False)

        ' 向服务器发送请求 

        xmlhttp.Send()

        Dim byteArray As Object

        Dim strRet As String

        ' True decodes the raw ResponseBody bytes as GB2312; False takes the object's own
        ' ResponseText decoding.
        If (IsGb2312 = True) Then
            '获取2进制字节流 

            byteArray = xmlhttp.ResponseBody

            ' 将byte数组按GB2312编码转换为字符串 

            strRet = System.Text.Encoding.GetEncoding("GB2312").GetString(byteArray)
        Else
            '/ 获取服务器返回的html字符串 

            strRet = xmlhttp.ResponseText
        End If
        xmlhttp = Nothing
        ' 返回服务器传来的html
        Return strRet

    End Function
End Module
