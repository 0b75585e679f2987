Public Class Form5

    ''' <summary>
    ''' Only hides the dialog: Form4 reads TextBox1 and TextBox2 as address:port before each of
    ''' its address-bar navigations.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
