' The pages and elements of the stand-in web engine (see WebBrowser.vb), read from the HTML that
' HtmlAgilityPack parsed. Only what Mono's HtmlDocument and HtmlElement reach for the program does
' anything; the other members do nothing or answer Nothing.
Public Class Node
    Implements INode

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
    Public Event OnFocus As NodeEventHandler Implements INode.OnFocus
    Public Event OnBlur As NodeEventHandler Implements INode.OnBlur

    Public ReadOnly Property Attributes As IAttributeCollection Implements INode.Attributes
    Public ReadOnly Property ChildNodes As INodeList Implements INode.ChildNodes
    Public ReadOnly Property FirstChild As INode Implements INode.FirstChild
    Public ReadOnly Property LastChild As INode Implements INode.LastChild
    Public ReadOnly Property LocalName As String Implements INode.LocalName
    Public ReadOnly Property [Next] As INode Implements INode.Next
    Public ReadOnly Property Parent As INode Implements INode.Parent
    Public ReadOnly Property Previous As INode Implements INode.Previous
    Public ReadOnly Property Type As NodeType Implements INode.Type
    Public Property Value As String Implements INode.Value
    Public ReadOnly Property AccessibleObject As IntPtr Implements INode.AccessibleObject

    Public Overridable ReadOnly Property Owner As IDocument Implements INode.Owner
        Get
            ' A plain Node always reports Nothing as its Owner in this stub, whereas in the DOM
            ' every node of a page reports its owning document.
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' InsertBefore, ReplaceChild, RemoveChild and AppendChild change nothing and return Nothing
    ''' here, whereas the DOM versions alter the tree and return the moved node.
    ''' </summary>
    Public Function InsertBefore(ByVal newChild As INode, ByVal refChild As INode) As INode Implements INode.InsertBefore
        Return Nothing
    End Function

    Public Function ReplaceChild(ByVal newChild As INode, ByVal oldChild As INode) As INode Implements INode.ReplaceChild
        Return Nothing
    End Function

    Public Function RemoveChild(ByVal child As INode) As INode Implements INode.RemoveChild
        Return Nothing
    End Function

    Public Function AppendChild(ByVal child As INode) As INode Implements INode.AppendChild
        Return Nothing
    End Function

    ''' <summary>
    ''' FireEvent dispatches nothing here, unlike a DOM engine, which delivers the named event to
    ''' its listeners.
    ''' </summary>
    Public Sub FireEvent(ByVal eventName As String) Implements INode.FireEvent
    End Sub

    Public Overrides Function GetHashCode() As Integer Implements INode.GetHashCode
        Return MyBase.GetHashCode()
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean Implements INode.Equals
        Return MyBase.Equals(obj)
    End Function

    ''' <summary>
    ''' Handlers passed to either attach overload are discarded here and never called, unlike a DOM
    ''' engine's event listeners.
    ''' </summary>
    Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.AttachEventHandler
    End Sub

    Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As EventHandler) Implements INode.DetachEventHandler
    End Sub

    Public Sub AttachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.AttachEventHandler
    End Sub

    Public Sub DetachEventHandler(ByVal eventName As String, ByVal handler As [Delegate]) Implements INode.DetachEventHandler
    End Sub
End Class

