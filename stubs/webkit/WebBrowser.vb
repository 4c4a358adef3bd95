' Stands in for the browser engine (a renderer) that Mono's System.Windows.Forms.WebBrowser loads with
' MONO_BROWSER_ENGINE=webkit: Mono.WebBrowser.Manager loads the assembly "mono-webkit" (beside the exe or on
' MONO_PATH) and creates Mono.WebKit.WebBrowser. It renders nothing: Navigate fetches the URL with WebClient
' (so http_proxy applies) and the page's text becomes Document.Body (InnerHtml = the text, InnerText = without tags).
' On an HTTP error the body is the server's error text; when no server answers, a page that says "HTTP 404".
'
' VB cannot declare IWebBrowser.CreateNewWindow (its delegate returns a value: BC31084), so no VB class can name
' IWebBrowser in an Implements clause. Creating Mono.WebKit.WebBrowser therefore gives a transparent proxy for
' IWebBrowser (ProxyAttribute, RealProxy): each call runs Engine's public member of the same name and signature;
' calls that Engine has no member for (the other events, Resize, Activate, Deactivate, FocusOut, ...) do nothing.
' Load raises no LoadFinished for about:blank: Mono's WebBrowser hooks the events after Load, and any later
' LoadFinished would give a DocumentCompleted.
<EngineProxy> Public Class WebBrowser
    Inherits ContextBoundObject
End Class

Public Class EngineProxyAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
        Return New Engine().GetTransparentProxy()
    End Function
End Class

Public Class Engine
    Inherits RealProxy
    Implements INavigation

    Private Owner As Control
    Private Client As WebClient
    Private Page As Page

    Public Event LoadStarted As LoadStartedEventHandler
    Public Event LoadCommited As LoadCommitedEventHandler
    Public Event LoadFinished As LoadFinishedEventHandler

    Public Sub New()
        MyBase.New(GetType(IWebBrowser))
    End Sub

    ' Every IWebBrowser call arrives here, the constructor's first: that one wants Mono's ConstructionResponse (internal).
    Public Overrides Function Invoke(msg As IMessage) As IMessage
        If TypeOf msg Is IConstructionCallMessage Then
            Dim Response As Type = GetType(IMessage).Assembly.GetType("System.Runtime.Remoting.Messaging.ConstructionResponse")
            Return Activator.CreateInstance(Response, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Object() {Nothing, Nothing, msg}, Nothing)
        End If
        Dim Request As IMethodCallMessage = msg
        Dim Member As Reflection.MethodInfo = GetType(Engine).GetMethod(Request.MethodName, Request.MethodSignature)
        Return New ReturnMessage(If(Member Is Nothing, Nothing, Member.Invoke(Me, Request.Args)), Nothing, 0, Nothing, Request)
    End Function

    Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
        Owner = Control.FromHandle(handle)
        Return True
    End Function

    Public ReadOnly Property Document As IDocument
        Get
            Return Page
        End Get
    End Property

    Public ReadOnly Property Navigation As INavigation
        Get
            Return Me
        End Get
    End Property

    Public Sub Shutdown()
        [Stop]()
    End Sub

    Public Sub Go(url As String) Implements INavigation.Go
        [Stop]()
        Client = New WebClient
        AddHandler Client.DownloadStringCompleted, Sub(s, e) Owner.BeginInvoke(New MethodInvoker(Sub() Loaded(s, url, e)))
        Client.DownloadStringAsync(New Uri(url))
    End Sub

    ' On the UI thread: the answer becomes the page, then the events a real engine raises.
    Private Sub Loaded(wc As WebClient, url As String, e As DownloadStringCompletedEventArgs)
        If wc IsNot Client Then Return
        Client = Nothing
        Dim Failure As WebException = TryCast(e.Error, WebException)
        Dim Text As String
        If e.Error Is Nothing Then
            Text = e.Result
        ElseIf Failure IsNot Nothing AndAlso Failure.Response IsNot Nothing Then
            Text = New IO.StreamReader(Failure.Response.GetResponseStream()).ReadToEnd()
        Else
            Text = "HTTP 404 Not Found"
        End If
        Page = New Page With {.Url = url, .InnerHTML = Text, .InnerText = Regex.Replace(Text, "<[^>]*>", "")}
        ' All three events are raised together, and only after the download has ended. A real
        ' engine raises LoadStarted when loading begins.
        RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
        RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
        RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
    End Sub

    Public Sub [Stop]() Implements INavigation.Stop
        If Client IsNot Nothing Then Client.CancelAsync()
        Client = Nothing
    End Sub

    Public Sub Go(url As String, flags As LoadFlags) Implements INavigation.Go
        Go(url) : End Sub
    ''' <summary>
    ''' Go by history index, Back, Forward, Home and both Reload overloads do nothing here, and Back
    ''' and Forward always return False, because no history or home page is kept. A real engine
    ''' moves through its history or loads the page again.
    ''' </summary>
    Public Sub Go(index As Integer) Implements INavigation.Go : End Sub
    Public Sub Go(index As Integer, relative As Boolean) Implements INavigation.Go : End Sub
    Public Function Back() As Boolean Implements INavigation.Back
        Return False : End Function
    Public Function Forward() As Boolean Implements INavigation.Forward
        Return False : End Function
    Public Sub Home() Implements INavigation.Home : End Sub
    Public Sub Reload() Implements INavigation.Reload : End Sub
    Public Sub Reload(option_ As ReloadOption) Implements INavigation.Reload : End Sub
    ''' <summary>
    ''' CanGoBack, CanGoForward and HistoryCount are never set, so they stay False, False and 0.
    ''' </summary>
    Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
    Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
    Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount
