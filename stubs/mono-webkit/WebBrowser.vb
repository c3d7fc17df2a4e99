' Stand-in for a browser engine (a renderer is not rebuilt). With MONO_BROWSER_ENGINE=webkit,
' Mono's WebBrowser loads this assembly and makes Mono.WebKit.WebBrowser its engine. It draws
' nothing: Navigate fetches the address over HTTP (WebClient follows http_proxy) and, later, on
' the UI thread, reports the page loaded; DocumentText then reads the page's text. A failed
' fetch still finishes, with the error's text as the page.
Namespace Mono.WebKit

    <Engine>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class EngineAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return New Engine(serverType).GetTransparentProxy()
        End Function
    End Class

    ' One object answers, by name, the members of the engine, its navigation, document and
    ' document element that Mono's WebBrowser calls; any other member returns its type's default.
    Public Class Engine
        Inherits RealProxy
        Implements System.Runtime.Remoting.IRemotingTypeInfo

        Private page As String = ""
        Private loadFinished As Global.Mono.WebBrowser.LoadFinishedEventHandler

        Public Sub New(serverType As Type)
            MyBase.New(serverType)
        End Sub

        Public Property TypeName As String Implements System.Runtime.Remoting.IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements System.Runtime.Remoting.IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return System.Runtime.Remoting.Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            End If
            Dim c As IMethodCallMessage = msg
            Dim result As Object = Nothing
            Dim returnType As Type = CType(c.MethodBase, MethodInfo).ReturnType
            Select Case c.MethodName
                Case "Load"
                    result = True
                Case "get_Navigation", "get_Document", "get_DocumentElement"
                    result = GetTransparentProxy()
                Case "get_OuterHTML"
                    result = page
                Case "Go"
                    Go(c.InArgs(0))
                Case "add_LoadFinished"
                    loadFinished = [Delegate].Combine(loadFinished, c.InArgs(0))
                Case "remove_LoadFinished"
                    loadFinished = [Delegate].Remove(loadFinished, c.InArgs(0))
                Case Else
                    If returnType.IsValueType AndAlso returnType IsNot GetType(Void) Then result = Activator.CreateInstance(returnType)
            End Select
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        End Function

        Private Sub Go(url As String)
            Dim client As New WebClient()
            AddHandler client.DownloadStringCompleted,
                Sub(sender, e)
                    page = If(e.Error Is Nothing, e.Result, e.Error.Message)
                    If loadFinished IsNot Nothing Then loadFinished(GetTransparentProxy(), New Global.Mono.WebBrowser.LoadFinishedEventArgs(url))
                End Sub
            client.DownloadStringAsync(New Uri(url))
        End Sub
    End Class
End Namespace
