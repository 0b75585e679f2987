Imports System.Threading

''' <summary>
''' Runs the tests' window work on one thread, since Mono ties each window to the thread that made
''' it, and pumps that thread's messages while a test waits for a page or a dialog.
''' </summary>
Friend Module UI

    Private ReadOnly Queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each work As Action In Queue.GetConsumingEnumerable()
                                    work()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs body on the window thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim
            Queue.Add(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          finished.Set()
                      End Sub)
            finished.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Pumps messages until condition holds; fails after the time limit.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > limit Then Assert.Fail("timed out waiting")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Application.DoEvents()
    End Sub

    ''' <summary>When the next modal window opens, hands it to answer (which should close it). Disposing
    ''' the result stops the wait.</summary>
    Public Function OnModal(ByVal answer As Action(Of Form)) As IDisposable
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim poll As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim shown As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not known.Contains(f))
                                  If shown Is Nothing Then Return
                                  poll.Dispose()
                                  answer(shown)
                              End Sub
        poll.Start()
        Return poll
    End Function

    ''' <summary>Clicks the middle of control as the mouse does: the button messages go through the
    ''' window's message queue (Mono's internal XplatUI.PostMessage), not straight to its handler.</summary>
    Public Sub Click(ByVal control As Control)
        Dim message As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post As Reflection.MethodInfo = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static, Nothing, {GetType(IntPtr), message, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Dim where As New IntPtr((control.Height \ 2) << 16 Or (control.Width \ 2))
        post.Invoke(Nothing, {control.Handle, [Enum].ToObject(message, &H201), New IntPtr(1), where})
        post.Invoke(Nothing, {control.Handle, [Enum].ToObject(message, &H202), IntPtr.Zero, where})
    End Sub

    ''' <summary>Follows link as a left click does.</summary>
    Public Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0), MouseButtons.Left)})
    End Sub

    ''' <summary>The browser of the selected tab, as the program finds it.</summary>
    Public Function Page(ByVal tabs As DevComponents.DotNetBar.TabControl) As WebBrowser
        Return CType(tabs.SelectedTab.AttachedControl.Controls(0), WebBrowser)
    End Function

End Module
