Imports System.Windows.Forms
Public Class Form14

    Private Sub Form14_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Form16 does the same for Form4. Assumes the selected tab's first child control is the
        ' WebBrowser showing the page.
        RichTextBoxEx1.Text = CType(Form7.TabControl1.SelectedTab.AttachedControl.Controls.Item(0), WebBrowser).DocumentText()
        Me.Text = "  Source Of " & CType(Form7.TabControl1.SelectedTab.AttachedControl.Controls.Item(0), WebBrowser).DocumentTitle()

    End Sub
End Class
