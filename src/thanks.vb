''' <summary>
''' Each of the form's three link labels opens a fresh Form7 window and sends the web browser in its
''' selected tab to a fixed address. Each handler shows the new form first. It then takes the
''' browser as the first child of the selected tab's attached control and replaces the built-in
''' right-click menu with the new form's ContextMenuStrip2. Finally it starts navigation, silences
''' script error dialogs and gives the tab this form's icon.
''' </summary>
Public Class thanks

    ''' <summary>
    ''' Nothing needs setting up before a link is clicked, so the Load handler is empty.
    ''' </summary>
    Private Sub thanks_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked

        ' Every click makes a separate window, so repeated clicks open several copies rather than
        ' reusing one.
        Dim newform As New Form7()
        newform.Show()
        ' DirectCast throws InvalidCastException if the selected tab's first child is not a
        ' WebBrowser, so this relies on Form7 putting one there by the time Show returns.
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        ' Turning off the browser's own menu above is what lets this strip appear on right-click
        ' instead.
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = newform.ContextMenuStrip2
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.facebook.com/jonah.pike.example")
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        newform.TabControl1.SelectedTab.Icon = Me.Icon

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked


        ' Same steps as the LinkLabel3 handler; only the address differs.
        Dim newform As New Form7()
        newform.Show()
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = newform.ContextMenuStrip2
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.facebook.com/rowan.hale.example")
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        newform.TabControl1.SelectedTab.Icon = Me.Icon

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked


        ' Same steps again, with a third address.
        Dim newform As New Form7()
        newform.Show()
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).IsWebBrowserContextMenuEnabled = False
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ContextMenuStrip = newform.ContextMenuStrip2
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).Navigate("https://www.facebook.com/nolan.reyes.example")
        DirectCast(newform.TabControl1.SelectedTab.AttachedControl.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
        newform.TabControl1.SelectedTab.Icon = Me.Icon

    End Sub
End Class
