' On load, copies the HTML source and title of the WebBrowser that is the first control of Form4's
' selected tab into this window.
Imports System.Windows.Forms
Public Class Form16

    Private Sub Form16_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        RichTextBoxEx1.Text = CType(Form4.TabControl1.SelectedTab.AttachedControl.Controls.Item(0), WebBrowser).DocumentText()
        Me.Text = "  Source Of " & CType(Form4.TabControl1.SelectedTab.AttachedControl.Controls.Item(0), WebBrowser).DocumentTitle()

    End Sub
End Class
