''' <summary>
''' Tests the main form's search and harvest through its controls, as a user would. Search fills the
''' filters and presses submit, which both builds the address and starts loading it. StartHarvest
''' must come after web阿里巴巴 reports Complete, because pressing start earlier shows a wait message
''' and leaves Timer1 off. Rows reduces each grid row to selected columns joined by "|" so whole
''' rows compare as strings.
''' </summary>
Public Class HarvestTests
    ''' <summary>Shows the main window with the search filled in as a user would.</summary>
    Private Shared Function Search(ByVal engine As String, ByVal keywords As String, Optional ByVal province As String = "全部省", Optional ByVal city As String = "全部市",
                                   Optional ByVal mode As String = "所有模式", Optional ByVal level As String = "所有会员") As frmmain
        ' The caller owns the returned form and must dispose it, as every test does with Using.
        Dim main As New frmmain
        main.Show()
        main.cbo引擎.SelectedItem = engine
        main.txt内容.Text = keywords
        main.cbo省.SelectedItem = province
        main.cbo市.Text = city
        main.cbo经营模式.SelectedItem = mode
        main.cbo会员等级.SelectedItem = level
        main.btn提交.PerformClick()
        Return main
    End Function

    ''' <summary>Waits for the search page to load, as a user does, then presses 启动.</summary>
    Private Shared Sub StartHarvest(ByVal main As frmmain)
        ' This order is needed: StartBeforeThePageHasLoadedSaysToWait shows that starting too
        ' early only shows a message box.
        Assert.True(Ui.WaitUntil(Function() main.web阿里巴巴.ReadyState = WebBrowserReadyState.Complete))
        main.btn全启动.PerformClick()
    End Sub

    Private Shared Function Rows(ByVal main As frmmain) As List(Of String)
        ' Columns 1, 3, 5, 6, 7 and 8 are name, contact, phone, mobile, fax and address in the
        ' export header; Convert.ToString turns an empty cell's Nothing into "".
        Return main.DataGridView2.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join("|", {1, 3, 5, 6, 7, 8}.Select(Function(c) Convert.ToString(r.Cells(c).Value)))).ToList()
    End Function

    <Fact>
    Public Sub SubmitBuildsTheAddressFromTheFiltersAndLoadsIt()
        Ui.RunWithSite(Sub()
                           Using main As frmmain = Search("阿里巴巴", "服装", "浙江", "杭州", "生产加工", "企业会员")
                               Assert.Equal("阿里巴巴-服装", main.DataGridView1.Item(1, 0).Value)
                               ' Keywords and regions appear as percent-encoded GB2312 bytes, for
                               ' example 服装 as %b7%fe%d7%b0. The mode and level become biztype=1,
                               ' memberlevel=pm and pmType=enterprise, with pageSize=70 and
                               ' beginPage=1.
                               Assert.Equal("http://search.china.alibaba.com/company/company_search.htm?showStyle=noimg&keywords=%b7%fe%d7%b0&province=%d5%e3%bd%ad&city=%ba%bc%d6%dd&biztype=1&memberlevel=pm&pmType=enterprise&pageSize=70&filt=y&offset=3&n=y&beginPage=1", main.txt网址.Text)
                               Assert.Equal(main.txt网址.Text, main.DataGridView1.Item(3, 0).Value)
                               Assert.True(Ui.WaitUntil(Function() main.web阿里巴巴.ReadyState = WebBrowserReadyState.Complete))
                               Assert.Contains("href=""http://hzfz02.cn.alibaba.com""", main.rtxt阿里巴巴.Text)
                           End Using
                           Using main As frmmain = Search("慧聪网", "服装")
                               ' For this engine no address is built, and after pumping the
                               ' browser is still Uninitialized, so nothing was navigated.
                               Assert.Equal("", main.DataGridView1.Item(3, 0).Value)
                               Assert.Equal("", main.txt网址.Text)
                               Ui.Pump(1)
                               Assert.Equal(WebBrowserReadyState.Uninitialized, main.web阿里巴巴.ReadyState)
                           End Using
                           Using main As New frmmain
                               main.Show()
                               main.txt起始页.Text = ""
                               main.btn提交.PerformClick()
                               ' An empty start page yields beginPage=0, not 1.
                               Assert.EndsWith("&beginPage=0", main.txt网址.Text)
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub StartBeforeThePageHasLoadedSaysToWait()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       main.btn全启动.PerformClick()
                       Assert.Equal({"主页正在加载不能启动!请稍等."}, Ui.Boxes)
                       Assert.False(main.Timer1.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub HarvestFillsTheGridWithTheMatchingCompanies()
        Ui.RunWithSite(Sub()
                           Using main As frmmain = Search("阿里巴巴", "服装", "浙江", "杭州", "生产加工", "企业会员")
                               StartHarvest(main)
                               Assert.True(main.Timer1.Enabled)
                               Assert.True(Ui.WaitUntil(Function() main.DataGridView2.Rows.Count >= 3))
                               ' Pumping after the third row lets any extra row arrive before the
                               ' check; OrderBy removes the dependence on the order rows are
                               ' filled in.
                               Ui.Pump(3)
                               Assert.Equal({"杭州丝路服装有限公司|王丽|0571-88000001|13900000001|0571-88000101|杭州市西湖区文三路1号",
                                             "杭州天衣服装厂|李强|0571-88000002||0571-88000102|杭州市拱墅区湖墅南路2号",
                                             "杭州锦绣服装有限公司|赵敏|0571-88000003|13900000003|0571-88000103|杭州市萧山区市心路3号"}, Rows(main).OrderBy(Function(r) r))
                               Assert.Equal("当前:2 总共:2", main.lbl数量.Text)
                               Assert.Empty(Ui.Boxes)
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub HarvestWithFewerLinksThanWorkersTakesTheOneMatch()
        Ui.RunWithSite(Sub()
                           Using main As frmmain = Search("阿里巴巴", "机械")
                               StartHarvest(main)
                               Assert.True(Ui.WaitUntil(Function() main.DataGridView2.Rows.Count >= 1))
                               Ui.Pump(2)
                               ' Assert.Single also fails if the one match is added more than
                               ' once.
                               Assert.Equal("北京重工机械有限公司|马重|010-62000001|13600000001|010-62000101|北京市海淀区中关村大街15号", Assert.Single(Rows(main)))
                               Assert.Empty(Ui.Boxes)
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub TrialHarvestStopsAfterTenRecords()
        Ui.RunWithSite(Sub()
                           Using main As frmmain = Search("阿里巴巴", "服装")
                               StartHarvest(main)
                               Assert.True(Ui.WaitUntil(Function() Ui.Boxes.Count > 0, 60))
                               Assert.StartsWith("未注册!只能搜索10条记录!", Assert.Single(Ui.Boxes))
                               Assert.False(main.Timer1.Enabled)
                               Dim harvested As Integer = main.DataGridView2.Rows.Count
                               ' Up to two rows beyond the ten are allowed. The unchanged count
                               ' after pumping shows that harvesting stopped.
                               Assert.InRange(harvested, 10, 12)
                               Ui.Pump(3)
                               Assert.Equal(harvested, main.DataGridView2.Rows.Count)
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub PauseAndContinueSwitchTheTimerAndTheCaption()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       ' Timer1 is switched on directly, with no page loaded.
                       main.Timer1.Enabled = True
                       main.btn停止.PerformClick()
                       Assert.False(main.Timer1.Enabled)
                       ' The captions include their padding spaces and must match exactly.
                       Assert.Equal("继          续", main.btn停止.Text)
                       main.btn停止.PerformClick()
                       Assert.True(main.Timer1.Enabled)
                       Assert.Equal("暂          停", main.btn停止.Text)
                       ' Running the timer with no page loaded must raise no message box.
                       Ui.Pump(2.5)
                       Assert.Empty(Ui.Boxes)
                   End Using
               End Sub)
    End Sub
End Class
