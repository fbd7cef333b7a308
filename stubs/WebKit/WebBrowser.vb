' Stand-in for the browser engine behind Mono's WebBrowser control, which has none here. With
' MONO_BROWSER_ENGINE=webkit, Mono loads this assembly (mono-webkit) from the program's folder and
' creates Mono.WebKit.WebBrowser as its IWebBrowser. It renders nothing: Go (and Reload, on the last
' page) reads the page file and finishes the load at once, and each script call that the control
' makes is written to standard output, with an error line where the page defines no function of
' that name.
' Visual Basic cannot declare the engine interfaces' events whose delegates return a value, so the
' class hands out a proxy (Engine) that answers IWebBrowser, INavigation and IDocument calls.
<EngineProxy>
Public Class WebBrowser
    Inherits ContextBoundObject
End Class

''' <summary>Makes New WebBrowser return the Engine's proxy.</summary>
<AttributeUsage(AttributeTargets.Class)>
Public Class EngineProxyAttribute
    Inherits ProxyAttribute
    Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
        Return New Engine().GetTransparentProxy()
    End Function
End Class

''' <summary>
''' Answers each engine call: Load succeeds at once (so the control attaches its events), Go loads
''' the page, Reload loads the last page again, InvokeScript reports the call, Document and
''' Navigation are the proxy itself, events keep their handlers; every other member does nothing
''' and returns its type's default.
''' </summary>
Public Class Engine
    Inherits RealProxy
    Implements IRemotingTypeInfo
    Private ReadOnly Handlers As New Dictionary(Of String, [Delegate])
    Private ReadOnly PageFunctions As New HashSet(Of String)
    Private LastUrl As String

    Public Sub New()
        MyBase.New(GetType(IWebBrowser))
    End Sub

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return fromType.IsAssignableFrom(GetType(IWebBrowser)) OrElse fromType.IsAssignableFrom(GetType(INavigation)) OrElse fromType.IsAssignableFrom(GetType(IDocument))
    End Function
    Public Property TypeName As String = GetType(WebBrowser).FullName Implements IRemotingTypeInfo.TypeName

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        If TypeOf msg Is Activation.IConstructionCallMessage Then
            Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, Activation.IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
        End If
        Dim CallMsg As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Dim Method As MethodInfo = CType(CallMsg.MethodBase, MethodInfo)
        Dim Args As Object() = CallMsg.Args
        Dim Result As Object = Nothing
        If Method.Name = "Load" OrElse Method.Name = "get_Initialized" Then
            Result = True
        ElseIf Method.Name = "get_Document" OrElse Method.Name = "get_Navigation" Then
            Result = GetTransparentProxy()
        ElseIf Method.Name = "Go" AndAlso TypeOf Args(0) Is String Then
            Go(CStr(Args(0)))
        ElseIf Method.Name = "Reload" AndAlso LastUrl IsNot Nothing Then
            Go(LastUrl)
        ElseIf Method.Name = "InvokeScript" Then
            ReportScript(CStr(Args(0)))
        ElseIf Method.Name.StartsWith("add_") OrElse Method.Name.StartsWith("remove_") Then
            Dim EventName As String = Method.Name.Substring(Method.Name.IndexOf("_"c) + 1)
            Dim Current As [Delegate] = If(Handlers.ContainsKey(EventName), Handlers(EventName), Nothing)
            Handlers(EventName) = If(Method.Name.StartsWith("add_"), [Delegate].Combine(Current, CType(Args(0), [Delegate])), [Delegate].Remove(Current, CType(Args(0), [Delegate])))
        ElseIf Method.ReturnType.IsValueType AndAlso Method.ReturnType IsNot GetType(Void) Then
            Result = Activator.CreateInstance(Method.ReturnType)
        End If
        Return New ReturnMessage(Result, Nothing, 0, CallMsg.LogicalCallContext, CallMsg)
    End Function

    Private Sub Go(ByVal Url As String)
        LastUrl = Url
        Dim Path As String = If(Url.StartsWith("file:"), New Uri(Url).LocalPath, Url).Replace("\", "/")
        PageFunctions.Clear()
        If IO.File.Exists(Path) Then
            For Each M As Match In Regex.Matches(IO.File.ReadAllText(Path), "function\s+([\w$]+)\s*\(")
                PageFunctions.Add(M.Groups(1).Value)
            Next
        Else
            Console.WriteLine("WebKit stand-in: error: cannot read the page " & Path)
        End If
        Raise("LoadStarted", New LoadStartedEventArgs(Url, ""))
        Raise("LoadCommited", New LoadCommitedEventArgs(Url))
        Raise("LoadFinished", New LoadFinishedEventArgs(Url))
    End Sub

    ''' <summary>Mono's HtmlDocument hands over eval ('Name(arg1,arg2,...)');</summary>
    Private Sub ReportScript(ByVal Script As String)
        Dim Call_ As String = Regex.Replace(Script, "^\s*eval\s*\(\s*'(.*)'\s*\)\s*;?\s*$", "$1", RegexOptions.Singleline)
        Dim Name As String = Call_.Split("("c)(0).Trim()
        Console.WriteLine("WebKit stand-in: " & Call_)
        If Not PageFunctions.Contains(Name) Then Console.WriteLine("WebKit stand-in: error: " & Name & " is not defined by the page")
    End Sub

    Private Sub Raise(ByVal EventName As String, ByVal e As EventArgs)
        If Handlers.ContainsKey(EventName) AndAlso Handlers(EventName) IsNot Nothing Then Handlers(EventName).DynamicInvoke(GetTransparentProxy(), e)
    End Sub
End Class