End Class

' The loaded page: the document and its body in one (Url, InnerHTML and InnerText are set by Engine.Loaded).
Public Class Page
    Implements IDocument, IElement

    Public Property Url As String Implements IDocument.Url
    Public Property InnerHTML As String Implements IElement.InnerHTML
    Public Property InnerText As String Implements IElement.InnerText

    Public ReadOnly Property Body As IElement Implements IDocument.Body
        Get
            Return Me
        End Get
    End Property

    ' IDocument
    Public Function CreateAttribute(name As String) As IAttribute Implements IDocument.CreateAttribute
        ' Every lookup below gives Nothing, and Write and SetAttribute change nothing, whatever
        ' the loaded text holds, because no DOM is built from it. InvokeScript runs no script.
        ' Title, Domain and the other properties keep their defaults, where a real engine fills
        ' them from the page.
        Return Nothing : End Function
    Public Function CreateElement(tagName As String) As IElement Implements IDocument.CreateElement
        Return Nothing : End Function
    Public Function GetElement(x As Integer, y As Integer) As IElement Implements IDocument.GetElement
        Return Nothing : End Function
    Public Function GetElementById(id As String) As IElement Implements IDocument.GetElementById
        Return Nothing : End Function
    Public Function GetElementsByTagName(id As String) As IElementCollection Implements IDocument.GetElementsByTagName, IElement.GetElementsByTagName
        Return Nothing : End Function
    Public Function InvokeScript(script As String) As String Implements IDocument.InvokeScript
        Return Nothing : End Function
    Public Sub Write(text As String) Implements IDocument.Write : End Sub
    Public ReadOnly Property Active As IElement Implements IDocument.Active
    Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
    Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
    Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
    Public Property BackColor As String Implements IDocument.BackColor
    Public Property Background As String Implements IDocument.Background
    Public Property Charset As String Implements IDocument.Charset
    Public Property Cookie As String Implements IDocument.Cookie
    Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
    Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
    Public ReadOnly Property Domain As String Implements IDocument.Domain
    Public Property ForeColor As String Implements IDocument.ForeColor
    Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
    Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
    Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
    Public Property LinkColor As String Implements IDocument.LinkColor
    Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
    Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
    Public Property Title As String Implements IDocument.Title
    Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
    Public ReadOnly Property Window As IWindow Implements IDocument.Window
    Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

    ' IElement
    Public Function AppendChild(child As IElement) As IElement Implements IElement.AppendChild
        Return Nothing : End Function
    Public Sub Blur() Implements IElement.Blur : End Sub
    Public Sub Focus() Implements IElement.Focus : End Sub
    Public Function GetAttribute(name As String) As String Implements IElement.GetAttribute
        Return Nothing : End Function
    Public Function HasAttribute(name As String) As Boolean Implements IElement.HasAttribute
        Return False : End Function
    Public Sub ScrollIntoView(alignWithTop As Boolean) Implements IElement.ScrollIntoView : End Sub
    Public Sub SetAttribute(name As String, value As String) Implements IElement.SetAttribute : End Sub
    Public ReadOnly Property All As IElementCollection Implements IElement.All
    Public ReadOnly Property Children As IElementCollection Implements IElement.Children
    Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
    Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
    Public ReadOnly Property ContentStream As IO.Stream Implements IElement.ContentStream
    Public Property Disabled As Boolean Implements IElement.Disabled
    Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
    Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
    Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
    Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
    Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
    Public Property OuterHTML As String Implements IElement.OuterHTML
    Public Property OuterText As String Implements IElement.OuterText
    Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
    Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
    Public Property ScrollTop As Integer Implements IElement.ScrollTop
    Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
    Public Property Style As String Implements IElement.Style
    Public Property TabIndex As Integer Implements IElement.TabIndex
    Public ReadOnly Property TagName As String Implements IElement.TagName

    ' INode (with the GetHashCode of all three)
    Public Function AppendChild(child As INode) As INode Implements INode.AppendChild
        Return Nothing : End Function
    Public Sub AttachEventHandler(eventName As String, handler As [Delegate]) Implements INode.AttachEventHandler : End Sub
    Public Sub AttachEventHandler(eventName As String, handler As EventHandler) Implements INode.AttachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As [Delegate]) Implements INode.DetachEventHandler : End Sub
    Public Sub DetachEventHandler(eventName As String, handler As EventHandler) Implements INode.DetachEventHandler : End Sub
    Public Overrides Function Equals(obj As Object) As Boolean Implements INode.Equals
        Return obj Is Me : End Function
    Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode, IDocument.GetHashCode, IElement.GetHashCode
        Return MyBase.GetHashCode() : End Function
    Public Sub FireEvent(eventName As String) Implements INode.FireEvent : End Sub
    Public Function InsertBefore(newChild As INode, refChild As INode) As INode Implements INode.InsertBefore
        Return Nothing : End Function
    Public Function RemoveChild(child As INode) As INode Implements INode.RemoveChild
        Return Nothing : End Function
    Public Function ReplaceChild(newChild As INode, oldChild As INode) As INode Implements INode.ReplaceChild
        Return Nothing : End Function
    Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject
    Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
    Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
    Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
    Public ReadOnly Property LastChild As INode Implements INode.LastChild
    Public ReadOnly Property LocalName As String Implements INode.LocalName
    Public ReadOnly Property [Next] As INode Implements INode.Next
    Public ReadOnly Property Owner As IDocument Implements INode.Owner
    Public ReadOnly Property Parent As INode Implements INode.Parent
    Public ReadOnly Property Previous As INode Implements INode.Previous
    Public ReadOnly Property Type As NodeType Implements INode.Type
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
