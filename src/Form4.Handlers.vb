Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only ever holds the browser of the first tab created in Form4_Load.
    ''' </summary>
    Private WithEvents Wb As WebBrowser
    ''' <summary>
    ''' The browser whose Navigated, ProgressChanged, DocumentCompleted and ControlAdded events
    ''' update the address bar (Navigated the history too), and whose NewWindow opens the link in a
    ''' new tab.
    ''' </summary>
    Public WithEvents brws As WebBrowser

    ''' <summary>
    ''' Copies the proxy and bypass strings into unmanaged memory, packs them into a structure and
    ''' passes that to InternetSetOption with no internet handle. WebBrowser navigations started
    ''' after the call use StrProxy, and local names bypass it through "&lt;local&gt;".
    ''' </summary>
    Private Sub Useproxy(ByVal StrProxy As String)

        Dim IP_Options As New STRUCT_INTERNET_PROXY_INFO
        IP_Options.dwAccessType = 3
        ' Both strings are copied into unmanaged ANSI buffers because the structure carries
        ' pointers, not managed strings. The buffers must stay alive until InternetSetOption
        ' returns.
        IP_Options.Proxy = Marshal.StringToHGlobalAnsi(StrProxy)
        IP_Options.ProxyBypass = Marshal.StringToHGlobalAnsi("<local>")
        ' The structure is marshalled into a separate block sized by Marshal.SizeOf. That pointer
        ' and the same size are what InternetSetOption is given to read.
        Dim ipOptionsPtr As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(IP_Options))
        Marshal.StructureToPtr(IP_Options, ipOptionsPtr, True)
        InternetSetOption(IntPtr.Zero, 38, ipOptionsPtr, Marshal.SizeOf(IP_Options))
        ' WinINet keeps its own copy of the settings, so the buffers are freed.
        Marshal.FreeHGlobal(IP_Options.Proxy)
        Marshal.FreeHGlobal(IP_Options.ProxyBypass)
        Marshal.FreeCoTaskMem(ipOptionsPtr)

    End Sub
    Public WithEvents oDoc As HtmlDocument

    ''' <summary>
    ''' True when the focused element of the selected tab's document is the page body or an iframe.
    ''' VB's Or evaluates both comparisons, so ActiveElement is read twice on every call.
    ''' </summary>
    Private Function IsPopupWindow() As Boolean
        On Error Resume Next
        ' If evaluating the condition throws, On Error Resume Next carries on into the Then
        ' branch, so any error here gives True rather than False.
        If ((CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.TagName = "BODY" Or CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.TagName = "IFRAME")) Then
            Return True
        End If

        ' Reached only when both tag names were read and neither matched.
        Return False

    End Function
    ''' <summary>
    ''' Every tab's browser is wired to this handler, but the status label always shows the selected
    ''' tab's status text, whichever browser raised the event.
    ''' </summary>
    Private Sub Loading(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs)
        On Error Resume Next
        ' Maximum is set before Value because a Value outside 0..Maximum throws. On Error Resume
        ' Next then skips that line and still updates the label.
        Me.ToolStripProgressBar2.Maximum = e.MaximumProgress
        Me.ToolStripProgressBar2.Value = e.CurrentProgress
        Me.ToolStripStatusLabel1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).StatusText
    End Sub
    ''' <summary>
    ''' Like every command in this class, acts on the selected tab's browser through Controls(0).
    ''' With no tab selected, SelectedTab is Nothing and the call throws.
    ''' </summary>
    Private Sub ForwardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub BackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub StopToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause. Clicks on RefreshToolStripMenuItem reach
    ''' RefreshToolStripMenuItem_Click_1 below.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub

    ''' <summary>
    ''' Also has no Handles clause. ExitToolStripMenuItem is bound to ExitToolStripMenuItem_Click_1.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once per Form4 instance: it asks for the proxy, builds the first tab around Wb and
    ''' sends it to Google. Each new window opened from the menus is a new instance and repeats all
    ''' of this.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shown modally before any tab exists. The proxy fields that later navigations read from
        ' Form5 are filled here.
        Form5.ShowDialog()
        Try
            ' Every tab panel holds its WebBrowser as Controls(0), and all handlers in this class
            ' depend on that. A control added to a panel ahead of the browser would break every
            ' cast.
            Dim tab As TabItem = Me.TabControl1.CreateTab("")
            ' CreateTab returns a TabItem whose AttachedControl is the TabControlPanel that hosts
            ' the tab's content. The browser goes inside that panel.
            Dim panel As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            ' Assigning the WithEvents field attaches Wb_Navigating and Wb_NewWindow to this first
            ' browser. Tabs created later get neither handler.
            Wb = New WebBrowser()
            Wb.Dock = DockStyle.Fill
            panel.Controls.Add(Wb)
            ' The tab is selected before any browser property is set. Every following line relies
            ' on this to reach the new browser through SelectedTab.
            Me.TabControl1.SelectedTab = tab

            ' The tab strip gets ContextMenuStrip1 while the browser gets ContextMenuStrip2. The
            ' built-in browser menu is turned off so the custom one shows instead.
            Me.TabControl1.ContextMenuStrip = ContextMenuStrip1
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            'Event
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            ' Script errors are suppressed before the first navigation, so that page cannot raise
            ' script-error dialogs.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ' Wrapped in Try so that a failure while building the first tab does not stop the form
            ' from opening.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.google.com")
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reopens the proxy dialog. Its text boxes are read again on every later address-bar
    ''' navigation, so a change applies from the next Enter or ToolStripButton8 click, not to the
    ''' page already loaded.
    ''' </summary>
    Private Sub EnabledProxyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnabledProxyToolStripMenuItem.Click
        Form5.ShowDialog()
    End Sub
    ''' <summary>
    ''' No Handles clause. The About item is bound to
    ''' AboutGalbelorsBrowserToolStripMenuItem_Click_1, which does the same thing.
    ''' </summary>
    Private Sub AboutGalbelorsBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form2.ShowDialog()
    End Sub

    Private Sub FeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedbackToolStripMenuItem.Click
        Form8.ShowDialog()
    End Sub

    ''' <summary>
    ''' The PictureBox handlers carry no Handles clause. The ToolStripButton handlers further down
    ''' do the same work through Handles.
    ''' </summary>
    Private Sub PictureBox2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub PictureBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub PictureBox4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub

    Private Sub PictureBox3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub PictureBox1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Uses the http address, while the first tab and ToolStripButton7 load the https one.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("http://www.google.com")
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Removes only the selected panel from the tab control. Unlike ToolStripButton6_Click, it
    ''' leaves the TabItem in Tabs and disposes neither the panel nor its browser.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl1.Controls.Remove(TabControl1.SelectedTab.AttachedControl)
    End Sub
    Private Sub FullScreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This form is only hidden, not closed, so it stays loaded while Form7 is shown.
        Me.Hide()

        ' Form7 is shown through its default instance, so repeated switches reuse the same Form7
        ' window.
        Form7.Show()

        ' The message appears only after Form7 is already on screen.
        MsgBox("Note: Full Screen Doesn't Support Proxy", vbCritical, "Note")

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' ToolStripButton1 to ToolStripButton4 are Back, Forward, Stop and Refresh. Each makes the
    ''' same WebBrowser call as its menu twin, so a change in behaviour must be made in both places.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub RefreshToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub
    ''' <summary>
    ''' Reload makes exactly the same Refresh call as the Refresh item and the toolbar button.
    ''' </summary>
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub

    ''' <summary>
    ''' Enabled or disabled by Wb_Navigated from CanGoForward.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub ForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub BackwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackwardToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    ''' <summary>
    ''' Enabled or disabled by Wb_Navigated from CanGoBack, so it is greyed out when the selected
    ''' tab has no earlier page.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub


    ''' <summary>
    ''' Closes only this Form4 instance.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows the about box modally, so this window is blocked until the box closes.
    ''' </summary>
    Private Sub AboutGalbelorsBrowserToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutGalbelorsBrowserToolStripMenuItem.Click
        Form2.ShowDialog()
    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click
        ' Counts as full screen only when all three settings already hold. Any other mix is forced
        ' into them.
        If Me.WindowState = FormWindowState.Maximized And Me.FormBorderStyle = FormBorderStyle.None And Me.TopMost = True Then
            MsgBox("Epsilon Is Already In Full Screen Mode", MsgBoxStyle.Information, "Epsilon")
            Exit Sub
        End If
        ' NormalModeToolStripMenuItem_Click undoes exactly these three settings.
        Me.WindowState = FormWindowState.Maximized
        Me.FormBorderStyle = FormBorderStyle.None
        Me.TopMost = True
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' With no tab left there is nothing to close. The tab is removed from Tabs, then its panel
        ' from Controls and disposed, which ends its browser. RecalcLayout then redraws the strip.
        Dim tab As TabItem = TabControl1.SelectedTab
        If tab Is Nothing Then Exit Sub

        TabControl1.Tabs.Remove(tab)
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        tab.AttachedControl.Dispose()
        TabControl1.RecalcLayout()
    End Sub
    ''' <summary>
    ''' Also handles TabItemClose without reading its event data, so the tab removed is the selected
    ''' one.
    ''' </summary>
    Private Sub CloseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseTabToolStripMenuItem.Click, TabControl1.TabItemClose
        ' Same steps as ToolStripButton6_Click. Removing the panel is what takes the browser out
        ' of the form.
        Dim tab As TabItem = TabControl1.SelectedTab
        If tab Is Nothing Then Exit Sub

        TabControl1.Tabs.Remove(tab)
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        tab.AttachedControl.Dispose()
        TabControl1.RecalcLayout()

    End Sub

    ''' <summary>
    ''' The home button. The Try swallows any failure, such as there being no tab to navigate.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.google.com")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedTabChanged
        On Error Resume Next
        ' Keeps the brws field pointing at the selected tab's browser, so the address-bar handlers
        ' follow whichever tab is in front.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        Me.brws = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser)
        ' Then, as Form7 does: the window title, the address bar and the site's favicon on the
        ' Properties button, from the newly selected tab.
        Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & " | Epsilon"
        ' The address bar is tested before it is refreshed below, so this check sees the text from
        ' before this tab was selected.
        If ToolStripTextBox1.Text = ("about:blank") Then
            Text = ("Epsilon")
        End If
        ' Only an exact match of the component's error-page title is replaced with the Epsilon
        ' wording.
        If Text = ("Internet Explorer cannot display the webpage | Epsilon") Then
            Text = ("Epsilon cannot display the webpage")
        End If
        ' Url is Nothing for a tab that was never navigated. On Error Resume Next then skips this
        ' line, and the address bar keeps its previous text.
        TextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.AbsoluteUri
        ToolStripTextBox1.Text = TextBox1.Text
        Dim FavResp As System.Net.WebResponse = System.Net.WebRequest.Create("http://" & New Uri(ToolStripTextBox1.Text).Host & "/favicon.ico").GetResponse()
        ToolStripButton9.Image = Image.FromStream(FavResp.GetResponseStream)
        FavResp.Close()
    End Sub




    ''' <summary>
    ''' Form11 reads the history only when it loads. An already open Form11 does not pick up entries
    ''' added after it loaded.
    ''' </summary>
    Private Sub ShowAllHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllHistoryToolStripMenuItem.Click
        Form11.Show()
    End Sub

    ''' <summary>
    ''' No Handles clause. Bookmarksvb, like Form11, reads its entries only when it loads.
    ''' </summary>
    Private Sub ShowBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Bookmarksvb.Show()
    End Sub

    ''' <summary>
    ''' One handler serves three menu items and the favicon button, and all of them open the
    ''' browser's own page properties dialog.
    ''' </summary>
    Private Sub ShowPropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPropertiesToolStripMenuItem.Click, PageInfoToolStripMenuItem.Click, PageInfoToolStripMenuItem1.Click, ToolStripButton9.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' The editing commands go to the page document through ExecCommand with no UI shown. They
        ' act on the page's current selection or focused field.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("Cut", False, vbNull)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("copy", False, vbNull)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("paste", False, vbNull)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("SelectAll", False, vbNull)
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        ' Focus must move to the browser first, or the Ctrl+F keystroke goes to whichever control
        ' has focus instead.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Focus()
        ' SendKeys.Send posts the keystroke to the focused control. After the Focus call that
        ' control is the browser, so the browser's own find box opens.
        System.Windows.Forms.SendKeys.Send("^f")
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click
        Try

            Dim wbax As Object = Nothing

            ' ActiveXInstance is late-bound, so ExecWB is resolved at run time. An error, for
            ' example before any document has loaded, is swallowed.
            wbax = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance

            ' Sets an absolute zoom of 150 percent rather than stepping, so repeated clicks have
            ' no further effect.
            wbax.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 150, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        Try

            Dim wbax As Object = Nothing

            wbax = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance

            ' Sets zoom back to an absolute 100 percent rather than stepping down from the current
            ' level.
            wbax.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 100, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub InternetOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetOptionsToolStripMenuItem.Click
        ' Opens the system Internet Options panel, which changes the settings the WebBrowser
        ' control reads.
        Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,0", vbNormalFocus)
    End Sub

    ''' <summary>
    ''' Runs the clearing routine in a separate rundll32 process. Process.Start returns at once,
    ''' without waiting for the clearing to finish.
    ''' </summary>
    Private Sub ClearCookiesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCookiesToolStripMenuItem1.Click
        System.Diagnostics.Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 2")
    End Sub

    Private Sub StatusBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem1.Click
        ' The check mark is flipped in code and the status strip is set to match it, so Checked
        ' alone decides whether the strip is visible.
        StatusBarToolStripMenuItem1.Checked = Not StatusBarToolStripMenuItem1.Checked
        StatusStrip1.Visible = StatusBarToolStripMenuItem1.Checked
    End Sub

    ''' <summary>
    ''' Handles both the toolbar button and NewTabToolStripMenuItem1.
    ''' OpenLinkInNewTabToolStripMenuItem_Click also calls it to create its tab.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click, NewTabToolStripMenuItem1.Click
        Try

            ' The tab caption starts as this fixed text.
            Dim tab As TabItem = Me.TabControl1.CreateTab("  About:Blank  ")
            Dim panel As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            ' This local brws hides the field of the same name. The field follows this browser once
            ' the tab is selected below (TabControl1_SelectedTabChanged).
            Dim brws As WebBrowser = New WebBrowser()
            brws.Dock = DockStyle.Fill
            panel.Controls.Add(brws)
            Me.TabControl1.SelectedTab = tab

            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            ' New tabs get ContextMenuStrip1 on the browser. Navigating from the address bar later
            ' switches it to ContextMenuStrip2, as the first tab has from the start.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip1
            'Event
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ' The address bar is set directly, since a new blank tab raises no navigation that
            ' would fill it.
            ToolStripTextBox1.Text = "about:blank"

            ' The tab shows this form's own icon.
            TabControl1.SelectedTab.Icon = Icon
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the steps of ToolStripButton5_Click for NewTabToolStripMenuItem, so any change to
    ''' how new tabs are set up must be made in both handlers.
    ''' </summary>
    Private Sub NewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTabToolStripMenuItem.Click
        Try

            Dim tab As TabItem = Me.TabControl1.CreateTab("  About:Blank  ")
            Dim panel As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            Dim brws As WebBrowser = New WebBrowser()
            brws.Dock = DockStyle.Fill
            panel.Controls.Add(brws)
            Me.TabControl1.SelectedTab = tab
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip1
            'Event
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ToolStripTextBox1.Text = "about:blank"
            TabControl1.SelectedTab.Icon = Icon
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Go button applies the proxy and navigates to the typed address. It then resets the menus
    ''' and handlers the same way the Enter key does in toolStripTextBox1_KeyDown.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' The proxy is passed as host:port, built from Form5's two text boxes: proxyhost and 8080
        ' give proxyhost:8080. Form5 here is the default instance that was filled in Form4_Load.
        Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text)
        ' Navigates the selected tab to the address-bar text as typed, after the proxy has been
        ' applied.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(ToolStripTextBox1.Text)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        ' From here on the tab uses ContextMenuStrip2, in place of the ContextMenuStrip1 that a
        ' new tab starts with.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        'Event Handling, removed first so that a browser keeps one handler of each
        RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
    End Sub

    ''' <summary>
    ''' The search box text is percent-escaped before it is appended: "a b&amp;c" becomes a%20b%26c,
    ''' so spaces and ampersands cannot split the query. The search handlers do not call Useproxy
    ''' themselves.
    ''' </summary>
    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.google.com/search?q=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub YahooToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahooToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.search.yahoo.com/search?p=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub BingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BingToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.bing.com/search?q=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    Private Sub WikipediaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WikipediaToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.en.wikipedia.org/wiki/Special:Search?search=" & Uri.EscapeDataString(ToolStripTextBox2.Text))
    End Sub

    ''' <summary>
    ''' Handles Enter in the address bar. Any other key fails both tests and does nothing here.
    ''' </summary>
    Private Sub toolStripTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        On Error Resume Next
        ' In VB, = binds tighter than And, so this reads Control And (KeyCode = Enter). Ctrl+Enter
        ' is tested first because the plain Enter test below would also match it.
        If e.Control And e.KeyCode = Keys.Enter Then
            ' Ctrl+Enter adds ".com" to what was typed, so "example" loads example.com. The proxy
            ' is set first so this request goes through it.
            Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text) 'Proxy 
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(Me.ToolStripTextBox1.Text & ".com")
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2

            ' RemoveHandler does nothing for a delegate that is not attached, so this pair can run
            ' on any tab, whether it was wired before or not.
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done

        ElseIf e.KeyCode = Keys.Enter Then
            ' The proxy is set again before every address-bar navigation, because the values from
            ' Form5 are read fresh on each call.
            Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text)
            ' Plain Enter navigates to the text exactly as typed.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(Me.ToolStripTextBox1.Text) 'Navigate
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2

            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            RemoveHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done

        End If

    End Sub

    ''' <summary>
    ''' These handlers fire only for the browser currently held in the brws field. The address bar
    ''' is filled from the selected tab, not from the sender.
    ''' </summary>
    Private Sub brws_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles brws.ControlAdded
        On Error Resume Next
        Me.ToolStripTextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString
    End Sub

    Private Sub brws_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles brws.DocumentCompleted
        On Error Resume Next
        Me.ToolStripTextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString
    End Sub

    ''' <summary>
    ''' Handles both Navigated and ProgressChanged. The address bar is therefore rewritten after
    ''' each navigation and on every progress tick of the brws browser.
    ''' </summary>
    Private Sub brws_Navigated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brws.Navigated, brws.ProgressChanged
        On Error Resume Next
        Me.ToolStripTextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString
    End Sub

    Private Sub NewWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWindowsToolStripMenuItem.Click, NewWindowsToolStripMenuItem1.Click
        ' A new proxy window, which asks for its proxy in Form5 as it loads.
        Dim F As New Form4
        ' Show does not return until the new window's Load has run, including its modal Form5
        ' prompt.
        F.Show()
    End Sub

    ''' <summary>
    ''' This window is hidden, not closed, so it stays in memory with its tabs while the new Form4
    ''' takes over.
    ''' </summary>
    Private Sub NewSessionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSessionToolStripMenuItem.Click
        Me.Hide()
        NewWindowsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub MenuBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarToolStripMenuItem.Click
        MenuBarToolStripMenuItem.Checked = Not MenuBarToolStripMenuItem.Checked
        MenuStrip1.Visible = MenuBarToolStripMenuItem.Checked
        ' Keeps the check mark of the twin menu item in step.
        MenuBarToolStripMenuItem2.Checked = MenuBarToolStripMenuItem.Checked
    End Sub

    Private Sub MenuBarToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarToolStripMenuItem2.Click
        MenuBarToolStripMenuItem2.Checked = Not MenuBarToolStripMenuItem2.Checked
        MenuStrip1.Visible = MenuBarToolStripMenuItem2.Checked
        MenuBarToolStripMenuItem.Checked = False
    End Sub

    Private Sub NavigationToolbarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavigationToolbarToolStripMenuItem1.Click
        NavigationToolbarToolStripMenuItem1.Checked = Not NavigationToolbarToolStripMenuItem1.Checked
        ToolStrip1.Visible = NavigationToolbarToolStripMenuItem1.Checked
    End Sub

    Private Sub OpenLinkInNewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLinkInNewTabToolStripMenuItem.Click
        On Error Resume Next
        ' The link is read before ToolStripButton5_Click makes and selects the new tab.
        Dim item As String = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.GetAttribute("href")
        ToolStripButton5_Click(sender, e)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(item)
    End Sub

    Private Sub OpenInANewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInANewWindowToolStripMenuItem.Click
        Dim l As String = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.GetAttribute("href")
        Dim myform As New Form4
        ' Show runs the new window's Load, including the Form5 prompt and the first tab, before
        ' returning. The next line therefore finds a selected tab, and its Navigate replaces the
        ' Google page started during Load.
        myform.Show()
        CType(myform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(l)
    End Sub

    Private Sub CopyLinkLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLinkLocationToolStripMenuItem.Click
        On Error Resume Next
        ' The link passes through the hidden TextBox2 on its way to the clipboard, and TextBox2
        ' keeps it afterwards.
        TextBox2.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.GetAttribute("href")
        Clipboard.SetText(TextBox2.Text)
    End Sub

    Private Sub ViewPageSourceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPageSourceToolStripMenuItem.Click, ViewPageSourceToolStripMenuItem1.Click
        ' Form16 shows the source of this window's selected tab, as Form14 does for Form7.
        Form16.Show()
    End Sub

    Private Sub SavePageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePageAsToolStripMenuItem.Click, SavePageAsToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowSaveAsDialog()
    End Sub

    Private Sub SaveImageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageAsToolStripMenuItem.Click
        ' Turns the page's own context menu back on, for its "Save image as".
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = True
    End Sub

    Private Sub SaveImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImagesToolStripMenuItem.Click, SaveAllImagesToolStripMenuItem.Click
        ' Saves every img of the page as img1.jpg, img2.jpg, ... in the chosen folder.
        Dim elmCollection As HtmlElementCollection = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.GetElementsByTagName("img")
        Dim current As Integer = 1
        Dim Fld As New FolderBrowserDialog
        If Fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each elem As HtmlElement In elmCollection
                ' Each image is downloaded again with its own synchronous request, one after
                ' another on the UI thread, using the src attribute as the address.
                Dim sChunks As IO.Stream = System.Net.WebRequest.Create(elem.GetAttribute("src")).GetResponse().GetResponseStream()
                ' Every name ends in .jpg whatever the real format, and File.Create overwrites any
                ' existing file. For example, the third image saved into a folder Pics becomes
                ' Pics/img3.jpg.
                Using fsImage As IO.Stream = IO.File.Create(Fld.SelectedPath + "/img" + current.ToString + ".jpg")
                    Form7.CopyImageStream(sChunks, fsImage)
                End Using
                sChunks.Close()
                ' The counter advances after each file is written, so the numbers follow the order
                ' of img elements in the document.
                current = current + 1
            Next
        End If
    End Sub

    Private Sub InspectElementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InspectElementToolStripMenuItem.Click, InspectElementToolStripMenuItem1.Click
        ' The javascript: address runs inside the page and switches it to in-place editing. void 0
        ' keeps the browser from replacing the page with the script's result.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("javascript:document.body.contentEditable='true'; document.designMode='on'; void 0")
    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        Dim OpenWebFile As New Windows.Forms.OpenFileDialog
        Try
            With OpenWebFile
                .Filter = "HTML Files (*.html)|*.html|TextFiles(*.txt)|*.txt|Gif Files (*.gif)|*.gif|JPEG Files (*.jpg)|*.jpg;*.jpeg|PNG Files (*.png)|*.png|Art Files (*.art)|*.art|AU Fles (*." & _
                           "au)|*.au|AIFF Files (*.aif|*.aiff|XBM Files (*.xbm)|*.xbm|All Files (*.*)|*.*"
                .Title = " Open File "
                ' The dialog result is not checked. The next line decides by the file name
                ' instead.
                .ShowDialog()
            End With
            ' Nothing compares as an empty string, so this is true only when a file name is set. A
            ' cancelled dialog leaves the name empty.
            If OpenWebFile.FileName > Nothing Then CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(OpenWebFile.FileName)
        Catch ex As Exception
            ' Rethrows as a plain Exception that carries only the message. The original exception
            ' type and stack trace are not kept.
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Private Sub OpenPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPDFToolStripMenuItem.Click
        Dim fileDialog As New OpenFileDialog
        Try
            fileDialog.Filter = "PDF Files (*.pdf)|*.pdf"
            fileDialog.Title = " Open File "
            fileDialog.ShowDialog()
            ' Uses the same test. The PDF path is handed to the browser, which decides how to
            ' display it.
            If (fileDialog.FileName > Nothing) Then CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(fileDialog.FileName)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Print, print preview and page setup all use the browser's built-in dialogs for the current
    ''' page.
    ''' </summary>
    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click, PrintToolStripMenuItem2.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPrintDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click, PrintPreviewToolStripMenuItem2.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPrintPreviewDialog()
    End Sub

    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPageSetupDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
    End Sub

    Private Sub PrintScreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem1.Click
        ' Captures the primary screen into the hidden PictureBox1, for Save Print Screen As.
        Dim ScreenNow As Rectangle = Screen.PrimaryScreen.Bounds
        ' The bitmap is sized to the whole primary screen, for example 1920 by 1080 pixels, in
        ' 32-bit ARGB. Only that monitor is captured.
        Dim bmp As New Bitmap(ScreenNow.Width, ScreenNow.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim grp As Graphics = Graphics.FromImage(bmp)
        grp.CopyFromScreen(ScreenNow.X, ScreenNow.Y, 0, 0, ScreenNow.Size, CopyPixelOperation.SourceCopy)
        grp.Dispose()
        ' The previous capture is disposed before it is replaced, so repeated captures do not keep
        ' old bitmaps alive.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp
    End Sub

    Private Sub SavePrintScreenAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePrintScreenAsToolStripMenuItem.Click
        Dim savedialog As New SaveFileDialog
        Try
            savedialog.Title = ("Save File")
            ' The file name is preset to the pattern as a hint. Whatever name is chosen, the image
            ' is written as JPEG.
            savedialog.FileName = ("*.jpeg")
            savedialog.Filter = ("JPEG |*.jpeg")
            If savedialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If no capture has been taken yet, Image is Nothing, the call throws and the
                ' Catch shows the message.
                PictureBox1.Image.Save(savedialog.FileName, Imaging.ImageFormat.Jpeg)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Epsilon")
        End Try
    End Sub

    Private Sub CheckConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckConnectionToolStripMenuItem.Click
        ' Reports only whether the machine has a network connection. No site is contacted.
        If My.Computer.Network.IsAvailable = True Then
            MsgBox("Connection Is Avaliable", MsgBoxStyle.Information, "Connected")
        Else
            MsgBox("Connection Is Not Avaliable", MsgBoxStyle.Information, "Disconnect")
        End If
    End Sub

    Private Sub OnScreenKeyboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnScreenKeyboardToolStripMenuItem.Click
        ' Starts the on-screen keyboard by its program name.
        System.Diagnostics.Process.Start("osk")
    End Sub

    Private Sub GetAllLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetAllLinksToolStripMenuItem.Click
        ' Form1 reads its links from Form4's default instance while that window is visible, and
        ' from Form7 otherwise.
        Form1.Show()
    End Sub

    Private Sub GetIPFromHostNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetIPFromHostNameToolStripMenuItem.Click
        ' Opens the DNS lookup tool modally.
        Form15.ShowDialog()
    End Sub

    Private Sub ProxyGrabberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyGrabberToolStripMenuItem.Click
        Form17.Show()
    End Sub

    Private Sub NormalModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalModeToolStripMenuItem.Click
        ' The reverse of the full-screen check: only a window that is already Normal, Sizable and
        ' not TopMost counts as normal mode.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable And Me.TopMost = False Then
            MsgBox("Epsilon Is Already In Normal Mode", MsgBoxStyle.Information, Title:="Epsilon")
        Else
            Me.WindowState = FormWindowState.Normal
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.TopMost = False
        End If
    End Sub

    Private Sub ChangeThemeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeThemeToolStripMenuItem.Click
        ' Each click flips the tab control's ThemeAware setting.
        TabControl1.ThemeAware = Not TabControl1.ThemeAware
    End Sub

    Private Sub AddBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBookmarkToolStripMenuItem.Click
        ' The dialog is modal and saves its entry itself, so the new bookmark is stored before
        ' this window can be used again.
        Add_Bookmark.ShowDialog()
    End Sub

    Private Sub BookmarkThisPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookmarkThisPageToolStripMenuItem.Click, BookmarkThisPageToolStripMenuItem1.Click
        ' Stored as "title  | url", like the history. A never navigated tab has no Url to store.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url Is Nothing Then Exit Sub
        ' The message names the tab caption, while the stored entry uses the document title.
        MsgBox(TabControl1.SelectedTab.Text & " Has Been Bookmarked!! ", MsgBoxStyle.Information, "Epsilon")
        My.Settings.Bookmarks.Add(CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & "  | " & CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString)
        My.Settings.Save()
    End Sub

    Private Sub ViewAllBrowsersBrowsingHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllBrowsersBrowsingHistoryToolStripMenuItem.Click
        ' Opens the system history folder in the shell. It is separate from the in-app history
        ' kept in My.Settings.Hi.
        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.History))
    End Sub

    Private Sub ClearAllBrowsingHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllBrowsingHistoryToolStripMenuItem.Click
        ' The setting is emptied, the open list is cleared to match, and the change is saved so it
        ' survives a restart.
        My.Settings.Hi.Clear()
        Form11.ListBox1.Items.Clear()
        My.Settings.Save()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        ' The update check just loads that page in the current tab.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("http://updates.example/")
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
    End Sub

    Private Sub TabControl1_SelectedTabChanging(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles TabControl1.SelectedTabChanging
    End Sub

    Private Sub Wb_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Wb.Navigating
    End Sub

    ''' <summary>
    ''' Despite its name, this handles brws.Navigated, so history is recorded only for the browser
    ''' brws holds, which is the selected tab's.
    ''' </summary>
    Private Sub Wb_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles brws.Navigated
        On Error Resume Next
        ' Pages of the selected tab (brws) go into the history as "title  | url", saved at once.
        My.Settings.Hi.Add(CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & "  | " & CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString)
        My.Settings.Save()
        ToolStripButton1.Enabled = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).CanGoBack
        ToolStripButton2.Enabled = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).CanGoForward
        ' If SaveImageAsToolStripMenuItem_Click turned the page's own menu back on, the next
        ' navigation turns it off again and restores ContextMenuStrip2.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled Then
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        End If
    End Sub

    ''' <summary>
    ''' A link that asks for a new window opens in a new tab instead. brws is the selected tab's
    ''' browser, and is Wb while the first tab is selected, so Wb's own handler only cancels: one
    ''' method handling both would open the link twice.
    ''' </summary>
    Private Sub brws_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles brws.NewWindow
        ' Goes through the open-link-in-new-tab path, which reads the focused element's href in
        ' the current tab and opens it in a fresh tab.
        OpenLinkInNewTabToolStripMenuItem_Click(sender, e)
        e.Cancel = True
    End Sub

    Private Sub Wb_NewWindow(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Wb.NewWindow
        ' Cancelling keeps the browser from opening its own window. The new tab comes from
        ' brws_NewWindow.
        e.Cancel = True
    End Sub
End Class
