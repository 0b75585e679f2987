Imports System.Reflection
Imports Epsilon

''' <summary>The browsing jobs through Form7's own handlers, with pages from a PageServer.</summary>
Public Class BrowsingTests

    Friend Shared Sub Enter(ByVal f As Form7, ByVal address As String, Optional ByVal keys As Keys = Keys.Enter)
        f.ToolStripTextBox1.Text = address
        ' OnKeyDown is protected and declared on ToolStripControlHost, so it is found there with
        ' NonPublic Or Instance and invoked by reflection on the text box. The KeyEventArgs then
        ' reach the same handlers a real key press would.
        GetType(ToolStripControlHost).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ToolStripTextBox1, {New KeyEventArgs(keys)})
    End Sub

    Friend Shared Sub WaitForTab(ByVal f As Form7, ByVal text As String)
        ' The condition is a lambda, so SelectedTab and its Text are read again at each evaluation
        ' rather than once. The match is exact: tab captions in these tests are the address
        ' without its scheme, such as "site.example/one".
        UI.WaitFor(Function() f.TabControl1.SelectedTab.Text = text)
    End Sub

    ''' <summary>Runs body on the default Form7 (the one the other windows read) with its home page loaded.</summary>
    Friend Shared Sub WithBrowser(ByVal body As Action(Of Form7, PageServer))
        ' The server is created before UI.Run and disposed only after it returns, so it lasts for
        ' the whole of body and the form's teardown.
        Using server As New PageServer
            UI.Run(Sub()
                       Dim f As Form7 = StartAndTabsTests.StartMainForm()
                       Try
                           ' Body starts only after the start-up load has named the tab. Otherwise
                           ' a caller's first navigation could race the home page load and its
                           ' WaitForTab could see a stale caption.
                           WaitForTab(f, "www.google.com/")
                           body(f, server)
                       Finally
                           ' Disposal sits in Finally, so a failing assertion in body still closes
                           ' this Form7 rather than leaving it open under the next test.
                           f.Dispose()
                       End Try
                   End Sub)
        End Using
    End Sub

    ''' <summary>Answers the next folder dialog with folder.</summary>
    Friend Shared Sub AnswerFolderDialog(ByVal folder As String)
        UI.OnModal(Sub(form)
                       ' The form passed in is not the FolderBrowserDialog itself; the dialog is
                       ' read from the form's private "owner" field by reflection. SelectedPath is
                       ' set before DialogResult OK closes the form, so the caller receives folder
                       ' as the user's choice. Callers register this before the PerformClick that
                       ' opens the dialog.
                       CType(form.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), FolderBrowserDialog).SelectedPath = folder
                       form.DialogResult = DialogResult.OK
                   End Sub)
    End Sub

    ''' <summary>Answers the next file dialog as a user would: the path as its file name, then Save or Open.</summary>
    Friend Shared Sub AnswerFileDialog(ByVal path As String)
        UI.OnModal(Sub(form)
                       ' The file name box is picked as the only ComboBox with DropDown style.
                       ' Single throws when there are none or several, so a changed dialog layout
                       ' fails at once instead of typing into the wrong box.
                       form.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                       ' Accepting either caption lets one helper answer both save and open
                       ' dialogs. Clicking the button, rather than setting DialogResult, makes the
                       ' dialog take the typed name as its own.
                       form.Controls.OfType(Of Button).Single(Function(c) c.Text = "Save" OrElse c.Text = "Open").PerformClick()
                   End Sub)
    End Sub

    ''' <summary>The folder holds img1.jpg ... img3.jpg (the test page's three images), each whole.</summary>
    Friend Shared Sub AssertSavedImages(ByVal folder As String)
        ' GetFiles returns names in no set order, so they are sorted before the comparison. The
        ' folder must hold exactly these three files; subfolders are not listed by GetFiles.
        Assert.Equal({"img1.jpg", "img2.jpg", "img3.jpg"}, IO.Directory.GetFiles(folder).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n))
        For Each file As String In IO.Directory.GetFiles(folder)
            ' Every file must equal PageServer.Png byte for byte whatever its .jpg name, so a
            ' cut-off or re-encoded save fails here.
            Assert.Equal(PageServer.Png, IO.File.ReadAllBytes(file))
        Next
    End Sub

    <Fact>
    Public Sub StartLoadsHomePageAndErrorPageIsRenamed()
        WithBrowser(Sub(f, server)
                        ' The caption drops the scheme while the address bar keeps it, as the next
                        ' assertion shows.
                        Assert.Equal("www.google.com/", f.Text)
                        Assert.Equal("http://www.google.com/", f.ToolStripTextBox1.Text)
                        Assert.Equal("Done", f.ToolStripStatusLabel1.Text)
                        ' A page the server does not have must end on the error page, whose title
                        ' becomes both the tab text and the form text.
                        Enter(f, "http://site.example/missing")
                        WaitForTab(f, "Epsilon cannot display the webpage")
                        Assert.Equal("Epsilon cannot display the webpage", f.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AddressBarGoBackForwardAndRefresh()
        WithBrowser(Sub(f, server)
                        Enter(f, "http://site.example/one")
                        WaitForTab(f, "site.example/one")
                        f.ToolStripTextBox1.Text = "site.example/two"
                        f.ToolStripButton8.PerformClick()
                        WaitForTab(f, "site.example/two")
                        Enter(f, "http://site", Keys.Enter Or Keys.Control)
                        WaitForTab(f, "site.com/")
                        ' Three loads have been made, so Back must be on; going back lands on the
                        ' second page and Forward returns to "site.com/".
                        Assert.True(f.ToolStripButton1.Enabled)
                        f.ToolStripButton1.PerformClick()
                        WaitForTab(f, "site.example/two")
                        Assert.True(f.ToolStripButton2.Enabled)
                        f.ForwardToolStripMenuItem.PerformClick()
                        WaitForTab(f, "site.com/")
                        ' Requests for the page are counted first, so the wait below proves that
                        ' ToolStripButton4 made a fresh request rather than showing a cached page.
                        Dim before As Integer = server.Requests.Where(Function(r) r = "site.com/").Count()
                        f.ToolStripButton4.PerformClick()
                        UI.WaitFor(Function() server.Requests.Where(Function(r) r = "site.com/").Count() > before)
                    End Sub)
    End Sub

    <Fact>
    Public Sub VisitIsRecordedAndBookmarked()
        WithBrowser(Sub(f, server)
                        Dim settings = Global.Epsilon.My.MySettings.Default
                        ' History and bookmark entries are written as title, two spaces, a bar, a
                        ' space, then the URL.
                        Dim entry As String = "site.example/slow  | http://site.example/slow"
                        Dim visits As Func(Of Integer) = Function() settings.Hi.Cast(Of String).Count(Function(h) h.EndsWith("| http://site.example/slow"))
                        Dim before As Integer = visits()
                        Dim marked As Integer = settings.Bookmarks.Cast(Of String).Count(Function(b) b = entry)
                        Enter(f, "http://site.example/slow")
                        WaitForTab(f, "site.example/slow")
                        Assert.Contains(entry, settings.Hi.Cast(Of String))
                        Dim icons As Integer = server.Requests.Where(Function(r) r = "site.example/favicon.ico").Count()
                        ' The message box's OK button is clicked. Mono refreshes the pages as the box opens and
                        ' closes: the page is fetched again, but that is no new visit.
                        UI.OnModal(Sub(box) UI.Click(box.Controls.OfType(Of Button).Single()))
                        f.BookmarkThisPageToolStripMenuItem.PerformClick()
                        ' Reload reads the stored settings back, so the next assertion checks what
                        ' the bookmark handler saved, not only its in-memory list.
                        settings.Reload()
                        Assert.Equal(marked + 1, settings.Bookmarks.Cast(Of String).Count(Function(b) b = entry))
                        ' The message box causes a second fetch. After it the test lets one more
                        ' second pass, then requires exactly one new history entry and no new
                        ' favicon request.
                        UI.WaitFor(Function() server.Requests.Where(Function(r) r = "site.example/slow").Count() > 1)
                        Dim settled As Date = Date.Now.AddSeconds(1)
                        UI.WaitFor(Function() Date.Now > settled)
                        Assert.Equal(before + 1, visits())
                        Assert.Equal(icons, server.Requests.Where(Function(r) r = "site.example/favicon.ico").Count())
                    End Sub)
    End Sub

    <Fact>
    Public Sub PagesAndTabsOfOneSiteLoadInARowWithTheirFavicon()
        WithBrowser(Sub(f, server)
                        For Each page As String In {"one", "two", "three"}
                            Enter(f, "http://site.example/" & page)
                            WaitForTab(f, "site.example/" & page)
                            Assert.Equal("http://site.example/" & page, f.ToolStripTextBox1.Text)
                        Next
                        ' The site's favicon is 2×2, so both the tab image and ToolStripButton11
                        ' must now show it rather than a default icon.
                        Assert.Equal(New Drawing.Size(2, 2), f.TabControl1.SelectedTab.Image.Size)
                        Assert.Equal(New Drawing.Size(2, 2), f.ToolStripButton11.Image.Size)

                        ' Each switch between two tabs of the site reads its favicon again, without a wait.
                        f.ToolStripButton5.PerformClick()
                        Enter(f, "http://site.example/four")
                        WaitForTab(f, "site.example/four")
                        ' Each switch asserts the address bar straight away with no wait, so the
                        ' bar must update during the switch itself. The stopwatch bounds all four
                        ' switches to 20 seconds.
                        Dim watch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                        For Each index As Integer In {0, 1, 0, 1}
                            ' Tab 0 last showed "three" and tab 1 holds "four", which was loaded
                            ' after ToolStripButton5.
                            f.TabControl1.SelectedTab = f.TabControl1.Tabs(index)
                            Assert.Equal("http://site.example/" & If(index = 0, "three", "four"), f.ToolStripTextBox1.Text)
                        Next
                        Assert.InRange(watch.Elapsed.TotalSeconds, 0, 20)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SearchItemsSearchForTheQuery()
        WithBrowser(Sub(f, server)
                        f.ToolStripTextBox2.Text = "cats"
                        f.GoogleToolStripMenuItem.PerformClick()
                        ' Each search item uses the query in ToolStripTextBox2, and each engine's
                        ' address builds its own query string from it.
                        WaitForTab(f, "www.google.com/search?q=cats")
                        f.YahooToolStripMenuItem.PerformClick()
                        WaitForTab(f, "www.search.yahoo.com/search?p=cats")
                        f.BingToolStripMenuItem.PerformClick()
                        WaitForTab(f, "www.bing.com/search?q=cats")
                        f.WikipediaToolStripMenuItem.PerformClick()
                        WaitForTab(f, "www.en.wikipedia.org/wiki/Special:Search?search=cats")
                    End Sub)
    End Sub

    <Fact>
    Public Sub SourceLinksAndLinksInNewTabs()
        WithBrowser(Sub(f, server)
                        Dim windows = Global.Epsilon.My.MyProject.Forms
                        Enter(f, "http://site.example/page")
                        WaitForTab(f, "site.example/page")
                        f.ViewPageSourceToolStripMenuItem1.PerformClick()
                        ' The source window is Form14's default instance, and it is disposed so
                        ' that later uses get a new one.
                        Assert.Contains("<title>site.example/page</title>", windows.Form14.RichTextBoxEx1.Text)
                        Assert.Equal("  Source Of site.example/page", windows.Form14.Text)
                        windows.Form14.Dispose()
                        f.GetAllLinksToolStripMenuItem.PerformClick()
                        ' Only the page's two links are listed, in page order.
                        Assert.Equal({"http://site.example/next", "http://site.example/popup"}, windows.Form1.ListBox1.Items.Cast(Of String))
                        windows.Form1.Dispose()

                        ' A link that asks for a new window opens in a new tab.
                        Dim click As Action(Of String) = Sub(text) UI.ClickLink(FindLink(UI.Page(f.TabControl1), text))
                        click("popup")
                        ' The count is checked right after the click, so the tab is added
                        ' synchronously. It starts with no history, so Back is off.
                        Assert.Equal(2, f.TabControl1.Tabs.Count)
                        WaitForTab(f, "site.example/popup")
                        Assert.False(f.ToolStripButton1.Enabled)

                        ' In that tab too, a visit goes into the history, Back comes on, and a popup opens a tab.
                        click("next")
                        WaitForTab(f, "site.example/next")
                        Assert.Contains("site.example/next  | http://site.example/next", Global.Epsilon.My.MySettings.Default.Hi.Cast(Of String))
                        Assert.True(f.ToolStripButton1.Enabled)
                        click("popup")
                        Assert.Equal(3, f.TabControl1.Tabs.Count)
                        WaitForTab(f, "site.example/popup")

                        ' Switching back shows the first tab's title and address; its link opens in another tab.
                        f.TabControl1.SelectedTab = f.TabControl1.Tabs(0)
                        Assert.Equal("http://site.example/page", f.ToolStripTextBox1.Text)
                        ' After a switch, the form caption gains a " | " suffix, unlike the bare
                        ' title shown at start-up.
                        Assert.Equal("site.example/page | Epsilon", f.Text)
                        f.OpenLinkInNewTabToolStripMenuItem.PerformClick()
                        Assert.Equal(4, f.TabControl1.Tabs.Count)
                        WaitForTab(f, "site.example/popup")
                    End Sub)
    End Sub

    ''' <summary>
    ''' Depth-first search through the nested controls, returning the first LinkLabel whose Text
    ''' matches in Controls order, or Nothing when none does.
    ''' </summary>
    Private Shared Function FindLink(ByVal parent As Control, ByVal text As String) As LinkLabel
        For Each c As Control In parent.Controls
            If TypeOf c Is LinkLabel AndAlso c.Text = text Then Return c
            Dim inner As LinkLabel = FindLink(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SaveImagesAndOpenFile()
        WithBrowser(Sub(f, server)
                        ' A Guid in the folder name keeps concurrent or repeated runs from sharing
                        ' files.
                        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "epsilon-images-" & Guid.NewGuid().ToString("N"))
                        IO.Directory.CreateDirectory(folder)
                        Enter(f, "http://site.example/pictures/")
                        WaitForTab(f, "site.example/pictures/")
                        AnswerFolderDialog(folder)
                        f.SaveImagesToolStripMenuItem.PerformClick()
                        AssertSavedImages(folder)
                        ' The request for two.png shows the images were fetched from the server,
                        ' while the saved names are renumbered img1 to img3.
                        Assert.Contains("site.example/pictures/two.png", server.Requests)
                        ' The page menu's "Save all images from this webpage" numbers them the same way.
                        Dim second As String = IO.Directory.CreateDirectory(IO.Path.Combine(folder, "all")).FullName
                        AnswerFolderDialog(second)
                        f.SaveAllImagesToolStripMenuItem.PerformClick()
                        AssertSavedImages(second)

                        Dim file As String = IO.Path.Combine(folder, "local.html")
                        IO.File.WriteAllText(file, "<html><head><title>Local file</title></head><body>here</body></html>")
                        AnswerFileDialog(file)
                        ' Opening the local file must show its title on the tab, just as a fetched
                        ' page does.
                        f.OpenFileToolStripMenuItem.PerformClick()
                        WaitForTab(f, "Local file")
                        IO.Directory.Delete(folder, True)
                    End Sub)
    End Sub

End Class
