Public Class Form11

    ''' <summary>
    ''' Filled when the window loads, so a reopened window also shows the entries saved since,
    ''' as the "title  | url" strings they are stored as.
    ''' </summary>
    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each entry As String In My.Settings.Hi
            ListBox1.Items.Add(entry)
        Next
    End Sub
End Class
