' The page engine's stand-in, part 2 of 3: the page as Mono's DOM interfaces see it.
' This is a plain stand-in, not a browser engine: HtmlAgilityPack parses the fetched HTML, and these
' classes hand Mono's System.Windows.Forms.HtmlDocument/HtmlElement what they ask for (title, url,
' elements by tag name, attributes, the active element, the page's source). No script, no layout.
' Members that nothing reaches are one-line stubs.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser.DOM
Imports Hap = HtmlAgilityPack

''' <summary>What a document and an element share: the parsed node and the page it belongs to.</summary>
Public MustInherit Class PageNode
    Implements INode

    Friend ReadOnly Node As Hap.HtmlNode
    Friend Page As PageDoc

    Protected Sub New(node As Hap.HtmlNode, page As PageDoc)
        Me.Node = node
        Me.Page = page
    End Sub

    ' Mono's HtmlElement "=" compares elements through INode.Equals: same parsed node, same element.
    Public Overrides Function Equals(obj As Object) As Boolean Implements INode.Equals
        Dim other = TryCast(obj, PageNode)
        Return other IsNot Nothing AndAlso other.Node Is Node
    End Function

    Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode
        Return Node.GetHashCode()
    End Function

    Public ReadOnly Property Owner As IDocument Implements INode.Owner
        Get
            Return Page
        End Get
    End Property

    Public ReadOnly Property LocalName As String Implements INode.LocalName
        Get
            Return Node.Name
        End Get
    End Property

    Public Function AppendChild(child As INode) As INode Implements INode.AppendChild : End Function
    Public Sub AttachEventHandler(eventName As String, handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
    Public Sub AttachEventHandler(eventName As String, handler As EventHandler) Implements INode.AttachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As EventHandler) Implements INode.DetachEventHandler : End Sub
    Public Sub FireEvent(eventName As String) Implements INode.FireEvent : End Sub
    Public Function InsertBefore(newChild As INode, refChild As INode) As INode Implements INode.InsertBefore : End Function
    Public Function RemoveChild(child As INode) As INode Implements INode.RemoveChild : End Function
    Public Function ReplaceChild(newChild As INode, oldChild As INode) As INode Implements INode.ReplaceChild : End Function
    Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
    Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
    Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
    Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
    Public ReadOnly Property LastChild As INode Implements INode.LastChild
    Public ReadOnly Property [Next] As INode Implements INode.Next
    Public ReadOnly Property Parent As INode Implements INode.Parent
    Public ReadOnly Property Previous As INode Implements INode.Previous
    Public ReadOnly Property [Type] As NodeType Implements INode.Type
    Public Property Value As String Implements INode.Value
    Public Event Click As NodeEventHandler Implements INode.Click
    Public Event DoubleClick As NodeEventHandler Implements INode.DoubleClick
    Public Event KeyDown As NodeEventHandler Implements INode.KeyDown
    Public Event KeyPress As NodeEventHandler Implements INode.KeyPress
    Public Event KeyUp As NodeEventHandler Implements INode.KeyUp
    Public Event MouseDown As NodeEventHandler Implements INode.MouseDown
    Public Event MouseEnter As NodeEventHandler Implements INode.MouseEnter
    Public Event MouseLeave As NodeEventHandler Implements INode.MouseLeave
    Public Event MouseMove As NodeEventHandler Implements INode.MouseMove
    Public Event MouseOver As NodeEventHandler Implements INode.MouseOver
    Public Event MouseUp As NodeEventHandler Implements INode.MouseUp
    Public Event OnBlur As NodeEventHandler Implements INode.OnBlur
    Public Event OnFocus As NodeEventHandler Implements INode.OnFocus

    ''' <summary>The elements under a node with a tag name ("*" for all), in document order.</summary>
    Friend Function Find(tagName As String) As PageList
        Dim list As New PageList()
        Dim tag = If(tagName, "*").ToLowerInvariant()
        For Each n In Node.Descendants()
            If n.NodeType = Hap.HtmlNodeType.Element AndAlso (tag = "*" OrElse n.Name = tag) Then list.Add(New PageElement(n, Page))
        Next
        Return list
    End Function
End Class

