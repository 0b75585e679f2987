' Handles the browser window's tool, link and image commands, each working on the WebBrowser that
' is the first child control of the selected tab's panel. The two image-saving handlers take every
' img element of that page and download each src with a WebRequest. CopyImageStream streams each
' download into a numbered file in a folder the user picks. Other handlers read the focused
' element's href to open or copy a link, reset window or theme settings, run script in the page,
' or show other forms and system tools.
Imports System.ComponentModel
Imports System.Drawing.Printing
Partial Public Class Form7
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Command identifiers in the OLECMDID numbering; only the page zoom command is defined here.
    ''' </summary>
    Private Enum Exec As Integer

        OLECMDID_OPTICAL_ZOOM = 63 'This command sets or gets the web page zoom value. Argin must be int (zoom factor).

    End Enum

    ''' <summary>
    ''' Execution options that go with such a command and decide whether the browser prompts the
    ''' user.
    ''' </summary>
    Private Enum ExecOpt As Integer

        OLECMDEXECOPT_DODEFAULT = 0 'Do default command.
        OLECMDEXECOPT_PROMPTUSER = 1 'Prompt user.
        OLECMDEXECOPT_DONTPROMPTUSER = 2 'Don't prompt user.
        OLECMDEXECOPT_SHOWHELP = 3 'Display help.

    End Enum


    Private Sub SaveAllImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllImagesToolStripMenuItem.Click
        ' Any error makes execution go on with the following statement instead of leaving the
        ' handler, so the loop carries on to later images.
        On Error Resume Next
        ' The image list is read before the folder dialog opens, so it reflects the page as it was
        ' when the menu item was clicked.
        Dim elmCollection As HtmlElementCollection = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.GetElementsByTagName("img")
        Dim Fld As New FolderBrowserDialog
        ' The counter is raised before each save, so names start at img1; the third image in the
        ' collection becomes img3.jpg.
        Dim current As Integer = 0
        If Fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each elem As HtmlElement In elmCollection
                current = current + 1
                Dim strLink As String = elem.GetAttribute("src")
                Dim reqObj As System.Net.WebRequest
                Dim respObj As System.Net.HttpWebResponse
                ' The src value is used as the request URI just as GetAttribute returns it;
                ' WebRequest.Create chooses the request type from its scheme.
                reqObj = System.Net.WebRequest.Create(strLink)
                respObj = reqObj.GetResponse
                Dim sChunks As IO.Stream
                sChunks = respObj.GetResponseStream
                Dim fsImage As IO.Stream
                ' Every file gets a .jpg extension whatever the download holds. File.Create
                ' overwrites an existing file of the same name, so saving twice into one folder
                ' replaces img1.jpg onwards.
                fsImage = IO.File.Create(Fld.SelectedPath + "/img" + current.ToString + ".jpg")
                ' Using closes the file once copying ends; the response is closed after that,
                ' which also releases its stream.
                Using fsImage
                    CopyImageStream(sChunks, fsImage)
                End Using
                respObj.Close()
            Next
        End If


    End Sub

    Private Sub OpenInANewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenInANewWindowToolStripMenuItem.Click
        ' ActiveElement is the element that has focus in the page; its href becomes the address
        ' for the new window.
        Dim elem As HtmlElement = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement
        Dim l As String = elem.GetAttribute("href")
        ' A separate Form7 window is created and shown, then its selected tab's browser is sent to
        ' the link.
        Dim myform As New Form7
        myform.Show()
        CType(myform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate(l)


    End Sub

    Private Sub NormalModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalModeToolStripMenuItem.Click
        ' Normal mode needs all three settings at once: normal window state, sizable border and
        ' not topmost; if any one differs, all three are reset.
        If Me.WindowState = FormWindowState.Normal And Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable And Me.TopMost = False Then
            MsgBox("Epsilon Is Already In Normal Mode", MsgBoxStyle.Information, Title:="Epsilon")
        Else
            Me.WindowState = FormWindowState.Normal
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.TopMost = False
        End If
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' Opens the browser's own page properties dialog for the current tab.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ShowPropertiesDialog()

    End Sub

    Private Sub TabControlPanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Click

    End Sub

    Private Sub SaveImagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImagesToolStripMenuItem.Click
        ' This handler sets no error trap, so a failed request or file create raises an exception
        ' and ends the loop there.
        Dim elmCollection As HtmlElementCollection = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.GetElementsByTagName("img")
        Dim total As Integer
        Dim current As Integer
        total = elmCollection.Count
        ' Numbering starts at 1 and rises after each saved image, which gives the same img1, img2
        ' names as the save-all handler.
        current = 1
        Dim Fld As New FolderBrowserDialog
        If Fld.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each elem As HtmlElement In elmCollection
                Dim strLink As String = elem.GetAttribute("src")
                Dim reqObj As System.Net.WebRequest
                Dim respObj As System.Net.HttpWebResponse
                reqObj = System.Net.WebRequest.Create(strLink)
                respObj = reqObj.GetResponse
                Dim sChunks As IO.Stream
                sChunks = respObj.GetResponseStream
                Dim fsImage As IO.Stream
                fsImage = IO.File.Create(Fld.SelectedPath + "/img" + current.ToString + ".jpg")
                Using fsImage
                    CopyImageStream(sChunks, fsImage)
                End Using
                respObj.Close()
                current = current + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies source to target in 4096-byte chunks until Read returns 0, which marks the end of the
    ''' stream. A read may return fewer bytes than asked for, so only that count is written each
    ''' time.
    ''' </summary>
    Friend Shared Sub CopyImageStream(ByVal source As IO.Stream, ByVal target As IO.Stream)
        Dim buffer(4095) As Byte
        Dim read As Integer = source.Read(buffer, 0, buffer.Length)
        Do While read > 0
            target.Write(buffer, 0, read)
            ' Downloads run on the UI thread, so DoEvents lets the form repaint and handle input
            ' between chunks; it also lets other handlers run in the middle of a copy.
            Application.DoEvents()
            read = source.Read(buffer, 0, buffer.Length)
        Loop
    End Sub

    Private Sub Wb_NewWindow2(ByVal ppDisp As Object, ByVal Cancel As Boolean)
        Dim NewForm As Form7 'new instance...
        NewForm = New Form7
        ppDisp = NewForm.MemberwiseClone.Tabcontrol1.Object
        NewForm.Show()

    End Sub

    Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ViewAllBrowsersBrowsingHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAllBrowsersBrowsingHistoryToolStripMenuItem.Click
        ' Passing a folder path to Process.Start opens that folder, here the user's History
        ' special folder, in the shell.
        System.Diagnostics.Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.History))


    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick

    End Sub

    Private Sub GetAllLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetAllLinksToolStripMenuItem.Click
        ' Form1 is used through its default instance, so repeated clicks show the same window.
        Form1.Show()
    End Sub

    Private Sub GetIPFromHostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetIPFromHostToolStripMenuItem.Click
        ' ShowDialog blocks this window until the dialog closes.
        Form15.ShowDialog()

    End Sub

    Private Sub ToolStripTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click
        ' The box is cleared only while it still holds the exact placeholder text, so text the
        ' user typed survives a click.
        If ToolStripTextBox2.Text = "Search Here" Then
            ToolStripTextBox2.Text = ""
        End If

    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click

    End Sub

    Private Sub ProxyGrabberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyGrabberToolStripMenuItem.Click
        Form17.Show()
    End Sub

    Private Sub AToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub InspectElementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InspectElementToolStripMenuItem.Click
        ' The javascript: address runs script in the current page instead of loading a new one: it
        ' makes the body editable in place, and void 0 keeps the result from replacing the page.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("javascript:document.body.contentEditable='true'; document.designMode='on'; void 0")

    End Sub

    Private Sub ItemPanel1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub Button1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OnScreenKeyBoardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnScreenKeyBoardToolStripMenuItem.Click
        ' Starts the system on-screen keyboard by executable name, found through the search path.
        System.Diagnostics.Process.Start("osk")

    End Sub

    Private Sub Button1_Click_5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub AToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AToolStripMenuItem1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim elem As HtmlElement = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement
        Dim l As String = elem.GetAttribute("href")
        TextBox3.Text = l

    End Sub

    Private Sub CopyLinkLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyLinkLocationToolStripMenuItem.Click
        On Error Resume Next
        ' The href is placed in TextBox3 and copied to the clipboard from there, so the text box
        ' shows the copied link as well.
        Dim elem As HtmlElement = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ActiveElement
        Dim l As String = elem.GetAttribute("href")
        TextBox3.Text = l
        Clipboard.SetText(TextBox3.Text)

    End Sub

    Private Sub ChangeThemeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form7_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged

    End Sub

    Private Sub TabControl1_SelectedTabChanging(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles TabControl1.SelectedTabChanging

    End Sub

    Private Sub TabControl1_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.StyleChanged

    End Sub

    Private Sub SaveImageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageAsToolStripMenuItem.Click
        ' Saves no file; it only turns the browser's built-in context menu back on for the current
        ' tab.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = True

    End Sub

    Private Sub ChangeThemeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeThemeToolStripMenuItem1.Click
        ' Flips ThemeAware on each click, between following and ignoring the system theme.
        If TabControl1.ThemeAware = False Then
            TabControl1.ThemeAware = True
        Else
            TabControl1.ThemeAware = False
        End If

    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("http://updates.example/")

    End Sub

    Private Sub ProxyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyToolStripMenuItem.Click
        ' This window is hidden rather than closed, so it stays loaded with its tabs while Form4
        ' is shown.
        Me.Hide()
        Form4.Show()

    End Sub

    Private Sub InspectElementToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InspectElementToolStripMenuItem1.Click
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("javascript:document.body.contentEditable='true'; document.designMode='on'; void 0")

    End Sub

    Private Sub CopyToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' Runs the document's copy command on the current selection in the page; errors are
        ' skipped.
        CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.ExecCommand("copy", False, VariantType.Null)

    End Sub

    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next

    End Sub
End Class