' The page a browser shows; each load replaces its HTML, so Mono's HtmlDocument always reads the
' current page.
Public Class Page
    Inherits Node
    Implements IDocument

    Friend Html As New HtmlAgilityPack.HtmlDocument()
    Friend Address As String
    ' The element whose Owner was asked for last: Mono clicks an element by calling
    ' element.Owner.InvokeScript("eval ('click()');").
    Friend Clicked As Element
    Private ReadOnly browser As Engine

    Friend Sub New(ByVal browser As Engine)
        Me.browser = browser
    End Sub

    Friend Sub Read(ByVal text As String, ByVal address As String)
        HtmlNode.ElementsFlags.Remove("form")
        Html = New HtmlAgilityPack.HtmlDocument()
        Html.LoadHtml(text)
        Me.Address = address
    End Sub

    Friend Function Resolve(ByVal href As String) As String
        Return New Uri(New Uri(Address), href).AbsoluteUri
    End Function

    Friend Function Wrap(ByVal nodes As IEnumerable(Of HtmlNode)) As Elements
        Dim list As New Elements()
        For Each node As HtmlNode In nodes
            list.Add(New Element(node, Me))
        Next
        Return list
    End Function

    Public Event LoadStopped As EventHandler Implements IDocument.LoadStopped

    Public ReadOnly Property Active As IElement Implements IDocument.Active
    Public Property ActiveLinkColor As String Implements IDocument.ActiveLinkColor
    Public ReadOnly Property Anchors As IElementCollection Implements IDocument.Anchors
    Public ReadOnly Property Applets As IElementCollection Implements IDocument.Applets
    Public Property Background As String Implements IDocument.Background
    Public Property BackColor As String Implements IDocument.BackColor
    Public ReadOnly Property Body As IElement Implements IDocument.Body
    Public Property Charset As String Implements IDocument.Charset
    Public Property Cookie As String Implements IDocument.Cookie
    Public ReadOnly Property DocumentElement As IElement Implements IDocument.DocumentElement
    Public ReadOnly Property DocType As IDocumentType Implements IDocument.DocType
    Public ReadOnly Property Domain As String Implements IDocument.Domain
    Public Property ForeColor As String Implements IDocument.ForeColor
    Public ReadOnly Property Forms As IElementCollection Implements IDocument.Forms
    Public ReadOnly Property Images As IElementCollection Implements IDocument.Images
    Public ReadOnly Property Implementation As IDOMImplementation Implements IDocument.Implementation
    Public Property LinkColor As String Implements IDocument.LinkColor
    Public ReadOnly Property Stylesheets As IStylesheetList Implements IDocument.Stylesheets
    Public Property VisitedLinkColor As String Implements IDocument.VisitedLinkColor
    Public ReadOnly Property Window As IWindow Implements IDocument.Window

    Public ReadOnly Property Url As String Implements IDocument.Url
        Get
            Return Address
        End Get
    End Property

    ''' <summary>
    ''' Setting Title is ignored in this stub, whereas in a browser assigning the document title
    ''' replaces the page's title text.
    ''' </summary>
    Public Property Title As String Implements IDocument.Title
        Get
            Dim node As HtmlNode = Html.DocumentNode.SelectSingleNode("//title")
            If node Is Nothing Then Return ""
            Return HtmlEntity.DeEntitize(node.InnerText)
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ' The a elements that have an href, in page order.
    Public ReadOnly Property Links As IElementCollection Implements IDocument.Links
        Get
            Return Wrap(Html.DocumentNode.Descendants("a").Where(Function(a) a.Attributes("href") IsNot Nothing))
        End Get
    End Property

    Public Function GetElementById(ByVal id As String) As IElement Implements IDocument.GetElementById
        Dim node As HtmlNode = Html.GetElementbyId(id)
        If node Is Nothing Then Return Nothing
        Return New Element(node, Me)
    End Function

    Public Function GetElementsByTagName(ByVal id As String) As IElementCollection Implements IDocument.GetElementsByTagName
        Return Wrap(Html.DocumentNode.Descendants(id.ToLower()))
    End Function

    ''' <summary>
    ''' No script runs here: any text containing click() clicks the element whose Owner was read
    ''' last, and the result is always Nothing, unlike a script engine that evaluates the text.
    ''' </summary>
    Public Function InvokeScript(ByVal script As String) As String Implements IDocument.InvokeScript
        If script.Contains("click()") AndAlso Clicked IsNot Nothing Then browser.Click(Clicked)
        Return Nothing
    End Function

    ''' <summary>
    ''' CreateAttribute, CreateElement and GetElement return Nothing in this stub instead of a new
    ''' node or the element at that point.
    ''' </summary>
    Public Function CreateAttribute(ByVal name As String) As IAttribute Implements IDocument.CreateAttribute
        Return Nothing
    End Function

    Public Function CreateElement(ByVal tagName As String) As IElement Implements IDocument.CreateElement
        Return Nothing
    End Function

    Public Function GetElement(ByVal x As Integer, ByVal y As Integer) As IElement Implements IDocument.GetElement
        Return Nothing
    End Function

    ''' <summary>
    ''' Write discards the text rather than writing it into the page.
    ''' </summary>
    Public Sub Write(ByVal text As String) Implements IDocument.Write
    End Sub

    Public Overrides Function GetHashCode() As Integer Implements IDocument.GetHashCode
        Return MyBase.GetHashCode()
    End Function
End Class

Public Class Element
    Inherits Node
    Implements IElement

    Friend ReadOnly Node As HtmlNode
    Private ReadOnly page As Page

    Friend Sub New(ByVal node As HtmlNode, ByVal page As Page)
        Me.Node = node
        Me.page = page
    End Sub

    Public Overrides ReadOnly Property Owner As IDocument
        Get
            ' Reading Owner here also records this element as the page's click target, a side
            ' effect that a DOM ownerDocument getter does not have.
            page.Clicked = Me
            Return page
        End Get
    End Property

    Public ReadOnly Property TagName As String Implements IElement.TagName
        Get
            Return Node.Name
        End Get
    End Property

    Public Property InnerText As String Implements IElement.InnerText
        Get
            Return HtmlEntity.DeEntitize(Node.InnerText)
        End Get
        Set(ByVal value As String)
            Node.InnerHtml = HtmlEntity.Entitize(value)
        End Set
    End Property

    Public Function GetAttribute(ByVal name As String) As String Implements IElement.GetAttribute
        Return HtmlEntity.DeEntitize(Node.GetAttributeValue(name, ""))
    End Function

    Public Sub SetAttribute(ByVal name As String, ByVal value As String) Implements IElement.SetAttribute
        Node.SetAttributeValue(name, HtmlEntity.Entitize(value))
    End Sub

    ''' <summary>
    ''' Always False here, even when GetAttribute finds a value, unlike the DOM, which reports
    ''' whether the attribute is present.
    ''' </summary>
    Public Function HasAttribute(ByVal name As String) As Boolean Implements IElement.HasAttribute
        Return False
    End Function

    Public Function GetElementsByTagName(ByVal id As String) As IElementCollection Implements IElement.GetElementsByTagName
        Return page.Wrap(Node.Descendants(id.ToLower()))
    End Function

    Public ReadOnly Property All As IElementCollection Implements IElement.All
    Public ReadOnly Property Children As IElementCollection Implements IElement.Children
    Public ReadOnly Property ClientWidth As Integer Implements IElement.ClientWidth
    Public ReadOnly Property ClientHeight As Integer Implements IElement.ClientHeight
    Public ReadOnly Property ScrollHeight As Integer Implements IElement.ScrollHeight
    Public ReadOnly Property ScrollWidth As Integer Implements IElement.ScrollWidth
    Public Property ScrollLeft As Integer Implements IElement.ScrollLeft
    Public Property ScrollTop As Integer Implements IElement.ScrollTop
    Public ReadOnly Property OffsetHeight As Integer Implements IElement.OffsetHeight
    Public ReadOnly Property OffsetWidth As Integer Implements IElement.OffsetWidth
    Public ReadOnly Property OffsetLeft As Integer Implements IElement.OffsetLeft
    Public ReadOnly Property OffsetTop As Integer Implements IElement.OffsetTop
    Public ReadOnly Property OffsetParent As IElement Implements IElement.OffsetParent
    Public Property InnerHTML As String Implements IElement.InnerHTML
    Public Property OuterText As String Implements IElement.OuterText
    Public Property OuterHTML As String Implements IElement.OuterHTML
    Public Property Style As String Implements IElement.Style
    Public Property TabIndex As Integer Implements IElement.TabIndex
    Public Property Disabled As Boolean Implements IElement.Disabled
    Public ReadOnly Property ContentStream As Stream Implements IElement.ContentStream

    Public Overloads Function AppendChild(ByVal child As IElement) As IElement Implements IElement.AppendChild
        Return Nothing
    End Function

    Public Sub Blur() Implements IElement.Blur
    End Sub

    Public Sub Focus() Implements IElement.Focus
    End Sub

    Public Sub ScrollIntoView(ByVal alignWithTop As Boolean) Implements IElement.ScrollIntoView
    End Sub

    Public Overrides Function GetHashCode() As Integer Implements IElement.GetHashCode
        Return MyBase.GetHashCode()
    End Function
End Class

Public Class Elements
    Inherits ArrayList
    Implements IElementCollection

    Default Public Overloads Property Item(ByVal index As Integer) As IElement Implements IElementCollection.Item
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As IElement)
            MyBase.Item(index) = value
        End Set
    End Property

    Private Property Node(ByVal index As Integer) As INode Implements INodeList.Item
        Get
            Return MyBase.Item(index)
        End Get
        Set(ByVal value As INode)
            MyBase.Item(index) = value
        End Set
    End Property

    Public Overrides Function GetHashCode() As Integer Implements IElementCollection.GetHashCode, INodeList.GetHashCode
        Return MyBase.GetHashCode()
    End Function
End Class