''' <summary>One element of the page. href and src read as absolute addresses, as IE gives them.</summary>
Public Class PageElement
    Inherits PageNode
    Implements IElement

    Friend Sub New(node As Hap.HtmlNode, page As PageDoc)
        MyBase.New(node, page)
    End Sub

    Public Function GetAttribute(name As String) As String Implements IElement.GetAttribute
        Dim raw = Node.GetAttributeValue(name, CStr(Nothing))
        If raw Is Nothing Then Return ""
        raw = Hap.HtmlEntity.DeEntitize(raw).Trim()
        Select Case name.ToLowerInvariant()
            Case "href", "src", "action" : Return Page.Resolve(raw)
        End Select
        Return raw
    End Function

    Public Function HasAttribute(name As String) As Boolean Implements IElement.HasAttribute
        Return Node.Attributes.Contains(name)
    End Function

    Public Function GetElementsByTagName(id As String) As IElementCollection Implements IElement.GetElementsByTagName
        Return Find(id)
    End Function

    Public ReadOnly Property TagName As String Implements IElement.TagName
        Get
            Return If(Node.NodeType = Hap.HtmlNodeType.Document, "HTML", Node.Name.ToUpperInvariant())
        End Get
    End Property

    Public ReadOnly Property All As IElementCollection Implements IElement.All
        Get
            Return Find("*")
        End Get
    End Property

    Public ReadOnly Property Children As IElementCollection Implements IElement.Children
        Get
            Dim list As New PageList()
            For Each n In Node.ChildNodes
                If n.NodeType = Hap.HtmlNodeType.Element Then list.Add(New PageElement(n, Page))
            Next
            Return list
        End Get
    End Property

    Public Property InnerText As String Implements IElement.InnerText
        Get
            Return PageDoc.TextOf(Node)
        End Get
        Set(value As String)
        End Set
    End Property

    Public Property InnerHTML As String Implements IElement.InnerHTML
        Get
            Return Node.InnerHtml
        End Get
        Set(value As String)
        End Set
    End Property

    ' The root element gives the page's whole source, so WebBrowser.DocumentText is the page as fetched.
    Public Property OuterHTML As String Implements IElement.OuterHTML
        Get
            Return If(Node Is Page.Root, Page.Source, Node.OuterHtml)
        End Get
        Set(value As String)
        End Set
    End Property

    Public Overloads Function AppendChild(child As IElement) As IElement Implements IElement.AppendChild : End Function
    Public Sub Blur() Implements IElement.Blur : End Sub
    Public Sub Focus() Implements IElement.Focus : End Sub
    Public Overrides Function GetHashCode() As Integer Implements IElement.GetHashCode
        Return MyBase.GetHashCode()
    End Function
    Public Sub ScrollIntoView(alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
    Public Sub SetAttribute(name As String, value As String) Implements IElement.SetAttribute : End Sub
    Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
    Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
    Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
    Public Property Disabled As Boolean Implements IElement.Disabled
    Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
    Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
    Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
    Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
    Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
    Public Property OuterText As String Implements IElement.OuterText
    Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
    Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
    Public Property ScrollTop As Integer Implements IElement.ScrollTop
    Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
    Public Property Style As String Implements IElement.Style
    Public Property TabIndex As Integer Implements IElement.TabIndex
End Class

''' <summary>The loaded page: its address, its source and the parsed tree.</summary>
Public Class PageDoc
    Inherits PageNode
    Implements IDocument

    Friend ReadOnly Source As String
    Friend ReadOnly Address As String
    ''' <summary>The element a link click or right click made active; Nothing means the body.</summary>
    Friend ActiveElement As PageElement

    Friend Sub New(source As String, address As String)
        MyBase.New(Parse(source), Nothing)
        Page = Me
        Me.Source = source
        Me.Address = address
    End Sub

    Private Shared Function Parse(source As String) As Hap.HtmlNode
        Dim d As New Hap.HtmlDocument()
        d.LoadHtml(source)
        Return d.DocumentNode
    End Function

    Private Function First(tag As String) As Hap.HtmlNode
        Return Node.Descendants(tag).FirstOrDefault()
    End Function

    ''' <summary>The html element, or the document node when the page has none.</summary>
    Friend ReadOnly Property Root As Hap.HtmlNode
        Get
            Return If(First("html"), Node)
        End Get
    End Property

    ''' <summary>An address on the page made absolute against the page (or its base element).</summary>
    Friend Function Resolve(href As String) As String
        Dim b = First("base")
        Dim baseText = If(b IsNot Nothing, b.GetAttributeValue("href", Address), Address)
        Dim baseUri As Uri = Nothing, result As Uri = Nothing
        If Uri.TryCreate(baseText, UriKind.Absolute, baseUri) AndAlso baseUri.Scheme <> "about" AndAlso
           Uri.TryCreate(baseUri, href, result) Then Return result.AbsoluteUri
        Return href
    End Function

    ''' <summary>Readable text under a node: no script or style, whitespace folded, blocks on their own lines.</summary>
    Friend Shared Function TextOf(n As Hap.HtmlNode) As String
        Dim sb As New StringBuilder()
        Walk(n, sb)
        Return Regex.Replace(sb.ToString(), " *\n[ \n]*", vbLf).Trim()
    End Function

    Private Shared Sub Walk(n As Hap.HtmlNode, sb As StringBuilder)
        If n.NodeType = Hap.HtmlNodeType.Text Then
            sb.Append(Regex.Replace(Hap.HtmlEntity.DeEntitize(n.InnerText), "\s+", " "))
        ElseIf n.NodeType <> Hap.HtmlNodeType.Comment Then
            Select Case n.Name
                Case "script", "style", "head", "title", "noscript", "template" : Return
            End Select
            For Each c In n.ChildNodes
                Walk(c, sb)
            Next
            Select Case n.Name
                Case "p", "div", "br", "li", "tr", "h1", "h2", "h3", "h4", "h5", "h6", "table", "ul", "ol", "pre", "form", "section", "article", "header", "footer", "blockquote", "dt", "dd"
                    sb.Append(vbLf)
            End Select
        End If
    End Sub

    Private Function Elem(n As Hap.HtmlNode) As PageElement
        Return If(n Is Nothing, Nothing, New PageElement(n, Me))
    End Function

    Public Property Title As String Implements IDocument.Title
        Get
            Dim t = First("title")
            Return If(t Is Nothing, "", Regex.Replace(Hap.HtmlEntity.DeEntitize(t.InnerText), "\s+", " ").Trim())
        End Get
        Set(value As String)
        End Set
    End Property

    Public ReadOnly Property Url As String Implements IDocument.Url
        Get
            Return Address
        End Get
    End Property

    Public ReadOnly Property Active As IElement Implements IDocument.Active
        Get
            Return If(ActiveElement, Body)
        End Get
    End Property

    Public ReadOnly Property Body As IElement Implements IDocument.Body
        Get
            Return If(Elem(First("body")), DocumentElement)
        End Get
    End Property

    Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
        Get
            Return Elem(Root)
        End Get
    End Property

    Public Function GetElementsByTagName(id As String) As IElementCollection Implements IDocument.GetElementsByTagName
        Return Find(id)
    End Function

    Public Function GetElementById(id As String) As IElement Implements IDocument.GetElementById
        Return Elem(Node.Descendants().FirstOrDefault(Function(n) n.GetAttributeValue("id", "") = id))
    End Function

    Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
        Get
            Return Find("img")
        End Get
    End Property

    Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
        Get
            Dim list As New PageList()
            For Each e As PageElement In Find("*")
                If (e.Node.Name = "a" OrElse e.Node.Name = "area") AndAlso e.HasAttribute("href") Then list.Add(e)
            Next
            Return list
        End Get
    End Property

    Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
        Get
            Return Find("form")
        End Get
    End Property

    Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
        Get
            Return Find("a")
        End Get
    End Property

    Public ReadOnly Property Domain As String Implements IDocument.Domain
        Get
            Dim u As Uri = Nothing
            Return If(Uri.TryCreate(Address, UriKind.Absolute, u), u.Host, "")
        End Get
    End Property

    Friend Sub RaiseLoadStopped()
        RaiseEvent LoadStopped(Me, EventArgs.Empty)
    End Sub

    Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
    Public Function CreateAttribute(name As String) As IAttribute Implements IDocument.CreateAttribute : End Function
    Public Function CreateElement(tagName As String) As IElement Implements IDocument.CreateElement : End Function
    Public Function GetElement(x As Integer, y As Integer) As IElement Implements IDocument.GetElement : End Function
    Public Overrides Function GetHashCode() As Integer Implements IDocument.GetHashCode
        Return MyBase.GetHashCode()
    End Function
    Public Function InvokeScript(script As String) As String Implements IDocument.InvokeScript : End Function
    Public Sub Write(text As String) Implements IDocument.Write : End Sub
    Public Property ActiveLinkColor As String = "" Implements IDocument.ActiveLinkColor
    Public ReadOnly Property Applets As IElementCollection = New PageList() Implements IDocument.Applets
    Public Property BackColor As String = "" Implements IDocument.BackColor
    Public Property Background As String = "" Implements IDocument.Background
    Public Property Charset As String = "utf-8" Implements IDocument.Charset
    Public Property Cookie As String = "" Implements IDocument.Cookie
    Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
    Public Property ForeColor As String = "" Implements IDocument.ForeColor
    Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
    Public Property LinkColor As String = "" Implements IDocument.LinkColor
    Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
    Public Property VisitedLinkColor As String = "" Implements IDocument.VisitedLinkColor
    Public ReadOnly Property Window As IWindow Implements IDocument.Window
End Class

''' <summary>A list of elements, as Mono's HtmlElementCollection enumerates it.</summary>
Public Class PageList
    Inherits ArrayList
    Implements IElementCollection

    Private Property ElementAt(index As Integer) As IElement Implements IElementCollection.Item
        Get
            Return CType(MyBase.Item(index), IElement)
        End Get
        Set(value As IElement)
            MyBase.Item(index) = value
        End Set
    End Property

    Private Property NodeAt(index As Integer) As INode Implements INodeList.Item
        Get
            Return CType(MyBase.Item(index), INode)
        End Get
        Set(value As INode)
            MyBase.Item(index) = value
        End Set
    End Property

    Public Overrides Function GetHashCode() As Integer Implements IElementCollection.GetHashCode, INodeList.GetHashCode
        Return MyBase.GetHashCode()
    End Function
End Class
