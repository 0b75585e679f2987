' The page engine's stand-in, part 1 of 3: Mono.WebKit.WebBrowser, the engine that Mono's
' System.Windows.Forms.WebBrowser asks for when MONO_BROWSER_ENGINE=webkit.
' This is a plain stand-in, not a renderer: it fetches a page (http/https through WebRequest, so
' WebRequest.DefaultWebProxy applies; files from disk; about:blank), keeps each tab's history,
' raises the engine events that Mono's WebBrowser turns into Navigating, Navigated, ProgressChanged,
' StatusTextChanged, DocumentCompleted and NewWindow, and shows the page's title, text and links in
' a PageView. There is no script engine: a javascript: address does nothing.
'
' Why a proxy: IWebBrowser has an event (CreateNewWindow) whose delegate returns a Boolean, and
' Visual Basic cannot declare such an event (BC31084), so no VB class can say Implements IWebBrowser.
' Instead WebBrowser is a ContextBoundObject whose ProxyAttribute hands Mono a transparent proxy that
' agrees to be an IWebBrowser; each call on it is passed by name to the Engine below. Members the
' Engine lacks (the ones nothing reaches) answer Nothing, False or 0.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.WebBrowser.DOM
Imports MWB = Mono.WebBrowser

''' <summary>The class Mono.WebBrowser.Manager creates from the assembly "mono-webkit".</summary>
<EngineProxy>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

<AttributeUsage(AttributeTargets.Class)>
Public Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return CType(New EngineProxy().GetTransparentProxy(), MarshalByRefObject)
    End Function
End Class

''' <summary>Stands as the IWebBrowser and passes each call to the Engine method of the same name and parameters.</summary>
Public Class EngineProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private ReadOnly target As New Engine()

    Public Sub New()
        MyBase.New(GetType(WebBrowser))
    End Sub

    Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType.IsAssignableFrom(GetType(WebBrowser)) OrElse fromType Is GetType(MWB.IWebBrowser)
    End Function

    Public Property TypeName As String = GetType(WebBrowser).FullName Implements IRemotingTypeInfo.TypeName

    Public Overrides Function Invoke(msg As IMessage) As IMessage
        Dim construction = TryCast(msg, IConstructionCallMessage)
        If construction IsNot Nothing Then
            Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(construction, CType(GetTransparentProxy(), MarshalByRefObject))
        End If
        Dim c = CType(msg, IMethodCallMessage)
        Dim called = CType(c.MethodBase, MethodInfo)
        Dim types = called.GetParameters().Select(Function(p) p.ParameterType).ToArray()
        Dim m = GetType(Engine).GetMethod(c.MethodName, BindingFlags.Public Or BindingFlags.Instance, Nothing, types, Nothing)
        Try
            Dim result As Object = Nothing
            If m IsNot Nothing Then
                result = m.Invoke(target, c.Args)
            ElseIf called.ReturnType.IsValueType AndAlso called.ReturnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(called.ReturnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        Catch ex As TargetInvocationException
            Return New ReturnMessage(ex.InnerException, c)
        End Try
    End Function
End Class

''' <summary>The engine itself: what Mono's WebBrowser reaches through the IWebBrowser, and its INavigation.</summary>
Public Class Engine
    Implements INavigation

    Friend Const ErrorTitle As String = "Internet Explorer cannot display the webpage"

    Private host As System.Windows.Forms.WebBrowser   ' Mono's control that owns this engine
    Private view As PageView
    Private page As PageDoc
    Private serial As Integer        ' bumped by every navigation, reload and Stop; stale fetches are dropped
    Private request As WebRequest
    Private loading As Boolean       ' a navigation is in flight; a reload leaves it to finish
    Private ReadOnly history As New List(Of String)
    Private position As Integer = -1

    ' Mono's WebBrowserBase constructor calls this with its own window handle, then subscribes to the events.
    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
        host = TryCast(Control.FromHandle(handle), System.Windows.Forms.WebBrowser)
        If host Is Nothing Then Return False
        view = New PageView(Me) With {.Dock = DockStyle.Fill}
        host.Controls.Add(view)
        ' Runs before any handler the program adds, so DocumentTitle is set when theirs run.
        AddHandler host.DocumentCompleted, Sub(s, e) Prime(True)
        ' Mono runs finalizers at exit, when a call through the proxy fails ("Method has no body"), so a
        ' WebBrowser never disposed (a closed tab, a hidden window) would end the program with a fatal
        ' error. Its finalizer frees nothing that the exit does not, so it is switched off.
        GC.SuppressFinalize(host)
        Return True
    End Function

    Public ReadOnly Property Document As IDocument
        Get
            Return page
        End Get
    End Property

    Public ReadOnly Property Navigation As INavigation
        Get
            Return Me
        End Get
    End Property

    Public Sub Shutdown()
        Cancel()
    End Sub

    ' ---- navigation ----

    Public Sub Go(url As String) Implements INavigation.Go
        Open(url, -1)
    End Sub

    Public Function Back() As Boolean Implements INavigation.Back
        If Not CanGoBack Then KeepPage() : Return False
        Open(history(position - 1), position - 1)
        Return True
    End Function

    Public Function Forward() As Boolean Implements INavigation.Forward
        If Not CanGoForward Then KeepPage() : Return False
        Open(history(position + 1), position + 1)
        Return True
    End Function

    ' WebBrowser.Refresh comes here, after Mono's WebBrowser has dropped its document (and Mono refreshes
    ' every browser when a modal window opens and closes). As in IE, the page is fetched again and shown
    ' without Navigating, Navigated or DocumentCompleted, and the shown page stays readable meanwhile.
    Public Sub Reload(opt As MWB.ReloadOption) Implements INavigation.Reload
        KeepPage()
        If position < 0 OrElse loading Then Return
        Cancel()
        Dim mine = serial, url = history(position), index = position
        ThreadPool.QueueUserWorkItem(Sub(state) Fetch(mine, url, index, True))
    End Sub

    Public Sub [Stop]() Implements INavigation.Stop
        Cancel()
        KeepPage()
    End Sub

    ''' <summary>Drops the load in flight: its request is aborted and its late results are ignored.</summary>
    Private Sub Cancel()
        serial += 1
        loading = False
        Try
            If request IsNot Nothing Then request.Abort()
        Catch
        End Try
    End Sub

    Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
        Get
            Return position > 0
        End Get
    End Property

    Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
        Get
            Return position < history.Count - 1
        End Get
    End Property

    Public Sub Reload() Implements INavigation.Reload : End Sub
    Public Sub Go(url As String, flags As LoadFlags) Implements INavigation.Go : End Sub
    Public Sub Go(index As Integer) Implements INavigation.Go : End Sub
    Public Sub Go(index As Integer, relative As Boolean) Implements INavigation.Go : End Sub
    Public Sub Home() Implements INavigation.Home : End Sub
    Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount

    ''' <summary>
    ''' The address as the engine loads it: Nothing for javascript: (no script engine), about:blank for
    ''' an empty one, a file: URL for a path, and http:// in front of an address without a scheme.
    ''' </summary>
    Friend Shared Function Normalize(address As String) As String
        Dim a = If(address, "").Trim()
        If a = "" Then Return "about:blank"
        If a.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase) Then Return Nothing
        If a.StartsWith("about:", StringComparison.OrdinalIgnoreCase) Then Return a.ToLowerInvariant()
        Dim u As Uri = Nothing
        If Path.IsPathRooted(a) AndAlso Not a.Contains("://") Then Return New Uri(Path.GetFullPath(a)).AbsoluteUri
        If Uri.TryCreate(a, UriKind.Absolute, u) AndAlso (u.Scheme = "http" OrElse u.Scheme = "https" OrElse u.Scheme = "file") Then Return u.AbsoluteUri
        If a.Contains("://") Then Return a
        Return "http://" & a
    End Function

    ''' <summary>Starts a load; histIndex is -1 for a new history entry, or the entry Back/Forward/Reload revisit.</summary>
    Private Sub Open(address As String, histIndex As Integer)
        Dim url = Normalize(address)
        If url Is Nothing Then KeepPage() : Return
        Cancel()
        loading = True
        Dim mine = serial
        Post(Sub() Started(mine, url))
        ThreadPool.QueueUserWorkItem(Sub(state) Fetch(mine, url, histIndex))
    End Sub

    Private Sub Started(mine As Integer, url As String)
        If mine <> serial Then Return
        RaiseEvent LoadStarted(Me, New MWB.LoadStartedEventArgs(url, ""))
        ' The shown page stays readable until the new one comes in.
        KeepPage()
        RaiseEvent StatusChanged(Me, New MWB.StatusChangedEventArgs("Waiting for " & url & "...", 0))
        RaiseEvent ProgressChanged(Me, New MWB.ProgressChangedEventArgs(10, 100))
    End Sub

    ' Worker thread: fetch, then hand the page to the UI thread.
    Private Sub Fetch(mine As Integer, url As String, histIndex As Integer, Optional quiet As Boolean = False)
        Dim html As String, final = url
        Try
            If url.StartsWith("about:") Then
                html = "<html><head><title></title></head><body></body></html>"
            ElseIf url.StartsWith("file:") Then
                Dim file = New Uri(url).LocalPath
                html = Decode(IO.File.ReadAllBytes(file), Nothing, file)
            Else
                Dim r = WebRequest.Create(url)
                r.Timeout = 30000
                Dim http = TryCast(r, HttpWebRequest)
                If http IsNot Nothing Then http.UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Mono stand-in)"
                request = r
                Using resp = r.GetResponse(), s = resp.GetResponseStream(), mem As New MemoryStream()
                    s.CopyTo(mem)
                    final = resp.ResponseUri.AbsoluteUri
                    html = Decode(mem.ToArray(), resp.ContentType, final)
                End Using
            End If
        Catch ex As Exception
            html = "<html><head><title>" & ErrorTitle & "</title></head><body><h1>" & ErrorTitle & "</h1><p>" &
                   WebUtility.HtmlEncode(url) & "</p><p>" & WebUtility.HtmlEncode(ex.Message) & "</p></body></html>"
        End Try
        Post(Sub() Finish(mine, final, html, histIndex, quiet))
    End Sub

    ''' <summary>Bytes as HTML: text/html as is, other text in a pre, an image or other file as a one-line page.</summary>
    Private Shared Function Decode(data As Byte(), contentType As String, name As String) As String
        Dim ct = If(contentType, "").ToLowerInvariant()
        Dim ext = Path.GetExtension(name.Split("?"c)(0)).ToLowerInvariant()
        If ct = "" Then
            Select Case ext
                Case ".htm", ".html", ".xhtml", ".shtml", "" : ct = "text/html"
                Case ".txt", ".xml", ".css", ".js", ".vb", ".cs", ".log", ".csv" : ct = "text/plain"
                Case ".png", ".gif", ".jpg", ".jpeg", ".bmp", ".ico", ".xbm", ".art" : ct = "image/" & ext.Substring(1)
                Case Else : ct = "application/octet-stream"
            End Select
        End If
        Dim enc As Encoding = Encoding.UTF8
        Dim m = Regex.Match(ct & " " & Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, 2048)), "charset=[""']?([\w-]+)", RegexOptions.IgnoreCase)
        Try
            If m.Success Then enc = Encoding.GetEncoding(m.Groups(1).Value)
        Catch
        End Try
        Dim title = WebUtility.HtmlEncode(Path.GetFileName(Uri.UnescapeDataString(name.Split("?"c)(0))))
        If ct.Contains("html") Then Return enc.GetString(data)
        If ct.StartsWith("text/") OrElse ct.Contains("xml") OrElse ct.Contains("javascript") Then
            Return "<html><head><title>" & title & "</title></head><body><pre>" & WebUtility.HtmlEncode(enc.GetString(data)) & "</pre></body></html>"
        End If
        Dim body = If(ct.StartsWith("image/"), "<img src=""" & WebUtility.HtmlEncode(name) & """>", "<p>" & title & " (" & ct & ", " & data.Length & " bytes)</p>")
        Return "<html><head><title>" & title & "</title></head><body>" & body & "</body></html>"
    End Function

    ' UI thread: the page is in; raise the events in the order IE gives them (none for a reload, which is quiet).
    Private Sub Finish(mine As Integer, url As String, html As String, histIndex As Integer, quiet As Boolean)
        If mine <> serial Then Return
        request = Nothing
        loading = False
        If histIndex < 0 Then
            If position < history.Count - 1 Then history.RemoveRange(position + 1, history.Count - position - 1)
            history.Add(url)
            position = history.Count - 1
        Else
            position = histIndex
            history(position) = url
        End If
        page = New PageDoc(html, url)
        view.ShowPage(page)
        Prime(quiet)
        If quiet Then Return
        RaiseEvent LoadCommited(Me, New MWB.LoadCommitedEventArgs(url))
        If mine <> serial Then Return
        RaiseEvent StatusChanged(Me, New MWB.StatusChangedEventArgs("Done", 0))
        RaiseEvent ProgressChanged(Me, New MWB.ProgressChangedEventArgs(100, 100))
        If mine <> serial Then Return
        RaiseEvent LoadFinished(Me, New MWB.LoadFinishedEventArgs(url))
    End Sub

    ' ---- Mono's WebBrowser: its Document (and so DocumentTitle) needs these nudges ----

    Private Shared ReadOnly ReadyField As FieldInfo =
        GetType(WebBrowserBase).GetField("documentReady", BindingFlags.Instance Or BindingFlags.NonPublic)
    Private Shared ReadOnly DocumentField As FieldInfo =
        GetType(System.Windows.Forms.WebBrowser).GetField("document", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>
    ''' Mono's WebBrowser makes its HtmlDocument only when Document is read after the load finished, and
    ''' DocumentTitle stays empty until then. Reading Document here, with its internal documentReady flag
    ''' set for the moment and the one it made for an earlier page dropped, builds it over the current page, so Navigated and DocumentCompleted handlers
    ''' see the title; the flag is then left as ready says.
    ''' </summary>
    Private Sub Prime(ready As Boolean)
        Try
            If ReadyField IsNot Nothing Then ReadyField.SetValue(host, True)
            If DocumentField IsNot Nothing Then DocumentField.SetValue(host, Nothing)
            Dim unused = host.Document
            If ReadyField IsNot Nothing Then ReadyField.SetValue(host, ready)
        Catch
        End Try
    End Sub

    ''' <summary>Mono's WebBrowser forgets its document before every Navigate/GoBack/GoForward; when
    ''' nothing loads (javascript:, no history, Stop) the shown page stays readable.</summary>
    Private Sub KeepPage()
        If page IsNot Nothing Then Prime(True)
    End Sub

    Private Sub Post(work As Action)
        Try
            If Not host.IsDisposed Then host.BeginInvoke(work)
        Catch
        End Try
    End Sub

    ' ---- what the page view asks for ----

    ''' <summary>A left click on a link: target=_blank asks for a new window (the link is the active element
    ''' while the program's NewWindow handler reads it); otherwise, or if nobody cancels, it loads here.</summary>
    Friend Sub FollowLink(link As PageElement)
        page.ActiveElement = link
        Dim href = link.GetAttribute("href")
        Dim target = link.GetAttribute("target").ToLowerInvariant()
        If target <> "" AndAlso target <> "_self" AndAlso target <> "_top" AndAlso target <> "_parent" AndAlso newWindowHandlers IsNot Nothing Then
            Dim cancelled = False
            For Each h As MWB.CreateNewWindowEventHandler In newWindowHandlers.GetInvocationList()
                cancelled = h(Me, New MWB.CreateNewWindowEventArgs(False)) Or cancelled
            Next
            If cancelled Then Return
        End If
        Go(href)
    End Sub

    ''' <summary>A right click: the link (or Nothing for the body) becomes the active element. With
    ''' IsWebBrowserContextMenuEnabled, Mono's own page menu opens through ContextMenuShown and True says
    ''' the click is taken; otherwise the WebBrowser opens its ContextMenuStrip as the program set it.</summary>
    Friend Function ContextMenu(link As PageElement) As Boolean
        If page IsNot Nothing Then page.ActiveElement = link
        If Not host.IsWebBrowserContextMenuEnabled Then Return False
        Dim pt = host.PointToClient(Control.MousePosition)
        RaiseEvent ContextMenuShown(Me, New MWB.ContextMenuEventArgs(pt.X, pt.Y))
        Return True
    End Function

    ' ---- events Mono's WebBrowser subscribes to ----

    ' Mono subscribes to IWebBrowser.CreateNewWindow through these (see the note at the top).
    Private newWindowHandlers As MWB.CreateNewWindowEventHandler

    Public Sub add_CreateNewWindow(value As MWB.CreateNewWindowEventHandler)
        newWindowHandlers = CType([Delegate].Combine(newWindowHandlers, value), MWB.CreateNewWindowEventHandler)
    End Sub

    Public Sub remove_CreateNewWindow(value As MWB.CreateNewWindowEventHandler)
        newWindowHandlers = CType([Delegate].Remove(newWindowHandlers, value), MWB.CreateNewWindowEventHandler)
    End Sub

    Public Event LoadStarted As MWB.LoadStartedEventHandler
    Public Event LoadCommited As MWB.LoadCommitedEventHandler
    Public Event LoadFinished As MWB.LoadFinishedEventHandler
    Public Event ProgressChanged As MWB.ProgressChangedEventHandler
    Public Event StatusChanged As MWB.StatusChangedEventHandler
    Public Event ContextMenuShown As MWB.ContextMenuEventHandler
End Class
