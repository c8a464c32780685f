''' <summary>
''' Drives the main form and the registration dialog on the shared UI thread through Ui.Run, which
''' rethrows any failed assertion on the test thread. The form tests check the lists filled at
''' start, that the city list follows the chosen province, and that a bad serial is refused. Each
''' form test creates and disposes its own frmmain. A second class checks CIniAccess reads and
''' writes against temporary files built by hand, so each result depends only on the text written
''' before the call.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartFillsTheListsAndMarksTheTrial()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       Assert.Equal(11, main.cbo引擎.Items.Count)
                       Assert.Equal("阿里巴巴", main.cbo引擎.Text)
                       Assert.Equal(35, main.cbo省.Items.Count)
                       Assert.Equal(New Object() {"全部市"}, main.cbo市.Items.Cast(Of Object).ToArray())
                       Assert.Equal(New Object() {"所有模式", "生产加工", "经销批发", "诚招代理", "商业服务"}, main.cbo经营模式.Items.Cast(Of Object).ToArray())
                       Assert.Equal(4, main.cbo会员等级.Items.Count)
                       Assert.EndsWith(" - 试用版", main.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAProvinceListsItsCities()
        Ui.Run(Sub()
                   Using main As New frmmain
                       main.Show()
                       main.cbo省.SelectedIndex = main.cbo省.Items.IndexOf("浙江")
                       Assert.Equal("杭州,宁波,温州,嘉兴,湖州,绍兴,金华,衢州,舟山,台州,丽水", String.Join(",", main.cbo市.Items.Cast(Of String)))
                       main.cbo省.SelectedIndex = main.cbo省.Items.IndexOf("台湾")
                       Assert.Equal("台北", main.cbo市.Items(0))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterShowsTheMachineCodeAndRefusesAWrongSerial()
        Ui.Run(Sub()
                   ' With the file deleted first, the later check that it still does not exist
                   ' shows that a wrong serial wrote nothing.
                   IO.File.Delete(Astr_system)
                   Using main As New frmmain
                       main.Show()
                       main.Button1.PerformClick()
                       ' This reads the default instance, which is the same form that Button1
                       ' showed, so its fields reflect that click.
                       Dim dialog As frmreset = Global.网页资源搜索.My.MyProject.Forms.frmreset
                       Assert.True(dialog.Visible)
                       Assert.Matches("^\d+$", dialog.txt机器码.Text)
                       dialog.txt注册码.Text = "not-a-serial"
                       dialog.btn注册.PerformClick()
                       ' Ui.Boxes holds only the texts of message boxes closed during this Run, so
                       ' Single also proves exactly one box appeared.
                       Assert.StartsWith("注册码不正确", Assert.Single(Ui.Boxes))
                       Assert.False(IO.File.Exists(Astr_system))
                       dialog.btn取消.PerformClick()
                       ' Cancel must dispose the dialog, not just hide it.
                       Assert.True(dialog.IsDisposed)
                   End Using
               End Sub)
    End Sub
End Class

Public Class CIniAccessTests
    <Fact>
    Public Sub MissingFileSectionOrKeyReadsEmpty()
        Dim ini As New CIniAccess
        Dim path As String = IO.Path.GetTempFileName()
        ' Deleting the new temporary file leaves an unused path for the no-file case, before the
        ' no-section and no-key cases.
        IO.File.Delete(path)
        Assert.Equal("", ini.INIRead(path, "system", "Encrypt"))
        IO.File.WriteAllText(path, "[other]" & vbCrLf & "Encrypt=x" & vbCrLf)
        Assert.Equal("", ini.INIRead(path, "system", "Encrypt"))
        IO.File.AppendAllText(path, "[system]" & vbCrLf & "Other=y" & vbCrLf)
        Assert.Equal("", ini.INIRead(path, "system", "Encrypt"))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub WriteAddsTheKeyToItsSectionThenReplacesIt()
        Dim ini As New CIniAccess
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, "[system]" & vbCrLf & "Other=y" & vbCrLf & "[next]" & vbCrLf & "Encrypt=z" & vbCrLf)
        ini.INIWrite(path, "system", "Encrypt", "first")
        ini.INIWrite(path, "system", "Encrypt", "second")
        ini.INIWrite(path, "new", "Key", "v")
        ' The first write appends the key at the end of its own section, before [next], and the
        ' second write replaces it in place. A new section goes at the end of the file, and the
        ' same key under [next] stays untouched.
        Assert.Equal(New String() {"[system]", "Other=y", "Encrypt=second", "[next]", "Encrypt=z", "[new]", "Key=v"}, IO.File.ReadAllLines(path))
        Assert.Equal("second", ini.INIRead(path, "system", "Encrypt"))
        IO.File.Delete(path)
    End Sub
End Class
