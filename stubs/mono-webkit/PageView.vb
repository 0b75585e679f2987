' The page engine's stand-in, part 3 of 3: the plain view shown inside the WebBrowser control.
' Not a renderer: it lists the page's title, its text and its links, top to bottom. A left click on
' a link follows it (target=_blank asks for a new window); a right click makes the link the active
' element before the page menu opens.
Imports System.Drawing
Imports System.Windows.Forms

Public Class PageView
    Inherits FlowLayoutPanel

    Private ReadOnly engine As Engine
    Private Const MaxText As Integer = 8000
    Private Const MaxLinks As Integer = 300

    Friend Sub New(engine As Engine)
        Me.engine = engine
        FlowDirection = FlowDirection.TopDown
        WrapContents = False
        AutoScroll = True
        BackColor = Color.White
        Padding = New Padding(8)
    End Sub

    Friend Sub ShowPage(page As PageDoc)
        SuspendLayout()
        For Each c As Control In Controls.Cast(Of Control)().ToList()
            c.Dispose()
        Next
        Controls.Clear()
        AddText(page.Title, New Font(Font.FontFamily, 14, FontStyle.Bold), Color.Black)
        AddText(page.Address, Font, Color.DimGray)
        Dim text = PageDoc.TextOf(If(page.First("body"), page.Node))
        If text.Length > MaxText Then text = text.Substring(0, MaxText) & " ..."
        AddText(text, Font, Color.Black)
        Dim links = page.Find("a").Cast(Of PageElement)().Where(Function(a) a.Node.Attributes.Contains("href")).ToList()
        If links.Count > 0 Then AddText("Links", New Font(Font, FontStyle.Bold), Color.Black)
        For Each link In links
            If Controls.Count >= MaxLinks Then Exit For
            Dim caption = PageDoc.TextOf(link.Node).Replace(vbLf, " ")
            Dim l As New LinkLabel With {.AutoSize = True, .UseMnemonic = False, .Tag = link, .Text = If(caption = "", link.GetAttribute("href"), caption)}
            AddHandler l.LinkClicked, AddressOf LinkClicked
            Controls.Add(l)
        Next
        FitWidth()
        ResumeLayout()
    End Sub

    Private Sub AddText(text As String, font As Font, color As Color)
        If String.IsNullOrEmpty(text) Then Return
        Dim l As New Label With {.AutoSize = True, .UseMnemonic = False, .Text = text, .Font = font, .ForeColor = color, .Margin = New Padding(3, 3, 3, 9)}
        Controls.Add(l)
    End Sub

    ' Long lines wrap at the view's width. Callers suspend layout: one layout for all, not one each.
    Private Sub FitWidth()
        For Each c As Control In Controls
            c.MaximumSize = New Size(Math.Max(100, ClientSize.Width - 40), 0)
        Next
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        SuspendLayout()
        FitWidth()
        ResumeLayout()
        MyBase.OnResize(e)
    End Sub

    Private Sub LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        If e.Button = MouseButtons.Left Then engine.FollowLink(CType(CType(sender, Control).Tag, PageElement))
    End Sub

    ' Mono passes a right click's WM_CONTEXTMENU from a label up to its parents, with the label's handle
    ' in WParam; going on up, it reaches the WebBrowser, which opens its ContextMenuStrip.
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = &H7B AndAlso engine.ContextMenu(TryCast(FromHandle(m.WParam)?.Tag, PageElement)) Then Return
        MyBase.WndProc(m)
    End Sub
End Class
