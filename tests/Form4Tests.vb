Imports System.Reflection
Imports Epsilon
Imports Epsilon.My

''' <summary>Form4, the proxy window, opened as the program opens it: Form7's Tools > Proxy.</summary>
Public Class Form4Tests

    ''' <summary>Tools > Proxy on main, answering Form5 with host and port.</summary>
    Private Shared Function OpenForm4(ByVal main As Form7) As Form4
        UI.OnModal(Sub(f) AnswerProxy(f, "127.0.0.1", "8080"))
        main.ProxyToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Form4
    End Function

    Private Shared Sub AnswerProxy(ByVal f As Form, ByVal host As String, ByVal port As String)
        CType(f, Form5).TextBox1.Text = host
        CType(f, Form5).TextBox2.Text = port
        CType(f, Form5).Button1.PerformClick()
    End Sub

    ''' <summary>Types url into the address bar and presses Enter (unless typed is False), then waits for the page.</summary>
    Private Shared Sub Go(ByVal f4 As Form4, ByVal url As String, ByVal title As String, Optional ByVal typed As Boolean = True)
        If typed Then
            f4.ToolStripTextBox1.Text = url
            GetType(ToolStripControlHost).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f4.ToolStripTextBox1, {New KeyEventArgs(Keys.Enter)})
        End If
        UI.WaitFor(Function() f4.ToolStripTextBox1.Text = url AndAlso UI.Page(f4.TabControl1).DocumentTitle = title)
    End Sub

    ''' <summary>Runs body on a Form4 opened from a new Form7; then closes both and restores history and bookmarks.</summary>
    Private Shared Sub WithForm4(ByVal body As Action(Of Form4, String))
        Dim settings = MySettings.Default
        Dim history As String() = settings.Hi.Cast(Of String).ToArray()
        Dim marks As String() = settings.Bookmarks.Cast(Of String).ToArray()
        Dim root As String = "http://site.example/"
        Using server As New PageServer
            UI.Run(Sub()
                       Dim main As New Form7
                       main.Show()
                       Dim f4 As Form4 = Nothing
                       Try
                           f4 = OpenForm4(main)
                           Assert.True(f4.Visible)
                           Assert.False(main.Visible)
                           Assert.Equal(1, f4.TabControl1.Tabs.Count)
                           Assert.Same(UI.Page(f4.TabControl1), f4.brws)
                           body(f4, root)
                       Finally
                           If f4 IsNot Nothing Then f4.Dispose()
                           main.Dispose()
                           settings.Hi.Clear()
                           settings.Hi.AddRange(history)
                           settings.Bookmarks.Clear()
                           settings.Bookmarks.AddRange(marks)
                           settings.Save()
                       End Try
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NavigateBackForwardHistoryBookmarkSourceAndStatusBar()
        WithForm4(
            Sub(f4, root)
                Dim settings = MySettings.Default
                Go(f4, root & "a", "site.example/a")
                Go(f4, root & "b", "site.example/b")
                Assert.Contains("site.example/a  | " & root & "a", settings.Hi.Cast(Of String))
                Assert.Contains("site.example/b  | " & root & "b", settings.Hi.Cast(Of String))
                Assert.True(f4.ToolStripButton1.Enabled)

                ' Back and Forward from the tab strip's menu.
                f4.BackToolStripMenuItem.PerformClick()
                Go(f4, root & "a", "site.example/a", False)
                Assert.True(f4.ToolStripButton2.Enabled)
                f4.ForwardToolStripMenuItem1.PerformClick()
                Go(f4, root & "b", "site.example/b", False)

                ' Bookmarks > Bookmark This Page, which says so in a message box.
                Dim told As Boolean = False
                UI.OnModal(Sub(box)
                               told = True
                               box.Close()
                           End Sub)
                f4.BookmarkThisPageToolStripMenuItem.PerformClick()
                Assert.True(told)
                Assert.Contains("site.example/b  | " & root & "b", settings.Bookmarks.Cast(Of String))

                ' File > Save Images saves each of the page's images.
                Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "epsilon-f4-" & Guid.NewGuid().ToString("N"))).FullName
                BrowsingTests.AnswerFolderDialog(folder)
                f4.SaveImagesToolStripMenuItem.PerformClick()
                BrowsingTests.AssertSavedImages(folder)
                IO.Directory.Delete(folder, True)

                ' View > View Page Source shows Form16 with the page's source.
                f4.ViewPageSourceToolStripMenuItem1.PerformClick()
                Using source As Form16 = MyProject.Forms.Form16
                    Assert.True(source.Visible)
                    Assert.Equal("  Source Of site.example/b", source.Text)
                    Assert.Contains("<title>site.example/b</title>", source.RichTextBoxEx1.Text)
                End Using

                ' View > Toolbars > Status Bar hides and shows the status bar.
                f4.StatusBarToolStripMenuItem1.PerformClick()
                Assert.False(f4.StatusBarToolStripMenuItem1.Checked)
                Assert.False(f4.StatusStrip1.Visible)
                f4.StatusBarToolStripMenuItem1.PerformClick()
                Assert.True(f4.StatusStrip1.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewAndClosedTabsAndProxyDialog()
        WithForm4(
            Sub(f4, root)
                Go(f4, root & "a", "site.example/a")
                Dim first As WebBrowser = UI.Page(f4.TabControl1)

                ' File > New Tab and the tab strip's New Tab; brws follows the selected tab.
                f4.NewTabToolStripMenuItem1.PerformClick()
                Assert.Equal(2, f4.TabControl1.Tabs.Count)
                Assert.Equal("about:blank", f4.ToolStripTextBox1.Text)
                Assert.Same(UI.Page(f4.TabControl1), f4.brws)
                ' Its pages go into the history too.
                Go(f4, root & "c", "site.example/c")
                Assert.Contains("site.example/c  | " & root & "c", MySettings.Default.Hi.Cast(Of String))
                f4.NewTabToolStripMenuItem.PerformClick()
                Assert.Equal(3, f4.TabControl1.Tabs.Count)

                ' Close Tab from the tab strip's menu, then the second tab's own close button.
                Dim closed As Control = f4.TabControl1.SelectedTab.AttachedControl
                f4.CloseTabToolStripMenuItem.PerformClick()
                Assert.Equal(2, f4.TabControl1.Tabs.Count)
                Assert.True(closed.IsDisposed)
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f4.TabControl1, {New MouseEventArgs(MouseButtons.Left, 1, 388, 14, 0)})
                Assert.Equal(1, f4.TabControl1.Tabs.Count)

                ' The first tab is in front again, with its address and browser.
                Assert.Same(first, UI.Page(f4.TabControl1))
                Assert.Same(first, f4.brws)
                Assert.Equal(root & "a", f4.ToolStripTextBox1.Text)

                ' Tools > Proxy asks for the proxy again.
                UI.OnModal(Sub(f) AnswerProxy(f, "127.0.0.2", "3128"))
                f4.EnabledProxyToolStripMenuItem.PerformClick()
                Assert.Equal("127.0.0.2", MyProject.Forms.Form5.TextBox1.Text)
                Assert.Equal("3128", MyProject.Forms.Form5.TextBox2.Text)

                ' Once the last tab is closed, Close Tab has nothing left to close.
                f4.ToolStripButton6.PerformClick()
                Assert.Empty(f4.TabControl1.Tabs)
                f4.ToolStripButton6.PerformClick()
                f4.CloseTabToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

End Class
