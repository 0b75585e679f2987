Imports System.Net
Imports System.Net.Sockets
Imports Epsilon

''' <summary>
''' Each test drives Form7's menus on the window thread and answers its dialogs through UI.OnModal.
''' The tests share My.MySettings.Default and My.Forms default instances, so each one disposes the
''' forms it used in Finally.
''' </summary>
Public Class WindowsTests

    <Fact>
    Public Sub HistoryIsListedAndCleared()
        UI.Run(Sub()
                   Dim f As New Form7
                   Try
                       ' The listing must show the stored string unchanged, including the two
                       ' spaces before the bar.
                       Global.Epsilon.My.MySettings.Default.Hi.Add("Visited  | http://visited.example/")
                       f.ShowAllHistoryToolStripMenuItem.PerformClick()
                       ' The check reads through the My.Forms default instance of Form11, so the
                       ' menu command must fill that same instance.
                       Assert.Contains("Visited  | http://visited.example/", Global.Epsilon.My.MyProject.Forms.Form11.ListBox1.Items.Cast(Of String))
                       f.ClearAllBrowsingHistoryToolStripMenuItem.PerformClick()
                       Assert.Empty(Global.Epsilon.My.MyProject.Forms.Form11.ListBox1.Items)
                       ' Reload rereads the persisted settings, so the empty check proves the
                       ' clear was saved and not only changed in memory.
                       Global.Epsilon.My.MySettings.Default.Reload()
                       Assert.Empty(Global.Epsilon.My.MySettings.Default.Hi)
                   Finally
                       ' Accessing My.Forms.Form11 after disposal creates a fresh instance, so the
                       ' next test starts with an empty list.
                       Global.Epsilon.My.MyProject.Forms.Form11.Dispose()
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkIsAddedSavedAndListed()
        UI.Run(Sub()
                   Dim f As New Form7
                   Try
                       ' The handler has to be registered before the click, because PerformClick
                       ' blocks while the dialog is modal. The timer's tick runs inside that
                       ' dialog's message loop, fills in both fields and presses Button1.
                       UI.OnModal(Sub(dialog)
                                      ' Assigning the Form to Add_Bookmark is an implicit cast, so
                                      ' it throws if some other modal form shows up first.
                                      Dim add As Add_Bookmark = dialog
                                      add.TextBox1.Text = "Saved page"
                                      add.TextBox2.Text = "http://saved.example/"
                                      add.Button1.PerformClick()
                                  End Sub)
                       f.AddBookmarkToolStripMenuItem.PerformClick()
                       ' Reloading first means the assertion only passes if the bookmark was
                       ' saved, stored as title, two spaces, a bar and the URL.
                       Global.Epsilon.My.MySettings.Default.Reload()
                       Assert.Contains("Saved page  | http://saved.example/", Global.Epsilon.My.MySettings.Default.Bookmarks.Cast(Of String))
                       f.ShowBookmarksToolStripMenuItem.PerformClick()
                       Assert.Contains("Saved page  | http://saved.example/", Global.Epsilon.My.MyProject.Forms.Bookmarksvb.ListBox1.Items.Cast(Of String))
                   Finally
                       Global.Epsilon.My.MyProject.Forms.Bookmarksvb.Dispose()
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub HostNameGivesAddressesOrAMessage()
        UI.Run(Sub()
                   Dim f As New Form7
                   Dim found As New List(Of String)
                   Dim message As String = Nothing
                   Try
                       ' The inner OnModal is registered only after the localhost lookup has
                       ' finished. Its snapshot of open forms already contains Form15, so only the
                       ' box shown for the unresolvable name is handed to it.
                       UI.OnModal(Sub(dialog)
                                      Dim lookup As Form15 = dialog
                                      lookup.TextBox1.Text = "localhost"
                                      lookup.Button1.PerformClick()
                                      ' The results are read as soon as PerformClick returns, so
                                      ' the test relies on the lookup filling ListBox1
                                      ' synchronously.
                                      found.AddRange(lookup.ListBox1.Items.Cast(Of String))
                                      UI.OnModal(Sub(box)
                                                     ' Only the message's presence is checked, so any
                                                     ' modal box shown for the failed name passes.
                                                     message = String.Join(" ", box.Controls.Cast(Of Control).Select(Function(c) c.Text)) & box.Text
                                                     box.Close()
                                                 End Sub)
                                      lookup.TextBox1.Text = "no-such-host.invalid"
                                      lookup.Button1.PerformClick()
                                      ' Closing Form15 ends its modal loop, which is what lets the
                                      ' menu click below return.
                                      lookup.Close()
                                  End Sub)
                       f.GetIPFromHostToolStripMenuItem.PerformClick()
                       Assert.Contains("127.0.0.1", found)
                       Assert.NotNull(message)
                   Finally
                       f.Dispose()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub FeedbackReachesTheSmtpServer()
        ' Port 0 lets the system choose a free port, which is read back later from LocalEndpoint.
        Dim server As New TcpListener(IPAddress.Loopback, 0)
        server.Start()
        Dim received As String = Nothing
        Dim smtp As New Threading.Thread(Sub()
                                             Using client As TcpClient = server.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                                                 Dim reader As New IO.StreamReader(stream)
                                                 Dim writer As New IO.StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                                                 Dim mail As New Text.StringBuilder
                                                 ' The client waits for this 220 greeting. After it,
                                                 ' every command except DATA and QUIT just gets 250.
                                                 writer.WriteLine("220 test")
                                                 Do
                                                     Dim line As String = reader.ReadLine()
                                                     ' ReadLine returns Nothing when the client closes
                                                     ' the connection without sending QUIT.
                                                     If line Is Nothing Then Exit Do
                                                     If line.StartsWith("DATA") Then
                                                         writer.WriteLine("354 go on")
                                                         line = reader.ReadLine()
                                                         ' A line holding only "." ends the DATA section, so
                                                         ' received gets the headers and body without that
                                                         ' terminator.
                                                         Do Until line = "."
                                                             mail.AppendLine(line)
                                                             line = reader.ReadLine()
                                                         Loop
                                                         received = mail.ToString()
                                                         writer.WriteLine("250 ok")
                                                     ElseIf line.StartsWith("QUIT") Then
                                                         writer.WriteLine("221 bye")
                                                         Exit Do
                                                     Else
                                                         writer.WriteLine("250 ok")
                                                     End If
                                                 Loop
                                             End Using
                                         End Sub)
        smtp.Start()
        UI.Run(Sub()
                   ' The settings named SmtpHost and SmtpPort are pointed at the local listener
                   ' before Form7 is created.
                   Global.Epsilon.My.MySettings.Default("SmtpHost") = "127.0.0.1"
                   Global.Epsilon.My.MySettings.Default("SmtpPort") = CType(server.LocalEndpoint, IPEndPoint).Port
                   Dim f As New Form7
                   Try
                       ' The chain is: the menu opens a Form8 modally, its LinkLabel2 opens happy
                       ' modally, and happy's Button1 sends. Each handler is registered before the
                       ' step that blocks on the next modal.
                       UI.OnModal(Sub(choice)
                                      UI.OnModal(Sub(dialog)
                                                     Dim form As happy = dialog
                                                     form.TextBox2.Text = "user@example.com"
                                                     form.RichTextBox1.Text = "Works well"
                                                     form.Button1.PerformClick()
                                                 End Sub)
                                      UI.ClickLink(CType(choice, Form8).LinkLabel2)
                                  End Sub)
                       f.FeedbackToolStripMenuItem.PerformClick()
                   Finally
                       f.Dispose()
                   End Try
               End Sub)
        ' The 10-second limit keeps the test from hanging if no mail arrives. In that case
        ' received stays Nothing and the assertions below fail.
        smtp.Join(10000)
        server.Stop()
        ' received holds both the headers and the body, so each expected string may match in
        ' either part.
        Assert.Contains("Works well", received)
        Assert.Contains("Happy", received)
        Assert.Contains("feedback@epsilon.example", received)
    End Sub

End Class
