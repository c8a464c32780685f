<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' forms on one thread, as the program's UI thread (Mono posts every callback to
''' the first thread that made a form), pumps its messages while waiting, closes the message boxes
''' that the program opens, and starts the site stand-in.
''' </summary>
Friend Module Ui
    ''' <summary>The texts of the message boxes closed during the current test.</summary>
    Friend ReadOnly Boxes As New List(Of String)

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly SiteStarted As New Lazy(Of Boolean)(
        Function()
            If Environment.GetEnvironmentVariable("http_proxy") Is Nothing Then Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:8118")
            site.Site.Start()
            Return True
        End Function)

    Sub New()
        Dim thread As New Threading.Thread(
            Sub()
                Dim closer As New Timer With {.Interval = 100}
                AddHandler closer.Tick,
                    Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList()
                            Boxes.Add(CStr(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                            box.Close()
                        Next
                    End Sub
                closer.Start()
                For Each action As Action In Work.GetConsumingEnumerable()
                    action()
                Next
            End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Sub Run(ByVal action As Action)
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Work.Add(Sub()
                     Boxes.Clear()
                     Try
                         action()
                     Catch ex As Exception
                         failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                     End Try
                     done.Set()
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Runs the action with the site stand-in listening and the proxy pointed at it.</summary>
    Sub RunWithSite(ByVal action As Action)
        Dim started As Boolean = SiteStarted.Value
        Run(action)
    End Sub

    ''' <summary>Pumps messages until the condition holds or the time is up; returns the condition.</summary>
    Function WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do Until condition() OrElse clock.Elapsed.TotalSeconds > seconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Pumps messages for the given time.</summary>
    Sub Pump(ByVal seconds As Double)
        WaitUntil(Function() False, seconds)
    End Sub
End Module
