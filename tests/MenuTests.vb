Imports Epsilon

''' <summary>The toolbar's and menus' other jobs, through Form7's own handlers.</summary>
Public Class MenuTests

    <Fact>
    Public Sub HomeNewWindowAndNewSession()
        BrowsingTests.WithBrowser(Sub(f, server)
                                      ' The home button loads the https home address, as the wait
                                      ' below requires.
                                      f.ToolStripButton7.PerformClick()
                                      UI.WaitFor(Function() f.ToolStripTextBox1.Text = "https://www.google.com/")
                                      ' OpenForms is read afresh on each call, so each use sees
                                      ' the windows open at that moment.
                                      Dim others As Func(Of Form7()) = Function() Application.OpenForms.OfType(Of Form7).Where(Function(w) w IsNot f).ToArray()
                                      f.NewWindowsToolStripMenuItem1.PerformClick()
                                      ' Single requires that New Window opened exactly one more
                                      ' Form7.
                                      Dim opened As Form7 = others().Single()
                                      Assert.True(opened.Visible)
                                      Assert.Equal(1, opened.TabControl1.Tabs.Count)
                                      opened.Dispose()
                                      ' New Session hides this window and leaves exactly one other
                                      ' Form7 visible, which is disposed so it does not outlive
                                      ' the test.
                                      f.NewSessionToolStripMenuItem.PerformClick()
                                      Assert.False(f.Visible)
                                      Assert.True(others().Single().Visible)
                                      others().Single().Dispose()
                                  End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesOpensTheUpdateSite()
        BrowsingTests.WithBrowser(Sub(f, server)
                                      f.CheckForUpdatesToolStripMenuItem.PerformClick()
                                      ' The update site's tab is named like any page, without its
                                      ' scheme.
                                      BrowsingTests.WaitForTab(f, "updates.example/")
                                  End Sub)
    End Sub

    <Fact>
    Public Sub ProxyGrabberListsAndSavesProxies()
        BrowsingTests.WithBrowser(Sub(f, server)
                                      ' Opened and closed twice before: each time reads the page anew.
                                      For i As Integer = 1 To 2
                                          ' Accessing My.Forms.Form17 after Dispose creates a new
                                          ' default instance. The third open is therefore a fresh
                                          ' form, which must read the proxy page again rather than
                                          ' reuse earlier results.
                                          f.ProxyGrabberToolStripMenuItem.PerformClick()
                                          Global.Epsilon.My.MyProject.Forms.Form17.Dispose()
                                      Next
                                      f.ProxyGrabberToolStripMenuItem.PerformClick()
                                      Dim grabber As Form17 = Global.Epsilon.My.MyProject.Forms.Form17
                                      Try
                                          Assert.Contains("proxy-ip-list.com/", server.Requests)
                                          Dim found As String() = grabber.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                                          ' The proxies appear as host:port in page order, and the
                                          ' same strings are expected back from the saved file.
                                          Assert.Equal({"127.0.0.2:8080", "127.0.0.3:3128", "127.0.0.4:10080"}, found)
                                          Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
                                          BrowsingTests.AnswerFileDialog(file)
                                          grabber.ButtonX1.PerformClick()
                                          ' Saving writes one list item per line, so ReadAllLines
                                          ' must give back the list exactly.
                                          Assert.Equal(found, IO.File.ReadAllLines(file))
                                          IO.File.Delete(file)

                                          Dim title As String = Nothing
                                          ' With the list emptied, ButtonX1 must show a message
                                          ' box titled "Error". The box is closed from inside the
                                          ' modal handler so the click can return.
                                          grabber.ListBox1.Items.Clear()
                                          UI.OnModal(Sub(box)
                                                         title = box.Text
                                                         box.Close()
                                                     End Sub)
                                          grabber.ButtonX1.PerformClick()
                                          Assert.Equal("Error", title)
                                      Finally
                                          grabber.Dispose()
                                      End Try
                                  End Sub)
    End Sub

    <Fact>
    Public Sub ClearCookiesAsksWindowsToClearOnlyTheCookies()
        ' A script named rundll32.exe, first on the PATH, records what the program asks of Windows.
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "epsilon-bin-" & Guid.NewGuid().ToString("N"))).FullName
        Dim record As String = IO.Path.Combine(folder, "arguments")
        ' The script echoes its arguments followed by a newline into the record file, so the
        ' newline marks a finished write.
        IO.File.WriteAllText(IO.Path.Combine(folder, "rundll32.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > " & record & vbLf)
        ' The script cannot run without the execute bit, and WaitForExit makes sure it is set
        ' before the PATH change.
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(folder, "rundll32.exe")).WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first makes a plain "rundll32.exe" resolve to the script rather than
        ' to any real program.
        Environment.SetEnvironmentVariable("PATH", folder & IO.Path.PathSeparator & path)
        Try
            UI.Run(Sub()
                       Using f As New Form7
                           f.ClearCookiesToolStripMenuItem.PerformClick()
                       End Using
                   End Sub)
            ' The script runs as a separate process, so the file may exist before its line is
            ' complete; the check waits for the trailing newline.
            UI.WaitFor(Function() IO.File.Exists(record) AndAlso IO.File.ReadAllText(record).EndsWith(vbLf))
            ' Trim removes that newline. Only the arguments for clearing cookies may be passed,
            ' not a broader clear.
            Assert.Equal("InetCpl.cpl,ClearMyTracksByProcess 2", IO.File.ReadAllText(record).Trim())
        Finally
            ' PATH is restored and the folder deleted even when an assertion fails, so later tests
            ' see the normal PATH.
            Environment.SetEnvironmentVariable("PATH", path)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub PrintScreenIsSavedAsJpeg()
        UI.Run(Sub()
                   Dim f As New Form7
                   f.Show()
                   Try
                       f.PrintScreenToolStripMenuItem1.PerformClick()
                       ' The capture covers the whole primary screen, not just the form.
                       Assert.Equal(Screen.PrimaryScreen.Bounds.Size, f.PictureBox1.Image.Size)
                       Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".jpeg")
                       BrowsingTests.AnswerFileDialog(file)
                       f.SavePrintScreenAsToolStripMenuItem.PerformClick()
                       ' Image.FromFile keeps the file locked until the image is disposed, so
                       ' Using ends before the file is deleted.
                       Using saved As Drawing.Image = Drawing.Image.FromFile(file)
                           ' RawFormat reflects the encoded content, so this checks that the file
                           ' really is JPEG, not merely named .jpeg.
                           Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg.Guid, saved.RawFormat.Guid)
                       End Using
                       IO.File.Delete(file)
                   Finally
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewModesToolbarsThemeAndConnection()
        UI.Run(Sub()
                   Dim f As New Form7
                   f.Show()
                   Try
                       f.FullScreenToolStripMenuItem.PerformClick()
                       Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
                       Assert.True(f.TopMost)
                       f.NormalModeToolStripMenuItem.PerformClick()
                       Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
                       Assert.False(f.TopMost)

                       ' Each toolbar item hides its strip; pressing Menu Bar a second time brings
                       ' the menu back.
                       f.StatusBarToolStripMenuItem1.PerformClick()
                       Assert.False(f.StatusStrip1.Visible)
                       f.NavigationToolbarToolStripMenuItem.PerformClick()
                       Assert.False(f.ToolStrip1.Visible)
                       f.MenuBarToolStripMenuItem2.PerformClick()
                       Assert.False(f.MenuStrip1.Visible)
                       f.MenuBarToolStripMenuItem2.PerformClick()
                       Assert.True(f.MenuStrip1.Visible)

                       Dim themed As Boolean = f.TabControl1.ThemeAware
                       f.ChangeThemeToolStripMenuItem1.PerformClick()
                       ' Only a change is required, so the test holds whichever theme state the
                       ' form starts in.
                       Assert.NotEqual(themed, f.TabControl1.ThemeAware)

                       Dim title As String = Nothing
                       UI.OnModal(Sub(box)
                                      title = box.Text
                                      box.Close()
                                  End Sub)
                       f.CheckConnectionToolStripMenuItem1.PerformClick()
                       ' Either title is accepted, so the test passes with or without a network
                       ' connection.
                       Assert.Contains(title, {"Connected", "Disconnect"})
                   Finally
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensThanksWhoseLinksOpenWindows()
        BrowsingTests.WithBrowser(Sub(f, server)
                                      Dim about As Form = Nothing
                                      UI.OnModal(Sub(dialog)
                                                     about = dialog
                                                     ' The version label must match the assembly's own
                                                     ' version number.
                                                     Assert.Equal("Version " & GetType(Form2).Assembly.GetName().Version.ToString(), CType(dialog, Form2).Label2.Text)
                                                     UI.ClickLink(CType(dialog, Form2).LinkLabel1)
                                                     dialog.Close()
                                                 End Sub)
                                      ' The modal handler clicks the dialog's link and closes it;
                                      ' that click must leave the thanks window shown.
                                      f.AboutGalbelorsBrowserToolStripMenuItem.PerformClick()
                                      Dim thanksWindow As thanks = Global.Epsilon.My.MyProject.Forms.thanks
                                      Assert.True(thanksWindow.Visible)
                                      UI.ClickLink(thanksWindow.LinkLabel1)
                                      ' The link in the thanks window opens exactly one new Form7,
                                      ' and its address bar must receive the link's address.
                                      Dim opened As Form7 = Application.OpenForms.OfType(Of Form7).Single(Function(w) w IsNot f)
                                      UI.WaitFor(Function() opened.ToolStripTextBox1.Text = "https://www.facebook.com/nolan.reyes.example")
                                      opened.Dispose()
                                      thanksWindow.Dispose()
                                  End Sub)
    End Sub

End Class
