Imports System.Net.Mail
Public Class happy

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SendFeedback("Happy", TextBox2.Text, RichTextBox1.Text) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mails the message from the given address to My.Settings.FeedbackAddress through
    ''' My.Settings.SmtpHost and SmtpPort, with the mood in the subject. The sad form sends through
    ''' this too. A failure is shown as a message and returns False, so the form stays open.
    ''' </summary>
    Friend Shared Function SendFeedback(ByVal mood As String, ByVal fromAddress As String, ByVal message As String) As Boolean
        Try
            Using mail As New MailMessage(fromAddress, My.Settings.FeedbackAddress, "Epsilon Feedback: " & mood, message)
                Using smtp As New SmtpClient(My.Settings.SmtpHost, My.Settings.SmtpPort)
                    smtp.Send(mail)
                End Using
            End Using
            Return True
        Catch ex As Exception
            MsgBox("Your feedback could not be sent: " & ex.Message, MsgBoxStyle.Critical, "Epsilon")
            Return False
        End Try
    End Function
End Class
