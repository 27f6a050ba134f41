' Stand-in for the web engine that Mono's WebBrowser control loads from the assembly "mono-webkit"
' when MONO_BROWSER_ENGINE=webkit (Mono on Debian has none). It renders no HTML: it fetches pages
' over HTTP through the system proxy, parses them with HtmlAgilityPack, draws the page's title and
' its links one a line, follows clicks on links and submits forms. Responses that are not HTML are
' saved under the user's Downloads folder. Members that the program never reaches do nothing.

' The class that Mono creates and casts to IWebBrowser. Visual Basic cannot declare that
' interface's CreateNewWindow event (its delegate returns a value), so the class is created as a
' proxy that answers for IWebBrowser and hands each call to an Engine.
<Engine()> _
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

<AttributeUsage(AttributeTargets.Class)> _
Public Class EngineAttribute
    Inherits ProxyAttribute

    Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
        Return New EngineProxy(serverType).GetTransparentProxy()
    End Function
End Class

Public Class EngineProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private ReadOnly engine As New Engine()

    Public Sub New(ByVal serverType As Type)
        MyBase.New(serverType)
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType Is GetType(IWebBrowser)
    End Function

    ' Events are kept by name; a member that the Engine lacks answers its type's default.
    Public Overrides Function Invoke(ByVal message As IMessage) As IMessage
        If TypeOf message Is IConstructionCallMessage Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(message, GetTransparentProxy())
        Dim [call] As IMethodCallMessage = message
        Dim name As String = [call].MethodName
        Dim result As Object = Nothing
        Dim method As Reflection.MethodInfo = engine.GetType().GetMethod(name, [call].MethodSignature)
        If name.StartsWith("add_") Then
            engine.Handlers(name.Substring(4)) = [Delegate].Combine(engine.Handler(name.Substring(4)), [call].Args(0))
        ElseIf name.StartsWith("remove_") Then
            engine.Handlers(name.Substring(7)) = [Delegate].Remove(engine.Handler(name.Substring(7)), [call].Args(0))
        ElseIf method IsNot Nothing Then
            result = method.Invoke(engine, [call].Args)
        ElseIf CType([call].MethodBase, Reflection.MethodInfo).ReturnType.IsPrimitive Then
            result = Activator.CreateInstance(CType([call].MethodBase, Reflection.MethodInfo).ReturnType)
        End If
        Return New ReturnMessage(result, Nothing, 0, Nothing, [call])
    End Function
End Class

