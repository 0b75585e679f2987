' Form7 is a tabbed web-browser window built on a DotNetBar TabControl, where each tab's panel
' holds one WebBrowser as its Controls(0). The page commands (navigation, editing, zoom, save,
' bookmarks) reach the current page by casting
' TabControl1.SelectedTab.AttachedControl.Controls(0), so every tab must keep its browser at that
' position. Load and the new-tab handler build a tab the same way: create it, add a docked
' browser, select it, then configure that browser and attach the Loading and Done handlers to it.
' The close handlers remove the selected tab and dispose its panel, and bookmarks persist as
' "title  | url" strings in My.Settings.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the field is WithEvents, assigning another browser to Wb moves any Handles Wb.*
    ''' subscriptions to that browser and drops them from the previous one.
    ''' </summary>
    Private WithEvents Wb As System.Windows.Forms.WebBrowser
    Public WithEvents brws As System.Windows.Forms.WebBrowser
    Public WithEvents oDoc As System.Windows.Forms.HtmlDocument


    ''' <summary>
    ''' Returns True when the focused element of the current tab's page is its BODY or an IFRAME.
    ''' </summary>
    Private Function IsPopupWindow() As Boolean

        On Error Resume Next

        ' Or rather than OrElse means both casts and lookups run every time; tag names are
        ' compared against uppercase text, which is how an HTML DOM reports them.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls().Item(0), WebBrowser).Document.ActiveElement.TagName = "BODY" Or CType(TabControl1.SelectedTab.AttachedControl.Controls().Item(0), WebBrowser).Document.ActiveElement.TagName = "IFRAME" Then

            Return True
        Else

            Return False

        End If

    End Function

    Private Sub Form7_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub


    Private Sub Form7_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Builds the first tab and starts it at the home page; any exception is swallowed, leaving the
    ''' form open with whatever setup had finished.
    ''' </summary>
    Private Sub Form7_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            ToolStripTextBox2.Text = "Search Here"

            ' CreateTab returns the TabItem, and its AttachedControl is the TabControlPanel that
            ' will host the browser.
            Dim TI As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("")
            Dim TP As DevComponents.DotNetBar.TabControlPanel = CType(TI.AttachedControl, DevComponents.DotNetBar.TabControlPanel)

            ' Wb starts as this first tab's browser and then follows the selected tab
            ' (TabControl1_SelectedTabChanged), so its Navigated and NewWindow handlers serve every tab.
            Wb = New WebBrowser()
            Wb.Dock = DockStyle.Fill
            ' The browser is the panel's first and only child, which is what every Controls(0)
            ' cast in this form relies on.
            TP.Controls.Add(Wb)
            ' The new tab is selected before the lines below so that SelectedTab refers to it.
            TabControl1.SelectedTab = TI

            ' Back and forward start disabled because a fresh browser has no history.
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
            TabControl1.ContextMenuStrip = ContextMenuStrip1
            ' The built-in browser context menu is switched off so that ContextMenuStrip2 shows
            ' instead.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("http://www.google.com")
            ' Loading and Done are attached with AddHandler to each browser, so every new tab has
            ' to attach them again itself.
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs)
      
    End Sub

    ''' <summary>
    ''' Builds a tab the same way Load does but does not navigate, so it stays blank;
    ''' ToolStripTextBox1 is set to match.
    ''' </summary>
    Private Sub NewTabToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewTabToolStripMenuItem1.Click

        Try
            Dim TI As DevComponents.DotNetBar.TabItem = TabControl1.CreateTab("  About:Blank  ")
            Dim TP As DevComponents.DotNetBar.TabControlPanel = CType(TI.AttachedControl, DevComponents.DotNetBar.TabControlPanel)
            Dim wb As New WebBrowser()
            wb.Dock = DockStyle.Fill
            TP.Controls.Add(wb)
            TabControl1.SelectedTab = TI
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ToolStripTextBox1.Text = "about:blank"
            ' The tab shows the form's own icon until something else replaces it.
            TabControl1.SelectedTab.Icon = Me.Icon

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refresh reloads the current tab's page; the menu, toolbar and reload entries below all do
    ''' the same.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RefreshToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()

    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()

    End Sub

    Private Sub ReloadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReloadToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()

    End Sub

    ''' <summary>
    ''' GoForward returns False and does nothing when the tab has no forward history; the three
    ''' forward entries share this behaviour.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()

    End Sub

    Private Sub ForwardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ForwardToolStripMenuItem.Click


        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()

    End Sub

    Private Sub ForwardToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ForwardToolStripMenuItem1.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()

    End Sub

    ''' <summary>
    ''' GoBack likewise does nothing when there is no earlier page; the three back entries share
    ''' this call.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click


        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()

    End Sub

    Private Sub BackwardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackwardToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()

    End Sub

    Private Sub BackToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()

    End Sub

    ''' <summary>
    ''' Stop halts the current tab's pending navigation and loading; the toolbar and both menu
    ''' entries do the same.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()

    End Sub

    Private Sub StopToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()

    End Sub

    Private Sub StopToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles StopToolStripMenuItem1.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()

    End Sub

    ''' <summary>
    ''' Close raises FormClosing and then FormClosed for this window only.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub AboutGalbelorsBrowserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutGalbelorsBrowserToolStripMenuItem.Click

        ' Shown modally through the default Form2 instance, so this window waits until it closes.
        Form2.ShowDialog()

    End Sub


    Private Sub EnabledProxyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Form5.ShowDialog()
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click


        ' Read the tab before removing it. With no tab left there is nothing to close.
        Dim tab As DevComponents.DotNetBar.TabItem = Me.TabControl1.SelectedTab
        If tab Is Nothing Then Exit Sub

        Me.TabControl1.Tabs.Remove(tab)
        ' The panel is removed from the control as well as the tab list; removing only the TabItem
        ' would leave its panel and browser in Controls. Disposing it ends its browser.
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        tab.AttachedControl.Dispose()
        ' RecalcLayout redraws the tab strip once the tab is gone.
        Me.TabControl1.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Same steps as the toolbar close button, so the two should be changed together.
    ''' </summary>
    Private Sub CloseTabToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseTabToolStripMenuItem.Click


        Dim tab As DevComponents.DotNetBar.TabItem = Me.TabControl1.SelectedTab
        If tab Is Nothing Then Exit Sub

        Me.TabControl1.Tabs.Remove(tab)
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        tab.AttachedControl.Dispose()
        Me.TabControl1.RecalcLayout()

    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click


        Try


            ' The Try absorbs the exception raised when no tab is selected.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.google.com")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NewWindowsToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewWindowsToolStripMenuItem1.Click

        ' Opens a separate Form7 whose own Load creates its first tab, sharing no tabs with this
        ' window.
        Dim f As New Form7
        f.Show()

    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click

        Dim OpenWebFile As New Windows.Forms.OpenFileDialog

        Try

            With OpenWebFile

                ' Each filter entry is a "description|pattern" pair, and one entry can list
                ' several patterns separated by semicolons, as the JPEG entry does.
                .Filter = "HTML Files (*.html)|*.html|TextFiles(*.txt)|*.txt|Gif Files (*.gif)|*.gif|JPEG Files (*.jpg)|*.jpg;*.jpeg|PNG Files (*.png)|*.png|Art Files (*.art)|*.art|AU Fles (*." & _
                           "au)|*.au|AIFF Files (*.aif|*.aiff|XBM Files (*.xbm)|*.xbm|All Files (*.*)|*.*"

                .Title = " Open File "
                ' The dialog result is not read; when the user cancels, FileName stays empty and
                ' the check below skips navigation.
                .ShowDialog()
            End With

            ' Comparing a String with Nothing treats Nothing as an empty string, so the test holds
            ' only for a non-empty file name, which the browser then opens as a local path.
            If OpenWebFile.FileName > Nothing Then CType(TabControl1.SelectedTab.AttachedControl.Controls().Item(0), WebBrowser).Navigate(OpenWebFile.FileName)

        Catch ex As Exception

            ' A new Exception carrying only the message is thrown out of this click handler to
            ' whatever handles UI exceptions.
            Throw New Exception(ex.Message)

        End Try

    End Sub

    Private Sub SavePageAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SavePageAsToolStripMenuItem.Click

        ' Opens the browser's own Save As dialog for the current tab's page.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowSaveAsDialog()

    End Sub

    Private Sub ShowPropertiesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowPropertiesToolStripMenuItem.Click


        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()

    End Sub

    Private Sub OpenPDFToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub CheckConnectionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)


    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CutToolStripMenuItem.Click

        ' The edit commands run through the current document's ExecCommand and act on whatever the
        ' page currently has selected or focused.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("Cut", False, VariantType.Null)

    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("copy", False, VariantType.Null)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("paste", False, VariantType.Null)

    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click

        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("SelectAll", False, VariantType.Null)

    End Sub

    Private Sub FindToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FindToolStripMenuItem.Click

        ' The browser is focused first so the Ctrl+F keystroke queued by SendKeys ("^f") reaches
        ' it and opens its find box.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Focus()
        SendKeys.Send("^f")

    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click

        Try

            ' ActiveXInstance is late-bound as Object, so ExecWB is resolved at run time rather
            ' than checked when compiling.
            Dim wbax As Object = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance
            ' The optical zoom value is an absolute percentage: 150 sets the page to 150%, so
            ' repeated clicks do not keep enlarging it.
            wbax.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 150, IntPtr.Zero)

        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click

        Try

            Dim wbax As Object = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance
            ' Setting 100 returns the page to normal size rather than shrinking it below that;
            ' errors such as a browser with no page are swallowed.
            wbax.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 100, IntPtr.Zero)

        Catch ex As System.Exception

        End Try

    End Sub


    Private Sub StatusBarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' The check mark is flipped first and the status strip's visibility then follows it, so
        ' the two stay in step.
        StatusBarToolStripMenuItem1.Checked = Not StatusBarToolStripMenuItem1.Checked

        StatusStrip1.Visible = StatusBarToolStripMenuItem1.Checked

    End Sub

    Private Sub NavigationBarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' Toggles the check mark, then shows or hides the navigation toolbar to match.
        NavigationToolbarToolStripMenuItem.Checked = Not NavigationToolbarToolStripMenuItem.Checked

        ToolStrip1.Visible = NavigationToolbarToolStripMenuItem.Checked

    End Sub

    Private Sub MenuBarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        ' Toggles the check mark and the menu strip's visibility together.
        MenuBarToolStripMenuItem2.Checked = Not MenuBarToolStripMenuItem2.Checked

        MenuStrip1.Visible = MenuBarToolStripMenuItem2.Checked
        ' The other menu-bar item is always unchecked here, whichever way the toggle went.
        MenuBarToolStripMenuItem1.Checked = False

    End Sub

    Private Sub ViewPageSourceToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ViewPageSourceToolStripMenuItem1.Click

        ' Shown through the default Form14 instance without blocking, so this window stays usable.
        Form14.Show()

    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click

        ' And evaluates all three tests; the message appears only when the window is already
        ' maximized, borderless and topmost at once.
        If Me.WindowState = FormWindowState.Maximized And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None And Me.TopMost = True Then

            MsgBox("Epsilon Is Already In Full Screen Mode", MsgBoxStyle.Information, "Epsilon")

        Else
            ' Maximized, borderless and topmost together make the window cover the screen; nothing
            ' in this handler undoes them.
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.TopMost = True
        End If

    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem.Click

    End Sub


    Private Sub PrintPreviewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub InternetOptionsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InternetOptionsToolStripMenuItem.Click

        ' Runs the Windows Internet Options control panel through rundll32; the trailing 0 opens
        ' its first page.
        Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,0", AppWinStyle.NormalFocus)

    End Sub

    Private Sub PageInfoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PageInfoToolStripMenuItem.Click


        ' Shows the same properties dialog as ShowPropertiesToolStripMenuItem does.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()

    End Sub

    Private Sub BookmarkThisPageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BookmarkThisPageToolStripMenuItem.Click


        ' A tab that was never navigated has no Url, so there is nothing to bookmark.
        If CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url Is Nothing Then Exit Sub
        ' The confirmation names the tab caption, while the stored entry uses the page's
        ' DocumentTitle, so the two can differ.
        MsgBox(TabControl1.SelectedTab.Text & " Has Been Bookmarked!! ", MsgBoxStyle.Information, "Epsilon")

        ' Each entry is stored as "title  | url", so code that reads bookmarks must split on that
        ' separator.
        My.Settings.Bookmarks.Add(CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentTitle & "  | " & CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString)

        ' Save writes the user settings straight away, so the new bookmark is stored before this
        ' handler returns.
        My.Settings.Save()

    End Sub

End Class
