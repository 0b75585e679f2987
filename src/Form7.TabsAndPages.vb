' Event handlers for the tabbed browser window. Each tab is a DotNetBar tab whose panel holds one
' docked WebBrowser at Controls(0), and nearly every handler reaches the current page through
' TabControl1.SelectedTab.AttachedControl.Controls(0). Tabs created here get ContextMenuStrip2
' instead of the browser's own menu, have script errors suppressed, and are wired to the Loading
' and Done handlers, which update the progress bar, status label, address box, captions and
' favicon. The Wb field is pointed at the front tab's browser whenever the selection changes, so
' its Navigated and NewWindow handlers record history, set Back and Forward, and turn pop-up
' windows into new tabs for that tab. History and bookmarks are kept in My.Settings collections as
' "title  | url" strings and saved right after each change.
Imports System.Net
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Private Sub ShowBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowBookmarksToolStripMenuItem.Click
        ' Bookmarksvb is used through its default instance, so repeated clicks reuse that one
        ' instance instead of creating another window.
        Bookmarksvb.Show()
    End Sub

    Private Sub ShowAllHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllHistoryToolStripMenuItem.Click
        Form11.Show()
    End Sub

    Private Sub ClearAllBrowsingHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllBrowsingHistoryToolStripMenuItem.Click
        ' History entries live in the My.Settings.Hi collection. The history window's list is
        ' emptied as well so it matches, and Save writes the empty collection so the clearing
        ' lasts past a restart.
        My.Settings.Hi.Clear()
        Form11.ListBox1.Items.Clear()
        My.Settings.Save()
    End Sub

    Private Sub ClearCookiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCookiesToolStripMenuItem.Click
        ' Clearing runs in a separate rundll32 process through the Windows Internet Options
        ' control panel; flag 2 clears the cookies alone. Process.Start returns without waiting
        ' for it to finish.
        Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 2")
    End Sub

    Private Sub FeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedbackToolStripMenuItem.Click
        ' Shown modally, so this window waits until Form8 is closed.
        Form8.ShowDialog()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try

            ' Builds a blank tab. CreateTab adds the tab together with its panel, and the new
            ' browser becomes Controls(0) of that panel, the slot every other handler in this
            ' class reads.
            Dim TabItem As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("  About:Blank  ")
            Dim TabPanel As DevComponents.DotNetBar.TabControlPanel = TabItem.AttachedControl

            Dim WebBrowser As New WebBrowser
            WebBrowser.Dock = DockStyle.Fill
            TabPanel.Controls.Add(WebBrowser)
            ' The tab has to be selected first: that is what makes the SelectedTab lookups below
            ' reach this new browser. If it were moved after them, they would configure the
            ' previously selected tab's browser instead.
            TabControl1.SelectedTab = TabItem
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            ' Loading feeds the progress bar and address box, and Done feeds the captions and
            ' favicon. Both read the selected tab rather than the sender.
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ' This is the marker text that Done checks to label the tab About:blank. Loading
            ' overwrites it with the browser's real Url once progress is reported.
            ToolStripTextBox1.Text = ("about:blank")

            TabControl1.SelectedTab.Icon = Me.Icon


        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' The typed text is loaded in the front tab. The settings and handlers are applied again
        ' on every press, so the front browser is configured the same way whichever handler
        ' created it.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(ToolStripTextBox1.Text)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        ' Removed first, so that a browser keeps one handler of each however often it navigates.
        RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done

    End Sub

    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        ' EscapeDataString encodes the search box text for the query string. For example, "cats &
        ' dogs" becomes "cats%20%26%20dogs".
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), webbrowser).Navigate("www.google.com/search?q=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub YahooToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahooToolStripMenuItem.Click
        ' Same pattern as the Google item, except that this site's query parameter is named p.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.search.yahoo.com/search?p=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub BingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BingToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.bing.com/search?q=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub WikipediaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WikipediaToolStripMenuItem.Click
        ' Same pattern, with the query passed in the search parameter of the wiki's search page.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.en.wikipedia.org/wiki/Special:Search?search=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub
    Private Sub NewWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowsToolStripMenuItem.Click
        ' Opens a separate window with its own tab control and tabs; this window stays open.
        Dim F As New Form7
        F.Show()
    End Sub
    Private Sub NewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTabToolStripMenuItem.Click
        Try

            ' Same steps as the toolbar's new-tab button. Any change to how tabs are set up has to
            ' be made here, there, and in the two link-opening handlers.
            Dim TabItem As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("  About:Blank  ")
            Dim TabPanel As DevComponents.DotNetBar.TabControlPanel = TabItem.AttachedControl

            Dim WebBrowser As New WebBrowser
            WebBrowser.Dock = DockStyle.Fill
            TabPanel.Controls.Add(WebBrowser)
            TabControl1.SelectedTab = TabItem
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ToolStripTextBox1.Text = ("about:blank")

            TabControl1.SelectedTab.Icon = Me.Icon


        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarToolStripMenuItem1.Click
        ' Checked is flipped first and the bar's visibility is copied from it, so the tick and the
        ' bar always agree.
        MenuBarToolStripMenuItem1.Checked = Not MenuBarToolStripMenuItem1.Checked
        MenuStrip1.Visible = MenuBarToolStripMenuItem1.Checked
        ' The View menu's Menu Bar item follows, so both show whether the bar is visible.
        MenuBarToolStripMenuItem2.Checked = MenuBarToolStripMenuItem1.Checked
    End Sub


    Private Sub OpenLinkInNewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLinkInNewTabToolStripMenuItem.Click
        ' Each failing statement is skipped and the next one runs. If no element is focused or it
        ' has no href, a new tab still opens.
        On Error Resume Next
        ' The link comes from the document's active (focused) element. It is read before the new
        ' tab is selected, because after that SelectedTab refers to the new, empty browser.
        Dim it As HtmlElement = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement
        Dim item As String = it.GetAttribute("href")
        Dim TabItem As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("  About:Blank  ")
        Dim TabPanel As DevComponents.DotNetBar.TabControlPanel = TabItem.AttachedControl
        Dim WebBrowser As New WebBrowser
        WebBrowser.Dock = DockStyle.Fill
        TabPanel.Controls.Add(WebBrowser)
        TabControl1.SelectedTab = TabItem
        ' The new browser starts loading before its handlers are attached below.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(item)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
    End Sub

    Private Sub PageInfoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageInfoToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub

    Private Sub ViewPageSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPageSourceToolStripMenuItem.Click
        Form14.Show()
    End Sub

    ''' <summary>
    ''' Attached to every browser created here, but it always updates the selected tab. Whichever
    ''' branch runs, the tab caption finally ends up as the selected browser's DocumentTitle.
    ''' </summary>
    Private Sub Done(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        ' Each failing statement is skipped. If the favicon request or decode fails,
        ' bmpWebsiteIcon stays Nothing, and the assignments after it still run, so the button and
        ' the tab lose their image.
        On Error Resume Next
        ' about:blank is the text that new tabs put in the address box; Loading replaces it with
        ' the real Url as progress arrives.
        If ToolStripTextBox1.Text = ("about:blank") Then
            TabControl1.SelectedTab.Text = ("About:blank")
        Else
            ' The status label holds the browser's StatusText, copied in by Loading. The favicon
            ' is fetched only while that text reads Done.
            If ToolStripStatusLabel1.Text = ("Done") Then
                TabControl1.SelectedTab.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle
                ToolStripStatusLabel1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).StatusText
                Dim uri As Uri = New Uri(ToolStripTextBox1.Text)
                Dim address As String = "http://" & uri.Host & "/favicon.ico"
                Dim FavReq As WebRequest = WebRequest.Create(address)
                Dim FavResp As HttpWebResponse = FavReq.GetResponse()
                Dim stream As System.IO.Stream = FavResp.GetResponseStream
                ' Image.FromStream decodes the reply. If the reply is not an image it throws, and
                ' the resulting Nothing is then assigned to the button and the tab.
                Dim bmpWebsiteIcon As Image = Image.FromStream(stream)
                FavResp.Close()
                ToolStripButton11.Image = bmpWebsiteIcon
                TabControl1.SelectedTab.Image = ToolStripButton11.Image
            Else

                ' When the status is not Done, the tab shows the window's own icon.
                TabControl1.SelectedTab.Icon = Me.Icon
            End If

        End If

        ' From here on the code runs on every call, so the tab caption ends as the DocumentTitle
        ' even after the About:blank branch above.
        TabControl1.SelectedTab.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle
        ' The form caption is assigned several times below. For a normal page the last assignment
        ' leaves the bare DocumentTitle. For the browser's own error page it leaves the
        ' replacement message.
        Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & " | Epsilon"
        TextBox5.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle
        If ToolStripTextBox1.Text = ("about:blank") Then
            Text = ("Epsilon")

        End If
        If ToolStripStatusLabel1.Text = ("Done") Then

        Else

        End If
        TabControl1.SelectedTab.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle
        ' This matches only the suffixed caption set just above, when the page is the browser's
        ' built-in error page.
        If Text = ("Internet Explorer cannot display the webpage | Epsilon") Then
            Text = ("Epsilon cannot display the webpage")
        Else
            Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle
        End If
        ' The tab caption gets the same replacement as the form caption.
        If TabControl1.SelectedTab.Text = ("Internet Explorer cannot display the webpage") Then
            TabControl1.SelectedTab.Text = ("Epsilon cannot display the webpage")
        Else

        End If

    End Sub

    Private Sub Loading(ByVal sender As Object, ByVal e As WebBrowserProgressChangedEventArgs)
        Try

            ' Maximum is set before Value so the new value is checked against the new range. The
            ' browser reports -1 when a load ends, and can pass Maximum, so Value is kept within it.
            ToolStripProgressBar2.Maximum = e.MaximumProgress
            ToolStripProgressBar2.Value = Math.Max(0, Math.Min(e.CurrentProgress, e.MaximumProgress))
            ' The bar uses the sender's own figures, but the status text and address are read from
            ' the selected tab.
            ToolStripStatusLabel1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).StatusText
            ' Url is Nothing before a first navigation. ToString then throws, and the Catch leaves
            ' the address box as it was.
            ToolStripTextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).Url.ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Wb_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Wb.DocumentCompleted


    End Sub

    Private Sub Wb_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles Wb.Navigated
        On Error Resume Next
        ' Every navigation in the front tab appends a "title  | url" entry and saves the settings
        ' at once. Duplicates are not checked, so revisiting a page adds another entry.
        My.Settings.Hi.Add(CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).DocumentTitle & "  | " & CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).Url.ToString)
        My.Settings.Save()
        ' Back and Forward follow the front browser's own history.
        ToolStripButton1.Enabled = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).CanGoBack
        ToolStripButton2.Enabled = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).CanGoForward
        ' If the browser's own menu has been enabled again, ContextMenuStrip2 is put back in its
        ' place.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls(0), Windows.Forms.WebBrowser).IsWebBrowserContextMenuEnabled Then
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        Else

        End If

    End Sub

    Private Sub Wb_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Wb.Navigating

    End Sub

    Private Sub Wb_NewWindowExtend(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wb.NewWindow

        ' Both this method and Wb_NewWindow handle Wb.NewWindow and cancel it, so the browser
        ' never opens a window of its own.
        e.Cancel = True


    End Sub
    Private Sub Wb_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wb.NewWindow
        On Error Resume Next
        ' Same steps as the Open Link in New Tab item: the focused element's href is opened in a
        ' new tab instead of a pop-up window.
        Dim it As HtmlElement = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement
        Dim item As String = it.GetAttribute("href")
        Dim TabItem As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("  About:Blank  ")
        Dim TabPanel As DevComponents.DotNetBar.TabControlPanel = TabItem.AttachedControl
        Dim WebBrowser As New WebBrowser
        WebBrowser.Dock = DockStyle.Fill
        TabPanel.Controls.Add(WebBrowser)
        TabControl1.SelectedTab = TabItem
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(item)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        ' Under Resume Next, the cancel still runs even if an earlier step failed.
        e.Cancel = True
    End Sub


    Private Sub TabControl1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseClick
        ' Any click on the tab strip puts the placeholder text back in the search box.
        ToolStripTextBox2.Text = ("Search Here")
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles TabControl1.SelectedTabChanged

        ' Each failing step is skipped. For a tab with no Url the address read fails, and the
        ' address box is then filled from whatever TextBox1 held before.
        On Error Resume Next
        ' Wb's handlers (history, Back and Forward, new windows) follow the tab in front.
        Wb = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser)
        ' Same caption rules as in Done: the suffixed title, the bare name for about:blank, and
        ' the replacement for the error page.
        Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & " | Epsilon"
        If ToolStripTextBox1.Text = ("about:blank") Then
            Text = ("Epsilon")

        End If
        If Text = ("Internet Explorer cannot display the webpage | Epsilon") Then
            Text = ("Epsilon cannot display the webpage")
        Else

        End If
        TextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.AbsoluteUri
        ToolStripTextBox1.Text = TextBox1.Text
        ' Same synchronous favicon request as in Done, but here only the toolbar button's image is
        ' updated, not the tab's.
        Dim uri As Uri = New Uri(ToolStripTextBox1.Text)
        Dim address As String = "http://" & uri.Host & "/favicon.ico"
        Dim FavReq As WebRequest = WebRequest.Create(address)
        Dim FavResp As HttpWebResponse = FavReq.GetResponse()
        Dim stream As System.IO.Stream = FavResp.GetResponseStream
        Dim bmpWebsiteIcon As Image = Image.FromStream(stream)
        FavResp.Close()
        ToolStripButton11.Image = bmpWebsiteIcon
    End Sub

    Private Sub TabControl1_TabItemClose(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripActionEventArgs) Handles TabControl1.TabItemClose
        ' Removes the selected tab and its panel. Removing the panel takes the tab's browser out
        ' of the form's control tree, disposing it ends that browser, and RecalcLayout redraws
        ' the strip.
        Dim it As DevComponents.DotNetBar.TabItem = TabControl1.SelectedTab
        TabControl1.Tabs.Remove(it)
        TabControl1.Controls.Remove(it.AttachedControl)
        it.AttachedControl.Dispose()
        TabControl1.RecalcLayout()
    End Sub

    Private Sub SavePageAsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePageAsToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowSaveAsDialog()
    End Sub

    Private Sub BookmarkThisPageToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookmarkThisPageToolStripMenuItem1.Click
        ' The message shows the tab caption, but the stored entry uses the document title and URL
        ' in the same "title  | url" form as the history. A never navigated tab has no Url to store.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url Is Nothing Then Exit Sub
        MsgBox(TabControl1.SelectedTab.Text & " Has Been Bookmarked!! ", MsgBoxStyle.Information, "Epsilon")
        My.Settings.Bookmarks.Add(CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & "  | " & CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString)
        My.Settings.Save()
    End Sub

    Private Sub CheckConnectionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckConnectionToolStripMenuItem1.Click
        ' IsAvailable looks only at the local network connection; no site is contacted.
        If My.Computer.Network.IsAvailable = True Then
            MsgBox("Connection Is Avaliable", MsgBoxStyle.Information, "Connected")
        Else
            MsgBox("Connection Is Not Avaliable", MsgBoxStyle.Information, "Disconnect")
        End If
    End Sub

    Private Sub OpenPDFToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPDFToolStripMenuItem.Click
        Dim fileDialog As OpenFileDialog

        fileDialog = New OpenFileDialog
        Try
            fileDialog.Filter = "PDF Files (*.pdf)|*.pdf"
            fileDialog.Title = " Open File "
            fileDialog.ShowDialog()

            ' The comparison holds only for a non-empty file name, so a cancelled dialog navigates
            ' nowhere.
            If (fileDialog.FileName > Nothing) Then
                CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(fileDialog.FileName)
            End If
        Catch ex As Exception
            ' Failures are rethrown as a plain Exception that carries only the original message.
            Throw New Exception(ex.Message)
        End Try

    End Sub

    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPrintDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPrintPreviewDialog()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click

    End Sub

    Private Sub PrintScreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem1.Click
        ' Only the primary screen is captured. For bounds of 1920 by 1080, the bitmap is 1920 by
        ' 1080 pixels in 32-bit ARGB.
        Dim ScreenNow As Rectangle = Screen.PrimaryScreen.Bounds

        Dim bmp As New Bitmap(ScreenNow.Width, ScreenNow.Height, Imaging.PixelFormat.Format32bppArgb)

        Dim grp As Graphics = Graphics.FromImage(bmp)


        ' Copying starts from the screen's own origin and lands at the bitmap's top left, so the
        ' whole primary screen is captured even if it does not sit at 0,0.
        grp.CopyFromScreen(ScreenNow.X, ScreenNow.Y, 0, 0, ScreenNow.Size, CopyPixelOperation.SourceCopy)
        grp.Dispose()

        ' The earlier capture is released as the new one takes its place.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp
    End Sub

    Private Sub SavePrintScreenAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePrintScreenAsToolStripMenuItem.Click

        Dim savedialog As New SaveFileDialog
        Try
            savedialog.Title = ("Save File")
            ' A wildcard name is preset, which the user replaces with a real file name.
            savedialog.FileName = ("*.jpeg")
            savedialog.Filter = ("JPEG |*.jpeg")
            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Before any capture, PictureBox1.Image is Nothing and Save throws. That, like a
                ' failed write, is reported below.
                PictureBox1.Image.Save(savedialog.FileName, Imaging.ImageFormat.Jpeg)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Epsilon")
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub toolStripTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        ' Ctrl+Enter is tested first, because plain Enter's test would also match it; = binds
        ' before And, so this reads Control And (KeyCode = Return). With Ctrl+Enter, typing
        ' example loads example.com; plain Enter loads the text exactly as typed.
        If e.Control And e.KeyCode = System.Windows.Forms.Keys.Return Then
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(ToolStripTextBox1.Text & ".com")
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Return Then
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(ToolStripTextBox1.Text)
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        End If
    End Sub

    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ShowTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PageSetupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPageSetupDialog()
    End Sub

    Private Sub StatusBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem1.Click
        ' Same toggle pattern as the menu bar: the tick flips, then the status strip's visibility
        ' copies it.
        StatusBarToolStripMenuItem1.Checked = Not StatusBarToolStripMenuItem1.Checked
        StatusStrip1.Visible = StatusBarToolStripMenuItem1.Checked

    End Sub

    Private Sub NavigationToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationToolbarToolStripMenuItem.Click
        NavigationToolbarToolStripMenuItem.Checked = Not NavigationToolbarToolStripMenuItem.Checked
        ToolStrip1.Visible = NavigationToolbarToolStripMenuItem.Checked
    End Sub

    Private Sub MenuBarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarToolStripMenuItem2.Click
        MenuBarToolStripMenuItem2.Checked = Not MenuBarToolStripMenuItem2.Checked
        MenuStrip1.Visible = MenuBarToolStripMenuItem2.Checked
        MenuBarToolStripMenuItem1.Checked = False
    End Sub

    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        ' Two menu items lead to this same Page Setup dialog.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPageSetupDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPrintPreviewDialog()
    End Sub

    Private Sub NewSessionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSessionToolStripMenuItem.Click
        ' This window is hidden, not closed, so its tabs and browsers stay in memory while the new
        ' window takes over.
        Me.Hide()
        Dim F As New Form7
        F.Show()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub AddBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBookmarkToolStripMenuItem.Click
        ' Modal: this window waits until the Add_Bookmark dialog closes.
        Add_Bookmark.ShowDialog()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