' What the IWebBrowser calls reach: Load, Document, Navigation and the events.
Public Class Engine
    Implements INavigation

    Private control As Control
    Private ReadOnly current As New Page(Me)
    Friend Handlers As New Dictionary(Of String, [Delegate])

    Friend Function Handler(ByVal name As String) As [Delegate]
        Dim found As [Delegate] = Nothing
        Handlers.TryGetValue(name, found)
        Return found
    End Function

    Private Sub Raise(ByVal name As String, ByVal e As EventArgs)
        If Handler(name) IsNot Nothing Then Handler(name).DynamicInvoke(Me, e)
    End Sub

    Public ReadOnly Property CanGoBack As Boolean Implements INavigation.CanGoBack
    Public ReadOnly Property CanGoForward As Boolean Implements INavigation.CanGoForward
    Public ReadOnly Property HistoryCount As Integer Implements INavigation.HistoryCount

    Public ReadOnly Property Document As IDocument
        Get
            Return current
        End Get
    End Property

    Public ReadOnly Property Navigation As INavigation
        Get
            Return Me
        End Get
    End Property

    ' The control that Mono's WebBrowser made for this engine: pages are drawn on it, clicks on it
    ' pick links, and loads are posted to its message loop.
    Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
        control = Control.FromHandle(handle)
        AddHandler control.Paint, AddressOf Draw
        AddHandler control.MouseClick, AddressOf Pick
        AddHandler CType(control, Windows.Forms.WebBrowser).DocumentCompleted, AddressOf Completed
        Return True
    End Function

    ' Mono's DocumentTitle answers "" until the control's Document is asked for after a load, so
    ' the engine asks before the program's own DocumentCompleted handlers run.
    Private Sub Completed(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        Dim document As Object = CType(control, Windows.Forms.WebBrowser).Document
    End Sub

    Public Sub Go(ByVal url As String) Implements INavigation.Go
        Open(url, Nothing)
    End Sub

    Public Sub Go(ByVal url As String, ByVal flags As LoadFlags) Implements INavigation.Go
        Open(url, Nothing)
    End Sub

    Public Sub Reload() Implements INavigation.Reload
        Open(Nothing, Nothing)
    End Sub

    Public Sub Reload(ByVal options As ReloadOption) Implements INavigation.Reload
        Open(Nothing, Nothing)
    End Sub

    ' Loads after the caller returns, as a browser does; body is the form data of a POST. Without a
    ' url it reloads the page shown when the load runs (Mono reloads on every change of Enabled).
    Friend Sub Open(ByVal url As String, ByVal body As String)
        control.BeginInvoke(New MethodInvoker(Sub() Fetch(If(url, current.Address), body)))
    End Sub

    Private Sub Fetch(ByVal url As String, ByVal body As String)
        Dim request As HttpWebRequest = WebRequest.Create(url)
        Dim response As HttpWebResponse
        Try
            If body IsNot Nothing Then
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                Using writer As New StreamWriter(request.GetRequestStream())
                    writer.Write(body)
                End Using
            End If
            response = request.GetResponse()
        Catch ex As WebException
            response = ex.Response
            If response Is Nothing Then Return
        End Try
        Using response
            Dim address As String = response.ResponseUri.AbsoluteUri
            If Not response.ContentType.StartsWith("text/html") Then
                Save(response)
                Return
            End If
            Raise("LoadStarted", New LoadStartedEventArgs(address, ""))
            Using reader As New StreamReader(response.GetResponseStream())
                current.Read(reader.ReadToEnd(), address)
            End Using
            Raise("LoadCommited", New LoadCommitedEventArgs(address))
            Raise("LoadFinished", New LoadFinishedEventArgs(address))
        End Using
        control.Invalidate()
    End Sub

    ' A download: the page shown before stays.
    Private Sub Save(ByVal response As HttpWebResponse)
        Dim name As String = Path.GetFileName(response.ResponseUri.LocalPath)
        Dim disposition As String = response.Headers("Content-Disposition")
        If disposition IsNot Nothing Then name = New Mime.ContentDisposition(disposition).FileName
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        Directory.CreateDirectory(folder)
        Using file As FileStream = IO.File.Create(Path.Combine(folder, name))
            response.GetResponseStream().CopyTo(file)
        End Using
    End Sub

    ' A link is followed; a submit or image input, or a button, sends its form's inputs.
    Friend Sub Click(ByVal element As Element)
        Dim type As String = element.GetAttribute("type")
        If element.TagName = "a" Then
            Go(current.Resolve(element.GetAttribute("href")))
        ElseIf element.TagName = "button" OrElse type = "submit" OrElse type = "image" Then
            Dim form As HtmlNode = element.Node.Ancestors("form").FirstOrDefault()
            If form Is Nothing Then Return
            Dim fields = From input In form.Descendants("input") Where input.GetAttributeValue("name", "") <> ""
                         Select Uri.EscapeDataString(input.GetAttributeValue("name", "")) & "=" & Uri.EscapeDataString(HtmlEntity.DeEntitize(input.GetAttributeValue("value", "")))
            Dim action As String = current.Resolve(form.GetAttributeValue("action", ""))
            If form.GetAttributeValue("method", "get").ToLower() = "post" Then
                Open(action, String.Join("&", fields))
            Else
                Open(action.Split("?"c)(0) & "?" & String.Join("&", fields), Nothing)
            End If
        End If
    End Sub

    ' The title on the first line, then each link's text on a line of its own.
    Private Sub Draw(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim lines As New List(Of String) From {current.Title}
        For Each link As Element In current.Links
            lines.Add(link.InnerText)
        Next
        For i As Integer = 0 To lines.Count - 1
            e.Graphics.DrawString(lines(i), control.Font, Drawing.Brushes.Black, 2, i * control.Font.Height)
        Next
    End Sub

    Private Sub Pick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim links As Elements = current.Links
        Dim index As Integer = e.Y \ control.Font.Height - 1
        If index >= 0 AndAlso index < links.Count Then Click(links(index))
    End Sub

    Public Function Back() As Boolean Implements INavigation.Back
        Return False
    End Function

    Public Function Forward() As Boolean Implements INavigation.Forward
        Return False
    End Function

    Public Sub Home() Implements INavigation.Home
    End Sub

    Public Sub [Stop]() Implements INavigation.Stop
    End Sub

    Public Sub Go(ByVal index As Integer) Implements INavigation.Go
    End Sub

    Public Sub Go(ByVal index As Integer, ByVal relative As Boolean) Implements INavigation.Go
    End Sub
End Class
