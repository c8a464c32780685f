Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.网页资源搜索.frmmain
        End Sub
    End Class
End Namespace
