Public Class Form1

    ''' <summary>
    ''' Lists the href of every link on the page in the selected tab. The page is taken from
    ''' Form4 while it is shown (proxy mode, where Form7 is hidden) and from Form7 otherwise.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tabs As DevComponents.DotNetBar.TabControl = Form7.TabControl1
        If Form4.Visible Then
            tabs = Form4.TabControl1
        End If
        For Each link As HtmlElement In CType(tabs.SelectedTab.AttachedControl.Controls(0), WebBrowser).Document.GetElementsByTagName("a")
            ListBox1.Items.Add(link.GetAttribute("href"))
        Next
    End Sub
End Class
