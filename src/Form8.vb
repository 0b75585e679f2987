''' <summary>
''' Offers two links, each hiding this form and opening a default form instance modally: happy or
''' sad, after clearing its text fields.
''' </summary>
Public Class Form8

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Me.Hide()
        ' The fields are cleared before ShowDialog, so the shared default instance opens empty
        ' even after earlier use.
        happy.RichTextBox1.Text = ""
        happy.TextBox2.Text = ""
        happy.ShowDialog()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Me.Hide()
        sad.RichTextBox1.Text = ""
        sad.TextBox1.Text = ""
        sad.ShowDialog()

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
