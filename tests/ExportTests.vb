''' <summary>
''' Tests the main form's export and its enter button. Printed swaps Console.Out for a StringWriter
''' around one click and restores it in Finally, so a throwing click still leaves the console
''' intact. The browser test redirects file descriptor 1 instead. The program it launches inherits
''' the process's real standard output, which Console.SetOut never touches, so dup saves descriptor
''' 1 and dup2 points it at a temp file and back.
''' </summary>
Public Class ExportTests
    ''' <summary>
    ''' dup returns a second descriptor for the same file, which keeps the real standard output
    ''' reachable while descriptor 1 is pointed elsewhere.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Function dup(ByVal fd As Integer) As Integer
    End Function

    ''' <summary>
    ''' dup2 makes newfd refer to oldfd's file, closing whatever newfd referred to before.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Function dup2(ByVal oldfd As Integer, ByVal newfd As Integer) As Integer
    End Function

    ''' <summary>Clicks the button with the console captured, and returns what was printed.</summary>
    Private Shared Function Printed(ByVal button As Button) As String
        Dim saved As IO.TextWriter = Console.Out
        Dim output As New IO.StringWriter
        Console.SetOut(output)
        Try
            button.PerformClick()
        Finally
            Console.SetOut(saved)
        End Try
        ' The text is whatever was written to Console.Out during the click, including any sheet
        ' printed when the export makes the workbook visible.
        Return output.ToString()
    End Function

    <Fact>
    Public Sub ExportWritesTheHeaderAndEachRowAsText()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       ' Seven values fill the first seven columns; the header has fifteen, so
                       ' each row printed ends in eight empty fields.
                       main.DataGridView2.Rows.Add(1, "杭州丝路服装有限公司", Nothing, "王丽", Nothing, "0571-88000001", "13900000001")
                       main.DataGridView2.Rows.Add(2, "杭州天衣服装厂", Nothing, "李强", Nothing, "0571-88000002", "")
                       ' Splitting on both CRLF and LF keeps the check independent of the
                       ' platform's newline.
                       Dim lines As String() = Printed(main.btn导出).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                       ' Tabs become "|" for the comparison; row 2's empty mobile adds one more
                       ' empty field, giving nine trailing "|" instead of eight.
                       Assert.Equal({"序|单位名称|法人|联系人|职位|电话|手机|传真|地址|邮箱|邮编|主页|主营产品|公司简介|来路",
                                     "1|杭州丝路服装有限公司||王丽||0571-88000001|13900000001||||||||",
                                     "2|杭州天衣服装厂||李强||0571-88000002|||||||||"}, lines.Select(Function(l) l.Replace(vbTab, "|")))
                       Assert.Empty(Ui.Boxes)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportOfAnEmptyGridSaysSoAndStartsNoExcel()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       ' Nothing printed means no sheet was ever made visible.
                       Assert.Equal("", Printed(main.btn导出))
                       Assert.Equal({"没有记录可以导出"}, Ui.Boxes)
                   End Using
               End Sub)
    End Sub

    ''' <summary>The browser stand-in prints to the standard output it inherits, so that is a file here.</summary>
    <Fact>
    Public Sub EnterHandsTheAddressToTheBrowser()
        Dim stand As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/IEXPLORE/bin/Debug/net48/path"))
        Environment.SetEnvironmentVariable("PATH", stand & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim file As String = IO.Path.GetTempFileName()
        Ui.Run(Sub()
                   ' FileShare.ReadWrite lets File.ReadAllText open the file while this stream
                   ' still holds it for writing.
                   Using main As New frmmain, output As New IO.FileStream(file, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                       main.Show()
                       main.txt网址.Text = "http://search.china.alibaba.com/company/company_search.htm?keywords=&beginPage=1"
                       Dim saved As Integer = dup(1)
                       dup2(output.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
                       Try
                           main.btn进入.PerformClick()
                       Finally
                           ' Restored in Finally right after the click; a process started during
                           ' the click keeps the descriptor it inherited, so its later output
                           ' still reaches the file.
                           dup2(saved, 1)
                       End Try
                       Assert.True(Ui.WaitUntil(Function() IO.File.ReadAllText(file).Contains(main.txt网址.Text), 20))
                   End Using
               End Sub)
        ' Deleted only after the Using has closed the stream.
        IO.File.Delete(file)
    End Sub
End Class
