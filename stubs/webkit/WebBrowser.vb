' Stand-in for a web page engine (a renderer, which this machine lacks). Mono's WebBrowser control
' loads the assembly "mono-webkit" and makes its class Mono.WebKit.WebBrowser when the environment
' holds MONO_BROWSER_ENGINE=webkit. This plain engine draws nothing: asked to navigate, it fetches
' the page over HTTP with WebRequest (so http_proxy applies), keeps the text of its body, raises
' the load events and answers Document.Body.OuterText with that text.
' Visual Basic can't declare an event whose delegate returns a value, and IWebBrowser has one
' (CreateNewWindow), so the engine and its page answer the interfaces' calls as proxies: each call
' arrives as a message and is answered by its name. Members that nothing calls do nothing and
' answer their type's default.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Text.RegularExpressions
Imports Mono.WebBrowser

Namespace Mono.WebKit

    ' "New WebBrowser" hands out an engine, which Mono's WebBrowser control uses as its IWebBrowser.
    <EngineProxy>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineProxyAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return CType(New Engine().GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ' Answers, by name, the calls made through any interface on its proxy.
    Public MustInherit Class Answerer
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Protected Sub New()
            MyBase.New(GetType(MarshalByRefObject))
        End Sub

        Protected MustOverride Function Answer(name As String, args As Object()) As Object

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(CType(msg, IConstructionCallMessage), CType(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim message As IMethodCallMessage = CType(msg, IMethodCallMessage)
            Dim result As Object = Answer(message.MethodName, message.Args)
            Dim returnType As Type = CType(message.MethodBase, MethodInfo).ReturnType
            If result Is Nothing AndAlso returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then
                result = Activator.CreateInstance(returnType)
            End If
            Return New ReturnMessage(result, Nothing, 0, message.LogicalCallContext, message)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.IsInterface
        End Function
    End Class

    ' The engine: IWebBrowser and its INavigation.
    Public Class Engine
        Inherits Answerer

        Private ReadOnly handlers As New Dictionary(Of String, [Delegate])
        Private page As Page

        Protected Overrides Function Answer(name As String, args As Object()) As Object
            Select Case name
                Case "Load", "get_Initialized"
                    Return True
                Case "get_Navigation"
                    Return GetTransparentProxy()
                Case "get_Document"
                    Return If(page Is Nothing, Nothing, page.GetTransparentProxy())
                Case "Go"
                    If TypeOf args(0) Is String Then Navigate(CStr(args(0)))
                Case "Reload"
                    If page IsNot Nothing Then Navigate(page.Url)
            End Select
            If name.StartsWith("add_") Then
                handlers(name.Substring(4)) = [Delegate].Combine(Handler(name.Substring(4)), CType(args(0), [Delegate]))
            ElseIf name.StartsWith("remove_") Then
                handlers(name.Substring(7)) = [Delegate].Remove(Handler(name.Substring(7)), CType(args(0), [Delegate]))
            End If
            Return Nothing
        End Function

        Private Function Handler(eventName As String) As [Delegate]
            Dim found As [Delegate] = Nothing
            handlers.TryGetValue(eventName, found)
            Return found
        End Function

        Private Sub Raise(eventName As String, e As EventArgs)
            Dim found As [Delegate] = Handler(eventName)
            If found IsNot Nothing Then found.DynamicInvoke(GetTransparentProxy(), e)
        End Sub

        Private Sub Navigate(url As String)
            Raise("LoadStarted", New LoadStartedEventArgs(url, ""))
            page = New Page(url, Fetch(url))
            Raise("LoadCommited", New LoadCommitedEventArgs(url))
            Raise("LoadFinished", New LoadFinishedEventArgs(url))
        End Sub

        ' A page that can't be had shows the error, as a browser's error page does.
        Private Shared Function Fetch(url As String) As String
            Try
                Using response As WebResponse = WebRequest.Create(url).GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    Return BodyText(reader.ReadToEnd())
                End Using
            Catch ex As WebException
                Return ex.Message
            End Try
        End Function

        ' What a browser shows of the body: the text without its tags, entities decoded.
        Private Shared Function BodyText(html As String) As String
            Dim body As Match = Regex.Match(html, "<body[^>]*>(.*)</body>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            If body.Success Then html = body.Groups(1).Value
            Return WebUtility.HtmlDecode(Regex.Replace(html, "<[^>]*>", "")).Trim()
        End Function
    End Class

    ' The loaded page: the IDocument, and its body and root IElement, which hold the body's text.
    Public Class Page
        Inherits Answerer

        Public ReadOnly Url As String
        Private ReadOnly text As String

        Public Sub New(url As String, text As String)
            Me.Url = url
            Me.text = text
        End Sub

        Protected Overrides Function Answer(name As String, args As Object()) As Object
            Select Case name
                Case "get_Body", "get_DocumentElement", "get_Owner"
                    Return GetTransparentProxy()
                Case "get_OuterText", "get_InnerText"
                    Return text
                Case "get_Url"
                    Return Url
            End Select
            Return Nothing
        End Function
    End Class

End Namespace
