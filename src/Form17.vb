' Downloads a proxy listing page when the form loads, extracts every IP:port pattern into
' ListBox1, and lets the user save that list as a text file. The list box is the only state the
' load and save handlers share. An empty list shows an error instead of the save dialog.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Public Class Form17
    Private Sub Form17_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The request runs synchronously inside Load, so the form appears only after the whole
        ' page has been read.
        Dim myRequest As HttpWebRequest = WebRequest.Create("http://proxy-ip-list.com")
        Dim myResponse As HttpWebResponse = myRequest.GetResponse
        Dim myStreamReader As New StreamReader(myResponse.GetResponseStream())
        Dim fullPageSource As String = myStreamReader.ReadToEnd()
        myResponse.Close()
        Dim myRegex As New Regex("[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}:[0-9]{1,5}")
        Dim myMatchCollection As MatchCollection = myRegex.Matches(fullPageSource)
        For Each myMatch As Match In myMatchCollection
            ' Each Match object is stored; ToString returns its matched text for display and
            ' saving, and repeated addresses are kept.
            ListBox1.Items.Add(myMatch)
        Next
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ListBox1.Items.Count = 0 Then
            MessageBox.Show("Please click grab to grab proxies and then try saving", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else


            Dim Save As New SaveFileDialog
            Save.FileName = "Grabbed Proxies"
            Save.Filter = "Grabbed Proxies (*.txt)|*.txt|ALL Files (*.*)|*.*"
            Save.CheckPathExists = True
            If Save.ShowDialog(Me) <> DialogResult.OK Then
                Return
            End If

            Dim writer As New IO.StreamWriter(Save.FileName)

            'After setting the SaveFileDialog
            For i As Integer = 0 To ListBox1.Items.Count - 1
                'Each Item in listbox will be written as a line
                writer.WriteLine(ListBox1.Items(i))
            Next
            'Lastly close the write
            writer.Close()
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX1.Click
        If ListBox1.Items.Count = 0 Then
            MessageBox.Show("Please click grab to grab proxies and then try saving", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else


            Dim Save As New SaveFileDialog
            Save.FileName = "Grabbed Proxies"
            Save.Filter = "Grabbed Proxies (*.txt)|*.txt|ALL Files (*.*)|*.*"
            Save.CheckPathExists = True
            If Save.ShowDialog(Me) <> DialogResult.OK Then
                Return
            End If

            ' Opening the writer without append replaces any existing file at the chosen path.
            Dim writer As New IO.StreamWriter(Save.FileName)

            'After setting the SaveFileDialog
            For i As Integer = 0 To ListBox1.Items.Count - 1
                'Each Item in listbox will be written as a line
                writer.WriteLine(ListBox1.Items(i))
            Next
            'Lastly close the write
            writer.Close()
        End If
    End Sub
End Class
