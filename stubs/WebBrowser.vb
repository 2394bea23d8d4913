' Stand-in page engine for Mono's WebBrowser control, which loads this assembly (mono-webkit)
' when MONO_BROWSER_ENGINE=webkit: no real engine can be had under Mono here. It draws nothing:
' it loads file: and http: pages through System.Net, reads their <title>, keeps the history,
' and reports progress and status to the control on the control's thread.
Namespace Mono.WebKit
    ''' <summary>
    ''' The class Mono's control creates and casts to IWebBrowser. Visual Basic can't declare that
    ''' interface's CreateNewWindow event (its delegate returns a value), so no Visual Basic class
    ''' implements it: the attribute hands out a Forwarder to an Engine instead.
    ''' </summary>
    <Forwarder.ToEngine>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    ''' <summary>
    ''' Passes each call on an interface to the target's public member of the same name and
    ''' signature, and answers a default where the target has none.
    ''' </summary>
    Public Class Forwarder
        Inherits RealProxy
        Implements IRemotingTypeInfo
        Private ReadOnly Target As Object

        Public Sub New(type As Type, target As Object)
            MyBase.New(type)
            Me.Target = target
        End Sub

        Public Overrides Function Invoke(message As IMessage) As IMessage
            Dim construction = TryCast(message, IConstructionCallMessage)
            If construction IsNot Nothing Then Return EnterpriseServicesHelper.CreateConstructionReturnMessage(construction, GetTransparentProxy())
            Dim access As IMethodCallMessage = message
            Dim method = Target.GetType().GetMethod(access.MethodName, access.MethodSignature)
            Dim returns = DirectCast(access.MethodBase, MethodInfo).ReturnType
            Dim value = If(method IsNot Nothing, method.Invoke(Target, access.Args),
                If(returns.IsValueType AndAlso returns IsNot GetType(Void), Activator.CreateInstance(returns), Nothing))
            Return New ReturnMessage(value, Nothing, 0, access.LogicalCallContext, access)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(type As Type, instance As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        Public Class ToEngine
            Inherits ProxyAttribute
            Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
                Return New Forwarder(serverType, New Engine).GetTransparentProxy()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' The members of IWebBrowser and INavigation that this engine serves, under their names.
    ''' </summary>
    Public Class Engine
        Private ReadOnly History As New List(Of String)
        Private Current As Integer = -1
        Private Client As WebClient
        Private Page As IDocument

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler
        Public Event ProgressChanged As ProgressChangedEventHandler
        Public Event StatusChanged As StatusChangedEventHandler

        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            Dim control As System.Windows.Forms.WebBrowser = System.Windows.Forms.Control.FromHandle(handle)
            ' Mono's control gives DocumentTitle only once its Document was read after the load.
            AddHandler control.DocumentCompleted, Sub() control.Document.ToString()
            Return True
        End Function

        Public ReadOnly Property Navigation As INavigation
            Get
                Return New Forwarder(GetType(INavigation), Me).GetTransparentProxy()
            End Get
        End Property

        Public ReadOnly Property Document As IDocument
            Get
                Return Page
            End Get
        End Property

        Public Sub Go(url As String)
            Dim address As String
            Try
                ' An address without a scheme is taken as a web address, as a browser does.
                address = New Uri(If(url = "" OrElse url.Contains(":/"), url, "http://" & url)).AbsoluteUri
            Catch ex As UriFormatException
                Status("Can't load """ & url & """: " & ex.Message)
                Return
            End Try
            History.RemoveRange(Current + 1, History.Count - Current - 1)
            History.Add(address)
            Current += 1
            Fetch(address)
        End Sub

        Public Sub Home()
            ' CodeBase is where the assembly was loaded from, even by a host that shadow-copies it.
            Go(New Uri(New Uri(GetType(Engine).Assembly.CodeBase), "home.html").AbsoluteUri)
        End Sub

        Public Function Back() As Boolean
            Return Move(-1)
        End Function

        Public Function Forward() As Boolean
            Return Move(1)
        End Function

        Private Function Move(offset As Integer) As Boolean
            If Current + offset < 0 OrElse Current + offset >= History.Count Then Return False
            Current += offset
            Fetch(History(Current))
            Return True
        End Function

        Public Sub Reload(options As ReloadOption)
            If Current >= 0 Then Fetch(History(Current))
        End Sub

        Public Sub [Stop]()
            If Client Is Nothing Then Return
            Client.CancelAsync()
            Client = Nothing
            Status("Stopped")
        End Sub

        ' Mono's control shuts its engine down when it is disposed.
        Public Sub Shutdown()
            [Stop]()
        End Sub

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return Current > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return Current < History.Count - 1
            End Get
        End Property

        Public ReadOnly Property HistoryCount As Integer
            Get
                Return History.Count
            End Get
        End Property

        ' Each load starts on the control's thread, so the WebClient raises its events there,
        ' through the synchronization context that Mono's controls install.
        Private Sub Fetch(address As String)
            Client?.CancelAsync()
            Client = New WebClient
            AddHandler Client.DownloadProgressChanged, AddressOf Arriving
            AddHandler Client.DownloadDataCompleted, AddressOf Arrived
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(address, ""))
            Status("Loading " & address & " …")
            Client.DownloadDataAsync(New Uri(address), address)
        End Sub

        Private Sub Arriving(sender As Object, e As DownloadProgressChangedEventArgs)
            If sender IsNot Client Then Return
            RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(e.BytesReceived, Math.Max(e.BytesReceived, e.TotalBytesToReceive)))
        End Sub

        Private Sub Arrived(sender As Object, e As DownloadDataCompletedEventArgs)
            If sender IsNot Client Then Return
            Client = Nothing
            Dim address As String = e.UserState
            If e.Error IsNot Nothing Then
                Status("Can't load " & address & ": " & e.Error.Message)
                Return
            End If
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(address))
            Dim title = Regex.Match(Encoding.UTF8.GetString(e.Result), "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Page = New Forwarder(GetType(IDocument), New PageDocument(title.Groups(1).Value.Trim(), address)).GetTransparentProxy()
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(address))
            Status("Done")
        End Sub

        Private Sub Status(message As String)
            RaiseEvent StatusChanged(Me, New StatusChangedEventArgs(message, 0))
        End Sub
    End Class

    ''' <summary>
    ''' The loaded page, as the control reads it through IDocument.
    ''' </summary>
    Public Class PageDocument
        Public ReadOnly Property Title As String
        Public ReadOnly Property Url As String

        Public Sub New(title As String, url As String)
            Me.Title = title
            Me.Url = url
        End Sub
    End Class
End Namespace
