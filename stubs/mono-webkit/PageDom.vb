' The page engine's stand-in, part 2 of 3: the page as Mono's DOM interfaces see it.
' A plain stand-in, not a browser engine: HtmlAgilityPack parses the fetched HTML, and these classes
' give Mono's HtmlDocument/HtmlElement what the program asks for: title, url, source, elements by
' tag name, attributes (href and src made absolute), the active element. No script, no layout.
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

    ''' <summary>The elements under this node with a tag name ("*" for all), in document order.</summary>
    Friend Function Find(tagName As String) As PageList
        Dim list As New PageList()
        Dim tag = If(tagName, "*").ToLowerInvariant()
        For Each n In Node.Descendants()
            If n.NodeType = Hap.HtmlNodeType.Element AndAlso (tag = "*" OrElse n.Name = tag) Then list.Add(New PageElement(n, Page))
        Next
        Return list
    End Function

    ' Mono's HtmlElement "=" asks INode.Equals: the same parsed node is the same element.
    Public Overrides Function Equals(obj As Object) As Boolean Implements INode.Equals
        Return TypeOf obj Is PageNode AndAlso CType(obj, PageNode).Node Is Node
    End Function

    Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode
        Return Node.GetHashCode()
    End Function

    ''' <summary>
    ''' The tree edits here and at InsertBefore, RemoveChild and ReplaceChild change nothing and
    ''' return Nothing, whereas a DOM node adds, moves or removes the child and returns it.
    ''' </summary>
    Public Function AppendChild(child As INode) As INode Implements INode.AppendChild : End Function
    ''' <summary>
    ''' Handlers passed to the attach and detach methods are dropped, FireEvent does nothing, and
    ''' none of the events below is ever raised, unlike a DOM node, which dispatches them.
    ''' </summary>
    Public Sub AttachEventHandler(eventName As String, handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
    Public Sub AttachEventHandler(eventName As String, handler As EventHandler) Implements INode.AttachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As EventHandler) Implements INode.DetachEventHandler : End Sub
    Public Sub FireEvent(eventName As String) Implements INode.FireEvent : End Sub
    Public Function InsertBefore(newChild As INode, refChild As INode) As INode Implements INode.InsertBefore : End Function
    Public Function RemoveChild(child As INode) As INode Implements INode.RemoveChild : End Function
    Public Function ReplaceChild(newChild As INode, oldChild As INode) As INode Implements INode.ReplaceChild : End Function
    Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
    ''' <summary>
    ''' These node properties always read Nothing or zero, so Parent, ChildNodes and the siblings
    ''' cannot walk the tree as in a DOM; here only Find walks it.
    ''' </summary>
    Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
    Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
    Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
    Public ReadOnly Property LastChild As INode Implements INode.LastChild
    Public ReadOnly Property LocalName As String Implements INode.LocalName
    Public ReadOnly Property [Next] As INode Implements INode.Next
    Public ReadOnly Property Owner As IDocument Implements INode.Owner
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
        Dim lower = name.ToLowerInvariant()
        Return If(lower = "href" OrElse lower = "src", Page.Resolve(raw), raw)
    End Function

    Public Function GetElementsByTagName(id As String) As IElementCollection Implements IElement.GetElementsByTagName
        Return Find(id)
    End Function

    Public ReadOnly Property TagName As String Implements IElement.TagName
        Get
            Return If(Node.NodeType = Hap.HtmlNodeType.Document, "HTML", Node.Name.ToUpperInvariant())
        End Get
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
    Private Function ElementHash() As Integer Implements IElement.GetHashCode : End Function
    ''' <summary>
    ''' HasAttribute always gives False, even for an attribute that GetAttribute returns, whereas a
    ''' DOM element reports whether the attribute is present.
    ''' </summary>
    Public Function HasAttribute(name As String) As Boolean Implements IElement.HasAttribute : End Function
    Public Sub ScrollIntoView(alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
    ''' <summary>
    ''' SetAttribute ignores both arguments and leaves the page unchanged, unlike a DOM element,
    ''' which sets the attribute; the OuterHTML setter above drops its value too.
    ''' </summary>
    Public Sub SetAttribute(name As String, value As String) Implements IElement.SetAttribute : End Sub
    Public ReadOnly Property All As IElementCollection Implements IElement.All
    Public ReadOnly Property Children As IElementCollection Implements IElement.Children
    Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
    Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
    Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
    Public Property Disabled As Boolean Implements IElement.Disabled
    ''' <summary>
    ''' InnerHTML, InnerText, OuterText and Style only keep what was last assigned (Nothing at
    ''' first) and are not tied to the parsed node, whereas in a DOM they read and change the
    ''' element's content.
    ''' </summary>
    Public Property InnerHTML As String Implements IElement.InnerHTML
    Public Property InnerText As String Implements IElement.InnerText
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

    Friend Function First(tag As String) As Hap.HtmlNode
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
        Dim baseText = If(b Is Nothing, Address, b.GetAttributeValue("href", Address))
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
        ElseIf n.NodeType <> Hap.HtmlNodeType.Comment AndAlso
               Not {"script", "style", "head", "title", "noscript", "template"}.Contains(n.Name) Then
            For Each c In n.ChildNodes
                Walk(c, sb)
            Next
            If {"p", "div", "br", "li", "tr", "h1", "h2", "h3", "h4", "h5", "h6", "table", "ul", "ol", "pre",
                "form", "section", "article", "header", "footer", "blockquote", "dt", "dd"}.Contains(n.Name) Then sb.Append(vbLf)
        End If
    End Sub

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

    ' Nothing clicked yet: the body is active, as in IE.
    Public ReadOnly Property Active As IElement Implements IDocument.Active
        Get
            Return If(ActiveElement, New PageElement(If(First("body"), Root), Me))
        End Get
    End Property

    Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
        Get
            Return New PageElement(Root, Me)
        End Get
    End Property

    Public Function GetElementsByTagName(id As String) As IElementCollection Implements IDocument.GetElementsByTagName
        Return Find(id)
    End Function

    Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped
    Public Function CreateAttribute(name As String) As IAttribute Implements IDocument.CreateAttribute : End Function
    Public Function CreateElement(tagName As String) As IElement Implements IDocument.CreateElement : End Function
    Public Function GetElement(x As Integer, y As Integer) As IElement Implements IDocument.GetElement : End Function
    ''' <summary>
    ''' GetElementById always gives Nothing, whereas a DOM document returns the element with that
    ''' id; GetElementsByTagName is the lookup that works here.
    ''' </summary>
    Public Function GetElementById(id As String) As IElement Implements IDocument.GetElementById : End Function
    Private Function DocumentHash() As Integer Implements IDocument.GetHashCode : End Function
    Public Function InvokeScript(script As String) As String Implements IDocument.InvokeScript : End Function
    Public Sub Write(text As String) Implements IDocument.Write : End Sub
    Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
    Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
    Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
    Public Property BackColor As String Implements IDocument.BackColor
    Public Property Background As String Implements IDocument.Background
    ''' <summary>
    ''' Body always reads Nothing, even though Active falls back to the body element; a DOM document
    ''' gives the body element here.
    ''' </summary>
    Public ReadOnly Property Body As IElement Implements IDocument.Body
    Public Property Charset As String Implements IDocument.Charset
    Public Property Cookie As String Implements IDocument.Cookie
    Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
    Public ReadOnly Property Domain As String Implements IDocument.Domain
    Public Property ForeColor As String Implements IDocument.ForeColor
    Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
    Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
    Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
    Public Property LinkColor As String Implements IDocument.LinkColor
    Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
    Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
    Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
    Public ReadOnly Property Window As IWindow Implements IDocument.Window
End Class

''' <summary>A list of elements, as Mono's HtmlElementCollection enumerates it.</summary>
Public Class PageList
    Inherits ArrayList
    Implements IElementCollection

    ''' <summary>
    ''' Both indexers read Nothing and ignore assignments, so an item can only be reached by
    ''' enumerating the ArrayList, not by index as in a DOM collection.
    ''' </summary>
    Private Property ElementAt(index As Integer) As IElement Implements IElementCollection.Item
        Get : End Get
        Set(value As IElement) : End Set
    End Property

    Private Property NodeAt(index As Integer) As INode Implements INodeList.Item
        Get : End Get
        Set(value As INode) : End Set
    End Property
    Private Function ListHash() As Integer Implements IElementCollection.GetHashCode, INodeList.GetHashCode : End Function
End Class
