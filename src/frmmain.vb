' Builds an Alibaba company-search URL from the chosen keyword, province, city, business mode and
' member level, loads the results, and collects each company's contact-page link into list客户地址.
' btn提交 fetches the results with GetWebHtml and navigates web阿里巴巴 to them; btn全启动 then reads the
' loaded page and harvests the links. Up to three helper forms (frmshow, frmshow1, frmshow2) are
' pointed at the first links, and Timer1 polls the frmshowgethtml buffers, parses contact fields
' from each finished page into DataGridView2, and queues the next link. The cursor sint_条数 and the
' last index sint_总条数 are shared by every path that advances through the list, so each finished
' page must advance the cursor exactly once. The grid can be sent to Excel through COM automation.
Imports Microsoft.Win32
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Management

Public Class frmmain
    Dim strhtml As String
    Dim STRURL As String
    ''' <summary>
    ''' Column index used when building rows in DataGridView1.
    ''' </summary>
    Dim slint_col As Integer
    ''' <summary>
    ''' Row index of the task row in DataGridView1; the task row is always row 0 after btn提交 runs.
    ''' </summary>
    Dim slint_row As Integer
    ''' <summary>
    ''' Next row to fill in DataGridView2. It must equal the index of the row just added by
    ''' 取得客户页详细资料, and it advances only after all fields are written.
    ''' </summary>
    Dim slint_row1 As Integer
    ''' <summary>
    ''' City(i) holds the comma-separated cities of Province(i), so both arrays must keep the same
    ''' index order; index 0 is the "all" entry.
    ''' </summary>
    Dim City(34) As String  '各省所属城市
    Dim Province(34) As String   '省
    Dim engine(10) As String   '引擎
    ''' <summary>
    ''' Set on the first link harvest so the helper forms are started only once; nothing shown sets
    ''' it back to False.
    ''' </summary>
    Dim Sbln_第一次 As Boolean
    ''' <summary>
    ''' Index of the last entry in list客户地址 (count minus one), so it is -1 when no links were found.
    ''' </summary>
    Dim sint_总条数 As Integer
    ''' <summary>
    ''' Shared cursor into list客户地址, advanced by Timer1_Tick and by web阿里客户_DocumentCompleted; the
    ''' helper forms are started at consecutive values of it.
    ''' </summary>
    Dim sint_条数 As Integer
    Dim lint_页次 As Integer
    Dim lint_总页数 As Integer
    ''' <summary>
    ''' Returns Nothing for an empty URL or after any download failure (a message box is shown
    ''' first). The text is decoded with the system ANSI code page.
    ''' </summary>
    Private Function GetSource(ByVal url As String) As String
        Dim lStr_text As String
        lStr_text = url
        If lStr_text = "" Then
            Exit Function
        End If

        If lStr_text.IndexOf("http://") = -1 Then
            lStr_text = "http://" & lStr_text
        End If

        Dim e As System.Net.WebClient
        Dim s As System.IO.StreamReader
        Dim ss As String

        Try
            e = New System.Net.WebClient
            s = New System.IO.StreamReader(e.OpenRead(lStr_text), System.Text.Encoding.Default)
            ss = s.ReadToEnd
            s.Close()
            GetSource = ss
        Catch ex As Exception
            MsgBox("未找到对应网站的信息！")
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Downloads the raw bytes and decodes them with the system ANSI code page. There is no
    ''' exception handling, so network errors reach the caller.
    ''' </summary>
    Private Function GetPageSource(ByVal URL As String) As String     '获取网页原码
        Dim wClient As New System.Net.WebClient
        Dim ByteSource() As Byte
        ByteSource = wClient.DownloadData(URL)
        wClient.Credentials = System.Net.CredentialCache.DefaultCredentials  '这句多数情况下可以不要
        GetPageSource = System.Text.Encoding.Default.GetString(ByteSource)
    End Function
    ''' <summary>
    ''' Always decodes as GB2312 whatever charset the server sends; any failure, including a
    ''' malformed URI, yields "".
    ''' </summary>
    Private Function GetSource1(ByVal url As String) As String
        Try
            Dim myRequest As System.Net.HttpWebRequest
            Dim myResponse As System.Net.HttpWebResponse
            Dim onSource As String
            Dim myUri As New System.Uri(url)
            myRequest = System.Net.WebRequest.Create(myUri)
            myRequest.Method = "GET"
            myResponse = myRequest.GetResponse()


            Dim myStreamReader As System.IO.StreamReader = New System.IO.StreamReader(myResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("GB2312"))
            onSource = myStreamReader.ReadToEnd()
            myResponse.Close()
            GetSource1 = onSource
        Catch ex As Exception
            GetSource1 = ""
            Exit Function
        End Try
    End Function

    Public Function GetWebHtml(ByVal Url As String, ByVal strEncoding As String) As String
        Dim MyWebHtml As String = ""
        Try
            Dim myRequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(Url)
            myRequest.Timeout = 30000
            myRequest.Headers.Set("Pragma", "no-cache")
            Dim myResponse As System.Net.HttpWebResponse = myRequest.GetResponse()
            Dim streamReceive As System.IO.Stream = myResponse.GetResponseStream
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(strEncoding)
            Dim streamReader As New System.IO.StreamReader(streamReceive, encoding)
            MyWebHtml = streamReader.ReadToEnd
            myResponse.Close()
            streamReader.Close()
            Return MyWebHtml
        Catch ex As Exception
            Return ""
        End Try


    End Function
    ''' <summary>
    ''' Sends a plain GET and always decodes the body as GB2312; the ContentType header only
    ''' describes the request. Returns "" on any failure.
    ''' </summary>
    Public Function getResponse(ByVal Url As String) As String
        Dim str1 As String
        Try
            Dim myHttpWeb As System.Net.HttpWebRequest = System.Net.WebRequest.Create(Url)
            myHttpWeb.ContentType = "text/html;charset=GB2312"

            Dim myHttpWebResponse As System.Net.HttpWebResponse = myHttpWeb.GetResponse
            Dim stream As System.IO.Stream = myHttpWebResponse.GetResponseStream
            Dim htmlstr As String = Nothing
            Dim reader As New System.IO.StreamReader(stream, System.Text.Encoding.GetEncoding("GB2312"))
            htmlstr = reader.ReadToEnd()
            myHttpWebResponse.Close()
            reader.Close()
            str1 = htmlstr
        Catch ex As Exception
            str1 = ""
        End Try

        Return str1
    End Function

    Public Function get_163(ByVal lstr_regexvalue As String) As String
        Dim lstr_url As String
        Dim lstr_result As String

        Dim regex1 As New Regex("http://[^\s]*blog.163.com/blog/")
        Dim match1 As Match = regex1.Match(lstr_regexvalue)
        Do While match1.Success
            lstr_url = Replace(match1.Value, "http://", "")
            lstr_url = Replace(lstr_url, ".blog.163.com/blog/", "")
            lstr_result = lstr_result & lstr_url & vbCrLf
            match1 = match1.NextMatch()
        Loop

        Return lstr_result
    End Function
    ''' <summary>
    ''' Reads the page count from text such as "共12页&lt;/span&gt;到", which gives 12. When several
    ''' matches exist the last one wins; with none the result is 0. CInt throws if the text between
    ''' the markers is not numeric.
    ''' </summary>
    Public Function get_alibabapage(ByVal lstr_regexvalue As String) As Integer
        Dim lstr_pagenum As String
        Dim lint_pagenum As Integer

        Dim regex1 As New Regex("共[^\s]*页</span>到")
        Dim match1 As Match = regex1.Match(lstr_regexvalue)
        Do While match1.Success
            lstr_pagenum = Replace(match1.Value, "共", "")
            lstr_pagenum = Replace(lstr_pagenum, "页</span>到", "")
            lint_pagenum = CInt(lstr_pagenum)
            match1 = match1.NextMatch()
        Loop

        Return lint_pagenum

    End Function
    Public Function get_alibaba(ByVal lstr_regexvalue As String) As String
        Dim lstr_url As String
        Dim lstr_result As String

        Dim regex1 As New Regex("http://[^\s]*cn.alibaba.com/""")
        Dim match1 As Match = regex1.Match(lstr_regexvalue)
        Do While match1.Success
            lstr_url = Replace(match1.Value, "http://", "")
            lstr_url = Replace(lstr_url, ".cn.alibaba.com/""", "")
            lstr_result = lstr_result & lstr_url & vbCrLf
            match1 = match1.NextMatch()
        Loop

        Return lstr_result
    End Function
    ''' <summary>
    ''' DocumentCompleted can fire for each frame; the ReadyState test ignores the events raised
    ''' while the page as a whole is still loading. The raw downloaded bytes are read through
    ''' DocumentStream using the document's declared encoding, not the rendered DOM.
    ''' </summary>
    Private Sub web阿里巴巴_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web阿里巴巴.DocumentCompleted
        If web阿里巴巴.ReadyState = WebBrowserReadyState.Complete Then
            Dim reader As New IO.StreamReader(web阿里巴巴.DocumentStream, System.Text.Encoding.GetEncoding(web阿里巴巴.Document.Encoding))
            Dim s1 As String = reader.ReadToEnd
            rtxt阿里巴巴.Text = s1
            ' UseVisualStyleBackColor doubles as a run flag. btn提交 sets it True so the loaded
            ' search page is only shown; btn全启动 sets it False so pages are harvested.
            If btn全启动.UseVisualStyleBackColor = False Then
                '处理s，并填入数据库
                取得客户页链接(s1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Init must run before the AddRange calls because the arrays are empty until it fills them.
    ''' Setting cbo省.SelectedIndex to 0 raises SelectedIndexChanged, which fills cbo市 from City(0).
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()

        cbo引擎.Items.AddRange(engine)
        cbo引擎.SelectedIndex = 0   '下拉列表默认第一项
        cbo省.Items.AddRange(Province)
        cbo省.SelectedIndex = 0
        cbo市.Text = "全部市"

        cbo经营模式.Items.Add("所有模式")
        cbo经营模式.Items.Add("生产加工")
        cbo经营模式.Items.Add("经销批发")
        cbo经营模式.Items.Add("诚招代理")
        cbo经营模式.Items.Add("商业服务")
        cbo经营模式.SelectedIndex = 0  '下拉列表默认第一项

        cbo会员等级.Items.Add("所有会员")
        cbo会员等级.Items.Add("个人会员")
        cbo会员等级.Items.Add("企业会员")
        cbo会员等级.Items.Add("免费会员")
        cbo会员等级.SelectedIndex = 0  '下拉列表默认第一项
        slint_col = 0
        slint_row = 0

        ' Stretches the grid and the browser to the form's right edge minus 30 pixels, only when
        ' the form is wider than the grid already is.
        If Me.Width > (DataGridView2.Left + DataGridView2.Width + 30) Then
            DataGridView2.Width = Me.Width - DataGridView2.Left - 30
            web阿里巴巴.Width = Me.Width - DataGridView2.Left - 30
        End If


        ' Registration check: the stored Encrypt value from the ini file must equal the cla3DES
        ' encryption of a disk signature. Each pass of the loop overwrites D, so the signature of
        ' the last disk WMI returns is used; with no disks D stays 0.
        Dim ini As CIniAccess = New CIniAccess
        Astr_Encrypt = ini.INIRead(Astr_system, "system", "Encrypt")
        Dim D As UInt32 = 0
        Dim RAM As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        For Each ram_car As ManagementObject In RAM.Get
            D = ram_car("signature")
        Next

        Dim des3 As New cla3DES
        If Astr_Encrypt <> des3.DES3Encrypt(D.ToString.Trim, Acst_通行密码) Then
            ' The trial marker is compared in Timer1_Tick, which stops collecting after 10
            ' records.
            Astr_Encrypt = "试用版"
            Me.Text = Me.Text & " - " & Astr_Encrypt
        Else
            Me.Text = Me.Text & " - " & "已注册"
        End If

        ' Clears the shared page buffers so Timer1 does not parse stale content as a finished
        ' page.
        frmshowgethtml = ""
        frmshowgethtml1 = ""
        frmshowgethtml2 = ""

    End Sub
    ''' <summary>
    ''' Fills the city, province and engine lookup tables used by the combo boxes.
    ''' </summary>
    Private Function Init() As Boolean
        '各省所属城市数据初始化
        City(0) = "全部市"
        City(1) = "东城,西城,崇文,宣武,朝阳,丰台,石景山,海淀,门头沟,房山,通州,顺义,昌平,大兴,平谷,怀柔,密云,延庆"
        City(2) = "黄浦,卢湾,徐汇,长宁,静安,普陀,闸北,虹口,杨浦,闵行,宝山,嘉定,浦东,金山,松江,青浦,南汇,奉贤,崇明"
        City(3) = "和平,东丽,河东,西青,河西,津南,南开,北辰,河北,武清,红挢,塘沽,汉沽,大港,宁河,静海,宝坻,蓟县"
        City(4) = "万州,涪陵,渝中,大渡口,江北,沙坪坝,九龙坡,南岸,北碚,万盛,双挢,渝北,巴南,黔江,长寿,綦江,潼南,铜梁,大足,荣昌,壁山,梁平,城口,丰都,垫江,武隆,忠县,开县,云阳,奉节,巫山,巫溪,石柱,秀山,酉阳,彭水,江津,合川,永川,南川"
        City(5) = "石家庄,邯郸,邢台,保定,张家口,承德,廊坊,唐山,秦皇岛,沧州,衡水"
        City(6) = "太原,大同,阳泉,长治,晋城,朔州,吕梁,忻州,晋中,临汾,运城"
        City(7) = "呼和浩特,包头,乌海,赤峰,呼伦贝尔盟,阿拉善盟,哲里木盟,兴安盟,乌兰察布盟,锡林郭勒盟,巴彦淖尔盟,伊克昭盟"
        City(8) = "沈阳,大连,鞍山,抚顺,本溪,丹东,锦州,营口,阜新,辽阳,盘锦,铁岭,朝阳,葫芦岛"
        City(9) = "长春,吉林,四平,辽源,通化,白山,松原,白城,延边"
        City(10) = "哈尔滨,齐齐哈尔,牡丹江,佳木斯,大庆,绥化,鹤岗,鸡西,黑河,双鸭山,伊春,七台河,大兴安岭"
        City(11) = "南京,镇江,苏州,南通,扬州,盐城,徐州,连云港,常州,无锡,宿迁,泰州,淮安"
        City(12) = "杭州,宁波,温州,嘉兴,湖州,绍兴,金华,衢州,舟山,台州,丽水"
        City(13) = "合肥,芜湖,蚌埠,马鞍山,淮北,铜陵,安庆,黄山,滁州,宿州,池州,淮南,巢湖,阜阳,六安,宣城,亳州"
        City(14) = "福州,厦门,莆田,三明,泉州,漳州,南平,龙岩,宁德"
        City(15) = "南昌市,景德镇,九江,鹰潭,萍乡,新馀,赣州,吉安,宜春,抚州,上饶"
        City(16) = "济南,青岛,淄博,枣庄,东营,烟台,潍坊,济宁,泰安,威海,日照,莱芜,临沂,德州,聊城,滨州,菏泽"
        City(17) = "郑州,开封,洛阳,平顶山,安阳,鹤壁,新乡,焦作,濮阳,许昌,漯河,三门峡,南阳,商丘,信阳,周口,驻马店,济源"
        City(18) = "武汉,宜昌,荆州,襄樊,黄石,荆门,黄冈,十堰,恩施,潜江,天门,仙桃,随州,咸宁,孝感,鄂州"
        City(19) = "长沙,常德,株洲,湘潭,衡阳,岳阳,邵阳,益阳,娄底,怀化,郴州,永州,湘西,张家界"
        City(20) = "广州,深圳,珠海,汕头,东莞,中山,佛山,韶关,江门,湛江,茂名,肇庆,惠州,梅州,汕尾,河源,阳江,清远,潮州,揭阳,云浮"
        City(21) = "南宁,柳州,桂林,梧州,北海,防城港,钦州,贵港,玉林,南宁地区,柳州地区,贺州,百色,河池"
        City(22) = "海口,三亚"
        City(23) = "成都,绵阳,德阳,自贡,攀枝花,广元,内江,乐山,南充,宜宾,广安,达川,雅安,眉山,甘孜,凉山,泸州"
        City(24) = "贵阳,六盘水,遵义,安顺,铜仁,黔西南,毕节,黔东南,黔南"
        City(25) = "昆明,大理,曲靖,玉溪,昭通,楚雄,红河,文山,思茅,西双版纳,保山,德宏,丽江,怒江,迪庆,临沧"
        City(26) = "拉萨,日喀则,山南,林芝,昌都,阿里,那曲"
        City(27) = "西安,宝鸡,咸阳,铜川,渭南,延安,榆林,汉中,安康,商洛"
        City(28) = "兰州,嘉峪关,金昌,白银,天水,酒泉,张掖,武威,定西,陇南,平凉,庆阳,临夏,甘南"
        City(29) = "银川,石嘴山,吴忠,固原"
        City(30) = "西宁,海东,海南,海北,黄南,玉树,果洛,海西"
        City(31) = "乌鲁木齐,石河子,克拉玛依,伊犁,巴音郭勒,昌吉,克孜勒苏柯尔克孜,博 尔塔拉,吐鲁番,哈密,喀什,和田,阿克苏"
        ' Indexes 32 and 33 are empty, so choosing those provinces leaves cbo市 with one empty
        ' item, because Split of an empty string returns a single empty element.
        City(32) = ""
        City(33) = ""
        City(34) = "台北,高雄,台中,台南,屏东,南投,云林,新竹,彰化,苗栗,嘉义,花莲,桃园,宜兰,基隆,台东,金门,马祖,澎湖"
        '省名
        Province(0) = "全部省"
        Province(1) = "北京"
        Province(2) = "上海"
        Province(3) = "天津"
        Province(4) = "重庆"
        Province(5) = "河北"
        Province(6) = "山西"
        Province(7) = "内蒙古"
        Province(8) = "辽宁"
        Province(9) = "吉林"
        Province(10) = "黑龙江"
        Province(11) = "江苏"
        Province(12) = "浙江"
        Province(13) = "安徽"
        Province(14) = "福建"
        Province(15) = "江西"
        Province(16) = "山东"
        Province(17) = "河南"
        Province(18) = "湖北"
        Province(19) = "湖南"
        Province(20) = "广东"
        Province(21) = "广西"
        Province(22) = "海南"
        Province(23) = "四川"
        Province(24) = "贵州"
        Province(25) = "云南"
        Province(26) = "西藏"
        Province(27) = "陕西"
        Province(28) = "甘肃"
        Province(29) = "宁夏"
        Province(30) = "青海"
        Province(31) = "新疆"
        Province(32) = "香港"
        Province(33) = "澳门"
        Province(34) = "台湾"

        '引擎名
        engine(0) = "阿里巴巴"
        engine(1) = "慧聪网"
        engine(2) = "中国制造网"
        engine(3) = "中国黄页网"
        engine(4) = "中国供应商"
        engine(5) = "中国商品网"
        engine(6) = "每日商务网"
        engine(7) = "中国厂商网"
        engine(8) = "网上广交会"
        engine(9) = "铭万网"
        engine(10) = "中国服务网"

    End Function
    ''' <summary>
    ''' Rebuilds b from the city list at a's selected index; this relies on a having been filled
    ''' from Province so the indexes line up. A selected index of -1 would throw.
    ''' </summary>
    Private Function GetCity(ByVal a As ComboBox, ByVal b As ComboBox) As Boolean
        b.Items.Clear()
        Dim i
        For Each i In Split(City(a.SelectedIndex), ",")
            b.Items.Add(i)
        Next

    End Function
    Private Sub cbo省_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo省.SelectedIndexChanged
        Me.GetCity(Me.cbo省, Me.cbo市)
    End Sub
    ''' <summary>
    ''' Resets DataGridView1 to a single task row: a green dot in column 0, an engine-keyword label
    ''' in column 1 and the search URL in column 3. 启动搜索 runs only while cell (0,0) holds that dot,
    ''' so it must be set before the call.
    ''' </summary>
    Private Sub btn提交_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn提交.Click
        DataGridView1.Rows.Clear()   '清空数据表
        slint_row = 0

        DataGridView1.Rows.Add()   '添加新行
        DataGridView1.Item(0, slint_row).Value = "●"
        DataGridView1.Item(0, slint_row).Style.ForeColor = Color.Green
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Item(0, slint_row).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Item(1, slint_row).Value = Me.cbo引擎.Text + "-" + Me.txt内容.Text
        DataGridView1.Item(2, slint_row).Value = ""
        DataGridView1.Item(3, slint_row).Value = 取得路径()
        slint_row = 1

        ' True makes web阿里巴巴_DocumentCompleted only display the search page rather than harvest
        ' it.
        btn全启动.UseVisualStyleBackColor = True

        Dim myurl As String = DataGridView1.Item(3, 0).Value

        DataGridView1.Item(0, 0).Value = "●"
        DataGridView1.Item(0, 0).Style.ForeColor = Color.Green

        list客户地址.Items.Clear()
        启动搜索(myurl)

    End Sub
    ''' <summary>
    ''' Only 阿里巴巴 builds a URL; every other engine returns "", which makes GetWebHtml return "", so
    ''' 取得客户页路径 does not navigate.
    ''' </summary>
    Private Function 取得路径() As String
        Select Case Me.cbo引擎.Text.Trim
            Case "阿里巴巴"
                Return 设计阿里巴巴搜索链接()
            Case "慧聪网"
                Return ""
            Case "中国制造网"
                Return ""
            Case "中国黄页网"
                Return ""
            Case "中国供应商"
                Return ""
            Case "中国商品网"
                Return ""
            Case "每日商务网"
                Return ""
            Case "中国厂商网"
                Return ""
            Case "网上广交会"
                Return ""
            Case "铭万网"
                Return ""
            Case "中国服务网"
                Return ""
            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' All user text is URL-encoded as GB2312. A city is added only when a province is chosen; a
    ''' selection that matches no Case leaves its part Nothing, which concatenates as empty.
    ''' </summary>
    Private Function 设计阿里巴巴搜索链接() As String
        Dim lstr_url, lstr_urlpre, lstr_keywords, lstr_city, lstr_province, lstr_biztype, lstr_memberlevel, lstr_beginpage As String
        lstr_urlpre = "http://search.china.alibaba.com/company/company_search.htm?showStyle=noimg"

        lstr_keywords = "&keywords=" + System.Web.HttpUtility.UrlEncode(Me.txt内容.Text.Trim, System.Text.Encoding.GetEncoding("GB2312"))

        If Me.cbo省.Text.Trim <> "全部省" And Me.cbo省.Text.Trim <> "" Then
            lstr_province = "&province=" + System.Web.HttpUtility.UrlEncode(Me.cbo省.Text.Trim, System.Text.Encoding.GetEncoding("GB2312"))
            If Me.cbo市.Text.Trim <> "全部市" And Me.cbo市.Text.Trim <> "" Then
                lstr_city = "&city=" + System.Web.HttpUtility.UrlEncode(Me.cbo市.Text.Trim, System.Text.Encoding.GetEncoding("GB2312"))
            End If
        End If

        If Me.cbo经营模式.Text.Trim <> "所有模式" And Me.cbo经营模式.Text.Trim <> "" Then
            Select Case Me.cbo经营模式.Text.Trim
                Case "生产加工"
                    lstr_biztype = "&biztype=1"
                Case "经销批发"
                    lstr_biztype = "&biztype=2"
                Case "诚招代理"
                    lstr_biztype = "&biztype=3"
                Case "商业服务"
                    lstr_biztype = "&biztype=4"
            End Select
        End If

        If Me.cbo会员等级.Text.Trim <> "所有会员" And Me.cbo会员等级.Text.Trim <> "" Then
            Select Case Me.cbo会员等级.Text.Trim
                Case "个人会员"
                    lstr_memberlevel = "&memberlevel=pm&pmType=person"
                Case "企业会员"
                    lstr_memberlevel = "&memberlevel=pm&pmType=enterprise"
                Case "免费会员"
                    lstr_memberlevel = "&memberlevel=free"
            End Select
        End If

        ' Example with keyword only, all defaults and start page 1: prefix &
        ' "&keywords=…&pageSize=70&filt=y&offset=3&n=y&beginPage=1".
        lstr_beginpage = "&beginPage=" + Me.txt起始页.Text.Trim
        If (lstr_beginpage + lstr_city + lstr_biztype + lstr_province + lstr_memberlevel).Trim = "" Then
            lstr_url = lstr_keywords
        Else
            lstr_url = lstr_keywords + lstr_province + lstr_city + lstr_biztype + lstr_memberlevel + "&pageSize=70&filt=y&offset=3&n=y" + lstr_beginpage
        End If

        Return lstr_urlpre & lstr_url

    End Function
    ''' <summary>
    ''' Needs web阿里巴巴 to have finished loading the search page. It clears the link list, switches
    ''' web阿里巴巴_DocumentCompleted into harvesting mode for later page loads, and harvests the page
    ''' already loaded.
    ''' </summary>
    Private Sub btn全启动_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn全启动.Click
        If web阿里巴巴.ReadyState = WebBrowserReadyState.Complete Then
            Dim myurl As String = DataGridView1.Item(3, 0).Value
            DataGridView1.Item(0, 0).Value = "●"
            DataGridView1.Item(0, 0).Style.ForeColor = Color.Green

            list客户地址.Items.Clear()
            btn全启动.UseVisualStyleBackColor = False

            Dim reader As New IO.StreamReader(web阿里巴巴.DocumentStream, System.Text.Encoding.GetEncoding(web阿里巴巴.Document.Encoding))
            Dim s1 As String = reader.ReadToEnd
            rtxt阿里巴巴.Text = s1

            If btn全启动.UseVisualStyleBackColor = False Then
                '处理s，并填入数据库
                取得客户页链接(s1)
            End If
        Else
            MsgBox("主页正在加载不能启动!请稍等.")
        End If



    End Sub
    ''' <summary>
    ''' Fetches the search page synchronously on the UI thread, so the form is unresponsive for up
    ''' to the 30-second request timeout.
    ''' </summary>
    Private Sub 启动搜索(ByVal myurl As String)

        If DataGridView1.Item(0, 0).Value = "●" Then
            Dim lstr_s1 As String
            rtxt阿里巴巴.Text = ""
            lstr_s1 = GetWebHtml(myurl, "GB2312").Trim
            取得客户页路径(lstr_s1)

        End If

    End Sub
    ''' <summary>
    ''' Reads the page count, then rewrites the beginPage parameter to the numeric start page: "01"
    ''' gives "&amp;beginPage=1", and a blank box turns "&amp;beginPage=" into "&amp;beginPage=0".
    ''' The actual page list is loaded by navigating web阿里巴巴, whose DocumentCompleted handler takes
    ''' over.
    ''' </summary>
    Private Sub 取得客户页路径(ByVal lstr_搜索结果 As String)
        If lstr_搜索结果 <> "" Then
            lint_总页数 = get_alibabapage(lstr_搜索结果)
            ' Val reads a blank or non-numeric start page as 0 instead of throwing.
            lint_页次 = Val(Me.txt起始页.Text.Trim)
            Dim lstr_url As String
            lstr_url = Replace(DataGridView1.Item(3, 0).Value, "&beginPage=" + Me.txt起始页.Text.Trim, "&beginPage=" + lint_页次.ToString)
            txt网址.Text = lstr_url
            web阿里巴巴.Navigate(lstr_url)
        End If
    End Sub
    Private Sub 取得客户页链接(ByVal lstr_搜索每页结果 As String)

        Dim lstr_url, lstr_urlpre As String

        Dim regex1 As New Regex("http://[^\s]*cn.alibaba.com""")
        Dim match1 As Match = regex1.Match(lstr_搜索每页结果)
        Do While match1.Success
            lstr_url = Replace(match1.Value, "http://", "")
            lstr_url = Replace(lstr_url, ".cn.alibaba.com""", "")
            lstr_urlpre = "http://" + lstr_url + ".cn.alibaba.com/page/contactinfo.htm"
            list客户地址.Items.Add(lstr_urlpre)
            match1 = match1.NextMatch()
        Loop

        ' With 5 links this is 4; with none it is -1, and the guards below then start no helper
        ' form. sint_条数 is not reset here, so a later harvest continues from the existing cursor.
        sint_总条数 = list客户地址.Items.Count - 1
        lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数

        If Sbln_第一次 = False Then
            Sbln_第一次 = True
            ' Val of the thread count decides how many workers start. Values above 3 still start
            ' only three. A worker whose index is past the last link is skipped.
            If Val(txt线程.Text) >= 1 Then
                ' AndAlso stops the item lookup when the cursor is past the last index. Example
                ' with 2 threads, 3 links and the cursor at 0: frmshow opens link 0, frmshow1
                ' opens link 1, and the cursor is left at 1.
                If sint_条数 <= sint_总条数 AndAlso list客户地址.Items.Item(sint_条数).ToString() <> "" Then
                    frmshow.Show()
                    frmshow.web阿里客户.Navigate(list客户地址.Items.Item(sint_条数).ToString())
                End If
            End If

            If Val(txt线程.Text) >= 2 Then
                sint_条数 = sint_条数 + 1
                If sint_条数 <= sint_总条数 AndAlso list客户地址.Items.Item(sint_条数).ToString() <> "" Then
                    frmshow1.Show()
                    frmshow1.web阿里客户.Navigate(list客户地址.Items.Item(sint_条数).ToString())
                End If
            End If

            If Val(txt线程.Text) >= 3 Then
                sint_条数 = sint_条数 + 1
                If sint_条数 <= sint_总条数 AndAlso list客户地址.Items.Item(sint_条数).ToString() <> "" Then
                    frmshow2.Show()
                    frmshow2.web阿里客户.Navigate(list客户地址.Items.Item(sint_条数).ToString())
                End If
            End If
            ' From here Timer1_Tick collects each helper's page and hands out the remaining links.
            Timer1.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Parses one contact page into a new DataGridView2 row; columns 2 and 4 are not filled.
    ''' Exceptions are shown in a message box, and slint_row1 is then not advanced.
    ''' </summary>
    Private Sub 取得客户页详细资料(ByVal lstr_搜索客户页结果 As String)
        Try
            Dim lstr_s1 As String
            DataGridView2.Rows.Add()   '添加新行
            DataGridView2.Item(0, slint_row1).Value = slint_row1 + 1

            ' InStr returns 0 when the header is absent and 1 when the page starts with it; both
            ' keep the whole page.
            If InStr(1, lstr_搜索客户页结果, "<div class=""m-header""><h3>联系方式</h3></div>") <= 1 Then
                lstr_s1 = lstr_搜索客户页结果
            Else
                ' Starting 5 characters after the first header, a second search finds the next
                ' header rather than the same one.
                lstr_s1 = Mid(lstr_搜索客户页结果, InStr(1, lstr_搜索客户页结果, "<div class=""m-header""><h3>联系方式</h3></div>") + 5)

                If InStr(1, lstr_s1, "<div class=""m-header""><h3>联系方式</h3></div>") > 1 Then
                    ' Example: first header at 100 and second at 400. lstr_s1 starts at 105, so
                    ' the second is at 296 within it, and Mid(text, 100, 296) covers 100 to 395,
                    ' stopping four characters before the second header.
                    lstr_s1 = Mid(lstr_搜索客户页结果, InStr(1, lstr_搜索客户页结果, "<div class=""m-header""><h3>联系方式</h3></div>"), InStr(1, lstr_s1, "<div class=""m-header""><h3>联系方式</h3></div>"))
                Else
                    lstr_s1 = Mid(lstr_搜索客户页结果, InStr(1, lstr_搜索客户页结果, "<div class=""m-header""><h3>联系方式</h3></div>") + 5)
                End If

            End If

            ' Removing all whitespace is why the patterns below contain joined tokens such as
            ' "<aclass=" and "membername""target=".
            lstr_s1 = lstr_s1.Replace("&nbsp;", "").Replace(vbLf, "").Replace(vbCr, "").Replace(vbCrLf, "").Replace(" ", "").Replace(vbTab, "").Replace(" ", "")
            Debug.Print(lstr_s1)

            ' getMystring returns the whole match including the label tags, and the Replace calls
            ' strip them, leaving only the value.
            DataGridView2.Item(1, slint_row1).Value = getMystring("<h4>(.*?)</h4>", lstr_s1).Replace("<h4>", "").Replace("</h4>", "")
            ' The trailing lazy (.*?) matches nothing, so the value ends at the first </a>.
            DataGridView2.Item(3, slint_row1).Value = getMystring("class=""membername""target=""_blank"">(.*?)</a>(.*?)", lstr_s1).Replace("class=""membername""target=""_blank"">", "").Replace("&nbsp;", "").Replace("</a>", "").Replace(" ", "")
            DataGridView2.Item(5, slint_row1).Value = getMystring("<dt>电话：</dt>(.*?)</dd>", lstr_s1).Replace("<dt>电话：</dt>", "").Replace("</dd>", "").Replace("<dd>", "").Replace(" ", "")
            ' When the mobile number is hidden, the page shows a placeholder link instead, and
            ' removing it leaves this cell empty.
            DataGridView2.Item(6, slint_row1).Value = getMystring("移动电话：</dt>(.*?)</dd>", lstr_s1).Replace("移动电话：", "").Replace("<aclass=""mobilephone""href=""javascript:void(0)""onmousedown=""returnaliclick(this,'?tracelog=wp_widget_contact_side_viewmobilephone')"">登录后可见</a>", "").Replace("</dt>", "").Replace("</dd>", "").Replace("<dd>", "").Replace(" ", "")

            DataGridView2.Item(7, slint_row1).Value = getMystring("传真：</dt>(.*?)</dd>", lstr_s1).Replace("传真：</dt>", "").Replace("</dd>", "").Replace("<dd>", "").Replace(" ", "")
            DataGridView2.Item(8, slint_row1).Value = getMystring("地址：</dt>(.*?)</dd>", lstr_s1).Replace("地址：</dt>", "").Replace("</dd>", "").Replace("<dd>", "").Replace(" ", "")
            slint_row1 = slint_row1 + 1
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try



    End Sub
    ''' <summary>
    ''' Removes CRLF from both pattern and text, matches once, and returns the trimmed matched text,
    ''' or "" when nothing matches. The lazy (.*?) in the callers' patterns stops at the first
    ''' closing tag.
    ''' </summary>
    Function getMystring(ByVal regstring As String, ByVal strhtml As String) As String
        Dim Match1 As Match
        Dim regex2 As New Regex(regstring.Replace(vbCrLf, ""), RegexOptions.Multiline)
        Match1 = regex2.Match(strhtml.Replace(vbCrLf, ""))
        getMystring = Match1.Value.Trim()
    End Function
    ''' <summary>
    ''' Single-browser path: parse the finished page, then advance the shared cursor and load the
    ''' next link. Stopping at sint_条数 &lt; sint_总条数 keeps the cursor from passing the last index.
    ''' </summary>
    Private Sub web阿里客户_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles web阿里客户.DocumentCompleted
        Try
            If web阿里客户.ReadyState = WebBrowserReadyState.Complete Then
                Dim reader As New IO.StreamReader(web阿里客户.DocumentStream, System.Text.Encoding.GetEncoding(web阿里客户.Document.Encoding))
                Dim s1 As String = reader.ReadToEnd
                rtxt阿里客户.Text = s1
                取得客户页详细资料(s1)

                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    If list客户地址.Items.Item(sint_条数).ToString() <> "" Then
                        web阿里客户.Navigate(list客户地址.Items.Item(sint_条数).ToString())
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The button caption, including its inner spaces, is the pause state, so the text compared
    ''' here must match the caption exactly.
    ''' </summary>
    Private Sub btn停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn停止.Click
        If btn停止.Text.Trim = "暂          停" Then
            Timer1.Enabled = False
            btn停止.Text = "继          续"
        Else
            Timer1.Enabled = True
            btn停止.Text = "暂          停"
        End If
    End Sub

    Private Sub btn导出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn导出.Click
        daochu(DataGridView2)
    End Sub
    ''' <summary>
    ''' Writes the grid's headers to row 1 and all cells from A2 in a single Range assignment from a
    ''' 2-D array. Returns False with a message when there are no rows. Excel is late-bound through
    ''' CreateObject, so if it cannot start the exception reaches the caller.
    ''' </summary>
    Public Function daochu(ByVal x As DataGridView) As Boolean

        If x.Rows.Count <= 0 Then
            MessageBox.Show("没有记录可以导出", "没有可以导出的项目", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Dim xlApp As Object, xlBook As Object
        Dim i As Integer  '列
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.workbooks.add
        '加上标题
        Dim x1 As Integer
        Dim x2 As Integer
        For i = 1 To x.Columns.Count
            xlBook.worksheets(1).cells(1, i) = x.Columns(i - 1).HeaderCell.Value
        Next

        Dim strd(x.Rows.Count - 1, x.Columns.Count - 1) As Object
        For x1 = 1 To x.Rows.Count
            For x2 = 1 To x.Columns.Count
                ' Empty cells become "" so the array holds no Nothing values.
                If x.Item(x2 - 1, x1 - 1).Value = Nothing Then
                    strd(x1 - 1, x2 - 1) = ""
                Else
                    ' The leading apostrophe makes Excel store the value as text, which keeps
                    ' leading zeros in phone and fax numbers.
                    strd(x1 - 1, x2 - 1) = "'" & x.Item(x2 - 1, x1 - 1).Value.ToString

                End If
            Next
        Next

        xlBook.worksheets(1).range("A2").Resize(x.Rows.Count, x.Columns.Count).Value = strd
        xlBook.worksheets(1).Cells.EntireColumn.AutoFit
        xlApp.visible = True  '显示表格文件
        xlBook = Nothing
        xlApp = Nothing
        Return True
    End Function

    Private Sub rtxt阿里巴巴_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxt阿里巴巴.TextChanged

    End Sub

    Private Sub btn进入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn进入.Click
        ' Opens the current search URL in Internet Explorer.
        System.Diagnostics.Process.Start("IEXPLORE.exe", txt网址.Text)
    End Sub

    Private Sub rtxt阿里客户_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxt阿里客户.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub rtxt阿里客户1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxt阿里客户1.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub rtxt阿里客户2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxt阿里客户2.TextChanged
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing shown recreates these browsers, so after this they can no longer navigate.
    ''' </summary>
    Private Sub btn释放内存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn释放内存.Click
        web阿里巴巴.Dispose()
        web阿里客户.Dispose()
    End Sub
    ''' <summary>
    ''' Timer1_Tick calls this every tick. A platform that cannot trim the working set throws
    ''' Win32Exception, which is passed over; any other failure shows a message box.
    ''' </summary>
    Private Sub ReduceMemory()
        Try
            Dim lng As IntPtr = New IntPtr(5)
            Process.GetCurrentProcess.MinWorkingSet = lng
            Process.GetCurrentProcess.MinWorkingSet = lng
        Catch ex As System.ComponentModel.Win32Exception
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmreset.Show()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://soft.downloads.example")

    End Sub

    ''' <summary>
    ''' Polls the shared page buffers filled by the helper forms and advances the shared cursor once
    ''' for each finished page.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            ' In trial mode collection stops once the cursor passes 10, for example at 11, and the
            ' main browser is resized to show the vendor page.
            If sint_条数 > 10 And Astr_Encrypt = "试用版" Then
                Timer1.Enabled = False
                web阿里巴巴.Navigate("http://www.vendor.example")
                MsgBox("未注册!只能搜索10条记录!请与领航者客服联系QQ:12345678 手机:13800000000 官方网站:www.vendor.example!")
                web阿里巴巴.Top = 9
                web阿里巴巴.Height = 683
                Exit Sub
            End If

            ReduceMemory()

            ' A non-empty buffer means helper slot 0 has finished a page. The buffer is cleared
            ' after parsing so the same page is not parsed twice. Sleep blocks the UI thread for 1
            ' s per finished slot, so a tick can take up to 5 s.
            If frmshowgethtml <> "" Then
                取得客户页详细资料(frmshowgethtml)
                frmshowgethtml = ""
                System.Threading.Thread.Sleep(1000)
                ' At the last index the cursor stays put and the helper gets no new link;
                ' otherwise the link is stored in frmlu and frmshow is shown again.
                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数
                    If list客户地址.Items.Item(sint_条数).ToString().Trim <> "" Then
                        frmlu = list客户地址.Items.Item(sint_条数).ToString().Trim
                        frmshow.Show()
                    End If
                End If
            End If
            ' Same handling for slot 1, using frmlu1 and frmshow1.
            If frmshowgethtml1 <> "" Then
                取得客户页详细资料(frmshowgethtml1)
                frmshowgethtml1 = ""
                System.Threading.Thread.Sleep(1000)
                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数
                    If list客户地址.Items.Item(sint_条数).ToString().Trim <> "" Then
                        frmlu1 = list客户地址.Items.Item(sint_条数).ToString().Trim
                        frmshow1.Show()
                    End If
                End If
            End If
            ' Same handling for slot 2, using frmlu2 and frmshow2.
            If frmshowgethtml2 <> "" Then
                取得客户页详细资料(frmshowgethtml2)
                frmshowgethtml2 = ""
                System.Threading.Thread.Sleep(1000)
                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数
                    If list客户地址.Items.Item(sint_条数).ToString().Trim <> "" Then
                        frmlu2 = list客户地址.Items.Item(sint_条数).ToString().Trim
                        frmshow2.Show()
                    End If
                End If
            End If

            ' Same handling for slot 3, using frmlu3 and frmshow3.
            If frmshowgethtml3 <> "" Then
                取得客户页详细资料(frmshowgethtml3)
                frmshowgethtml3 = ""
                System.Threading.Thread.Sleep(1000)
                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数
                    If list客户地址.Items.Item(sint_条数).ToString().Trim <> "" Then
                        frmlu3 = list客户地址.Items.Item(sint_条数).ToString().Trim
                        frmshow3.Show()
                    End If
                End If
            End If
            ' Same handling for slot 4, using frmlu4 and frmshow4.
            If frmshowgethtml4 <> "" Then
                取得客户页详细资料(frmshowgethtml4)
                frmshowgethtml4 = ""
                System.Threading.Thread.Sleep(1000)
                If sint_条数 < sint_总条数 Then
                    sint_条数 = sint_条数 + 1
                    lbl数量.Text = "当前:" & sint_条数 & " 总共:" & sint_总条数
                    If list客户地址.Items.Item(sint_条数).ToString().Trim <> "" Then
                        frmlu4 = list客户地址.Items.Item(sint_条数).ToString().Trim
                        frmshow4.Show()
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
