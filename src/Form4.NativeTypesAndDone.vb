Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Private Enum Exec As Integer

        OLECMDID_OPTICAL_ZOOM = 63 'This command sets or gets the web page zoom value. Argin must be int (zoom factor).

    End Enum

    Private Enum ExecOpt As Integer

        OLECMDEXECOPT_DODEFAULT = 0 'Do default command.
        OLECMDEXECOPT_PROMPTUSER = 1 'Prompt user.
        OLECMDEXECOPT_DONTPROMPTUSER = 2 'Don't prompt user.
        OLECMDEXECOPT_SHOWHELP = 3 'Display help.

    End Enum

    ''' <summary>
    ''' WinINet's INTERNET_PROXY_INFO, which Useproxy fills and marshals for INTERNET_OPTION_PROXY.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)> _
    Private Structure STRUCT_INTERNET_PROXY_INFO
        Public dwAccessType As Integer
        Public Proxy As IntPtr
        Public ProxyBypass As IntPtr
    End Structure

    ''' <summary>
    ''' Updates the selected tab and the window from the selected tab's page, as Form7's Done does:
    ''' the page title, the error page renamed, and the site's favicon once the status reads "Done".
    ''' </summary>
    Private Sub Done(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        On Error Resume Next
        Dim page As WebBrowser = CType(TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser)
        TabControl1.SelectedTab.Text = page.DocumentTitle
        Text = page.DocumentTitle
        If page.DocumentTitle = ("Internet Explorer cannot display the webpage") Then
            TabControl1.SelectedTab.Text = ("Epsilon cannot display the webpage")
            Text = ("Epsilon cannot display the webpage")
        End If
        If ToolStripTextBox1.Text = ("about:blank") Then
            TabControl1.SelectedTab.Text = ("About:blank")
            Text = ("Epsilon")
        ElseIf ToolStripStatusLabel1.Text = ("Done") Then
            Dim FavResp As System.Net.WebResponse = System.Net.WebRequest.Create("http://" & page.Url.Host & "/favicon.ico").GetResponse()
            TabControl1.SelectedTab.Image = Image.FromStream(FavResp.GetResponseStream)
            FavResp.Close()
        Else
            TabControl1.SelectedTab.Icon = Me.Icon
        End If
    End Sub

End Class
