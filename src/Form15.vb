Imports System.Net
Public Class Form15

    ''' <summary>
    ''' Lists every address DNS gives for the host name. A name that does not resolve is reported
    ''' in a message box and leaves the list empty.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ListBox1.Items.Clear()
        Try
            For Each address As IPAddress In Dns.GetHostAddresses(TextBox1.Text)
                ListBox1.Items.Add(address.ToString)
            Next
        Catch ex As Exception
            MsgBox("Could not get the IP of " & TextBox1.Text & ": " & ex.Message, MsgBoxStyle.Exclamation, "Epsilon")
        End Try
    End Sub
End Class
