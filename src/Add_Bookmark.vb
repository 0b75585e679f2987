Public Class Add_Bookmark

    ''' <summary>
    ''' Stores the entry in the same "title  | url" form that Bookmark This Page uses, and saves
    ''' the settings at once.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.Bookmarks.Add(TextBox1.Text & "  | " & TextBox2.Text)
        My.Settings.Save()
        Me.Close()
    End Sub
End Class
