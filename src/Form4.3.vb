Imports System.Runtime.InteropServices
Imports DevComponents.DotNetBar
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only ever holds the browser of the first tab created in Form4_Load.
    ''' </summary>
    Private WithEvents Wb As WebBrowser
    ''' <summary>
    ''' The browser whose Navigated, DocumentCompleted and ControlAdded events update the address
    ''' bar.
    ''' </summary>
    Public WithEvents brws As WebBrowser

    Private Sub Useproxy(ByVal StrProxy As String)

        Dim IP_Options As New STRUCT_INTERNET_PROXY_INFO
        IP_Options.dwAccessType = 3
        IP_Options.Proxy = Marshal.StringToHGlobalAnsi(StrProxy)
        IP_Options.ProxyBypass = Marshal.StringToHGlobalAnsi("Local")
        Dim ipotr As IntPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(IP_Options))
        Marshal.StructureToPtr(IP_Options, ipotr, True)
        Dim bret = InternetSetOption(IntPtr.Zero, 38, ipotr, Marshal.SizeOf(IP_Options))

    End Sub
    Public WithEvents oDoc As HtmlDocument

    Private Function IsPopupWindow() As Boolean
        On Error Resume Next
        ' If evaluating the condition throws, On Error Resume Next carries on into the Then
        ' branch, so any error here gives True rather than False.
        If ((CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.TagName = "BODY" Or CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement.TagName = "IFRAME")) Then
            Return True
        End If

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
    Private Sub ForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub BackwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub

    Private Sub RefresjaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shown modally before any tab exists. The proxy fields that later navigations read from
        ' Form5 are filled here.
        Form5.ShowDialog()
        Try
            ' Every tab panel holds its WebBrowser as Controls(0), and all handlers in this class
            ' depend on that. A control added to a panel ahead of the browser would break every
            ' cast.
            Dim tab As TabItem = Me.TabControl1.CreateTab("")
            Dim tab2 As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            Wb = New WebBrowser()
            Wb.Dock = DockStyle.Fill
            tab2.Controls.Add(Wb)
            Me.TabControl1.SelectedTab = tab

            ' The tab strip gets ContextMenuStrip1 while the browser gets ContextMenuStrip2. The
            ' built-in browser menu is turned off so the custom one shows instead.
            Me.TabControl1.ContextMenuStrip = ContextMenuStrip1
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
            'Event
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            ' Wrapped in Try so that a failure while building the first tab does not stop the form
            ' from opening.
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.google.com")
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True

        Catch ex As Exception

        End Try

    End Sub
    Private Sub ProxyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form5.ShowDialog()
    End Sub
    Private Sub AboutGalbelorsBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form2.ShowDialog()
    End Sub

    Private Sub FeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form8.ShowDialog()
    End Sub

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
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("http://www.google.com")
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.TabControl1.Controls.Remove(TabControl1.SelectedTab.AttachedControl)
    End Sub
    Private Sub FullScreenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This form is only hidden, not closed, so it stays loaded while Form7 is shown.
        Me.Hide()

        Form7.Show()

        MsgBox("Note: Full Screen Doesn't Support Proxy", vbCritical, "Note")

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub RefresjaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefresjaToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub
    Private Sub ReloaadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloaadToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Refresh()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub ForwardToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoForward()
    End Sub

    Private Sub BackwardToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackwardToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).GoBack()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub

    Private Sub StopToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Stop()
    End Sub


    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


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
        Me.WindowState = FormWindowState.Maximized
        Me.FormBorderStyle = FormBorderStyle.None
        Me.TopMost = True
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Requires a selected tab. With none left, tab is Nothing and reading AttachedControl
        ' throws, and nothing here catches it. The tab is removed from Tabs, then its panel from
        ' Controls, so the browser is no longer shown. RecalcLayout then redraws the strip.
        Dim tab As TabItem = TabControl1.SelectedTab

        TabControl1.Tabs.Remove(tab)
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        TabControl1.RecalcLayout()
    End Sub
    Private Sub CloseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same steps as ToolStripButton6_Click. Removing the panel is what takes the browser out
        ' of the form.
        Dim tab As TabItem = TabControl1.SelectedTab

        TabControl1.Tabs.Remove(tab)
        Me.TabControl1.Controls.Remove(tab.AttachedControl)
        TabControl1.RecalcLayout()

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.google.com")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps the brws field pointing at the selected tab's browser, so the address-bar handlers
        ' follow whichever tab is in front.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        Me.brws = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser)
    End Sub




    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form11.Show()
    End Sub

    Private Sub ShowBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Bookmarksvb.Show()
    End Sub

    Private Sub ShowPropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowPropertiesToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("Cut", False, vbNull)
    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("copy", False, vbNull)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("paste", False, vbNull)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("SelectAll", False, vbNull)
    End Sub

    Private Sub FndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FndToolStripMenuItem.Click
        ' Focus must move to the browser first, or the Ctrl+F keystroke goes to whichever control
        ' has focus instead.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Focus()
        System.Windows.Forms.SendKeys.Send("^f")
    End Sub

    Private Sub ZoomInnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInnToolStripMenuItem.Click
        Try

            Dim oDoc_ As Object = Nothing
            Dim ocmdtarget As Object = Nothing

            ' ActiveXInstance is late-bound, so ExecWB is resolved at run time. An error, for
            ' example before any document has loaded, is swallowed.
            oDoc_ = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance

            ' Sets an absolute zoom of 150 percent rather than stepping, so repeated clicks have
            ' no further effect.
            oDoc_.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 150, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click
        Try

            Dim oDoc_ As Object = Nothing
            Dim ocmdtarget As Object = Nothing

            oDoc_ = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ActiveXInstance

            ' Sets zoom back to an absolute 100 percent rather than stepping down from the current
            ' level.
            oDoc_.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DONTPROMPTUSER, 100, IntPtr.Zero)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OptionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem1.Click
        ' Opens the system Internet Options panel, which changes the settings the WebBrowser
        ' control reads.
        Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,0", vbNormalFocus)
    End Sub

    Private Sub ClearCookiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 4351")
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try

            Dim tab As TabItem = Me.TabControl1.CreateTab("  About:Blank  ")
            Dim tab2 As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            ' This local brws hides the field of the same name, so the field is not set here, and
            ' the address-bar handlers below do not follow this browser.
            Dim brws As WebBrowser = New WebBrowser()
            brws.Dock = DockStyle.Fill
            tab2.Controls.Add(brws)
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

    Private Sub NewTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTabToolStripMenuItem.Click
        Try

            Dim tab As TabItem = Me.TabControl1.CreateTab("  About:Blank  ")
            Dim tab2 As TabControlPanel = CType(tab.AttachedControl, TabControlPanel)
            Dim brws As WebBrowser = New WebBrowser()
            brws.Dock = DockStyle.Fill
            tab2.Controls.Add(brws)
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

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text)
        ' Navigates the selected tab to the address-bar text as typed, after the proxy has been
        ' applied.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(ToolStripTextBox1.Text)
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2
        'Event Handling
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
        AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done
    End Sub

    Private Sub GoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.google.com/search?q=" & ToolStripTextBox2.Text)
    End Sub

    Private Sub YahooToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahooToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.search.yahoo.com/search?p=" & ToolStripTextBox2.Text)
    End Sub

    Private Sub BingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BingToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.bing.com/search?q=" & ToolStripTextBox2.Text)
    End Sub

    Private Sub WikipediaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WikipediaToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("www.en.wikipedia.org/wiki/Special:Search?search=" & ToolStripTextBox2.Text)
    End Sub

    Private Sub toolStripTextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox1.KeyDown
        On Error Resume Next
        If e.Control And e.KeyCode = Keys.Enter Then
            ' Ctrl+Enter adds ".com" to what was typed, so "example" loads example.com. The proxy
            ' is set first so this request goes through it.
            Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text) 'Proxy 
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(Me.ToolStripTextBox1.Text & ".com")
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2

            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ProgressChanged, AddressOf Loading
            AddHandler CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).DocumentCompleted, AddressOf Done

        ElseIf e.KeyCode = Keys.Enter Then
            ' The proxy is set again before every address-bar navigation, because the values from
            ' Form5 are read fresh on each call.
            Useproxy(Form5.TextBox1.Text & ":" & Form5.TextBox2.Text)
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(Me.ToolStripTextBox1.Text) 'Navigate
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
            CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = ContextMenuStrip2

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

    Private Sub brws_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles brws.Navigated
        On Error Resume Next
        Me.ToolStripTextBox1.Text = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Url.ToString
    End Sub
End Class
