''' <summary>
''' Sends the text as Sad feedback through happy.SendFeedback, closing only when sending succeeds.
''' </summary>
Public Class sad

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If happy.SendFeedback("Sad", TextBox1.Text, RichTextBox1.Text) Then
            Me.Close()
        End If
    End Sub
End Class
