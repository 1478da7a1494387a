' Client proxy for a SOAP web service whose five operations sync, fetch, acknowledge and look up
' notice messages and user email addresses. Each operation has a blocking method that calls Invoke
' and casts the first reply element, plus asynchronous overloads that call InvokeAsync. When an
' asynchronous call finishes, a private handler wraps the outcome in that operation's event args
' class and raises the matching event. The constructor reads the endpoint from application
' settings. The Url and UseDefaultCredentials overrides share a flag, so default credentials that
' were switched on automatically for a local endpoint are dropped again when the address moves
' elsewhere.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSeNotice
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="eNoticeSoap", [Namespace]:="http://www.pushservice.example/eNotice.asmx")>  _
    Partial Public Class eNotice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation. Each is created on the first asynchronous call
        ''' to that operation and then reused for later calls, so every asynchronous overload checks
        ''' the field for Nothing before passing it to InvokeAsync.
        ''' </summary>
        Private SyncMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NewMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AckMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMessageIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials through the public property, and also
        ''' after construction with a non-local endpoint. While it is False, the Url setter may turn
        ''' default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets the endpoint and chooses a credential policy from it, using the local-endpoint test
        ''' in IsLocalFileSystemWebService.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the overridden Url setter is harmless here. The base Url is still
            ' unset at this point, so the local-endpoint check on the old address returns False
            ' and the credentials are left alone.
            Me.Url = Global.eNotice.My.MySettings.Default.WSeNotice
            ' For a local address such as a localhost URL on port 8080, default credentials are
            ' turned on.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This has to follow the property assignment above. That assignment goes through
                ' the public UseDefaultCredentials setter, which marks the choice as explicit, and
                ' this line resets the flag so the choice counts as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that moving the proxy away from a local endpoint can undo
        ''' automatically enabled credentials.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the credentials
                ' were never set by a caller, and the new address is not local. For example,
                ' moving from a localhost URL on port 8080 to a remote host clears the
                ' credentials, while moving between two local ports keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly rather than the public override, so
                    ' the flag stays False and the change is still treated as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any caller assignment, True or False, is recorded as
        ''' explicit and is not overridden later by the Url setter.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised on the thread context captured by InvokeAsync once the matching asynchronous call
        ''' completes, fails or is cancelled. Handlers read the outcome from the event args Result
        ''' property.
        ''' </summary>
        Public Event SyncMessageCompleted As SyncMessageCompletedEventHandler
        
        Public Event NewMessageCompleted As NewMessageCompletedEventHandler
        
        Public Event AckMessageCompleted As AckMessageCompletedEventHandler
        
        Public Event GetMessageIDCompleted As GetMessageIDCompletedEventHandler
        
        Public Event GetUserEmailCompleted As GetUserEmailCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. The two string arguments are serialized in this order as the request
        ''' body, and the reply's first element is expected to be a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pushservice.example/eNotice.asmx/SyncMessage", RequestNamespace:="http://www.pushservice.example/eNotice.asmx", ResponseNamespace:="http://www.pushservice.example/eNotice.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SyncMessage(ByVal msgUname As String, ByVal msgUpwd As String) As System.Data.DataSet
            ' Invoke returns the reply elements as an object array and throws if the call fails,
            ' so the cast below only runs after a successful reply.
            Dim results() As Object = Me.Invoke("SyncMessage", New Object() {msgUname, msgUpwd})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the call with no userState. A later CancelAsync call therefore cannot single it
        ''' out by a token of its own.
        ''' </summary>
        Public Overloads Sub SyncMessageAsync(ByVal msgUname As String, ByVal msgUpwd As String)
            Me.SyncMessageAsync(msgUname, msgUpwd, Nothing)
        End Sub
        
        Public Overloads Sub SyncMessageAsync(ByVal msgUname As String, ByVal msgUpwd As String, ByVal userState As Object)
            ' Lazy setup of the shared completion callback. The same delegate instance serves
            ' every asynchronous SyncMessage call on this proxy.
            If (Me.SyncMessageOperationCompleted Is Nothing) Then
                Me.SyncMessageOperationCompleted = AddressOf Me.OnSyncMessageOperationCompleted
            End If
            ' Returns at once. The callback runs later with an InvokeCompletedEventArgs that
            ' carries the reply array, any error, the cancelled flag and the userState passed
            ' here.
            Me.InvokeAsync("SyncMessage", New Object() {msgUname, msgUpwd}, Me.SyncMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSyncMessageOperationCompleted(ByVal arg As Object)
            ' The event's hidden backing field is Nothing when no handler is attached. In that
            ' case no event args object is built and the outcome is discarded.
            If (Not (Me.SyncMessageCompletedEvent) Is Nothing) Then
                ' The arg parameter is typed as Object to fit SendOrPostCallback. InvokeAsync
                ' passes an InvokeCompletedEventArgs, so this cast is expected to succeed.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SyncMessageCompleted(Me, New SyncMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends the two strings and the MaxMsgID number and expects a DataSet
        ''' as the first reply element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pushservice.example/eNotice.asmx/NewMessage", RequestNamespace:="http://www.pushservice.example/eNotice.asmx", ResponseNamespace:="http://www.pushservice.example/eNotice.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NewMessage(ByVal uName As String, ByVal uPwd As String, ByVal MaxMsgID As Long) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("NewMessage", New Object() {uName, uPwd, MaxMsgID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub NewMessageAsync(ByVal uName As String, ByVal uPwd As String, ByVal MaxMsgID As Long)
            Me.NewMessageAsync(uName, uPwd, MaxMsgID, Nothing)
        End Sub
        
        Public Overloads Sub NewMessageAsync(ByVal uName As String, ByVal uPwd As String, ByVal MaxMsgID As Long, ByVal userState As Object)
            If (Me.NewMessageOperationCompleted Is Nothing) Then
                Me.NewMessageOperationCompleted = AddressOf Me.OnNewMessageOperationCompleted
            End If
            ' Like the other asynchronous methods, this one passes its arguments in the same order
            ' as the blocking NewMessage so the server sees identical requests either way.
            Me.InvokeAsync("NewMessage", New Object() {uName, uPwd, MaxMsgID}, Me.NewMessageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the raw completion data into NewMessageCompletedEventArgs, whose Result is typed
        ''' as DataSet, and raises it only when a handler is attached.
        ''' </summary>
        Private Sub OnNewMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.NewMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NewMessageCompleted(Me, New NewMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends the two strings and a message ID and reads a Boolean from the
        ''' reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pushservice.example/eNotice.asmx/AckMessage", RequestNamespace:="http://www.pushservice.example/eNotice.asmx", ResponseNamespace:="http://www.pushservice.example/eNotice.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AckMessage(ByVal msgUname As String, ByVal msgUpwd As String, ByVal msgID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("AckMessage", New Object() {msgUname, msgUpwd, msgID})
            ' By Visual Basic conversion rules, a reply element of Nothing becomes False here
            ' rather than throwing.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AckMessageAsync(ByVal msgUname As String, ByVal msgUpwd As String, ByVal msgID As Integer)
            Me.AckMessageAsync(msgUname, msgUpwd, msgID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of AckMessage. Its Boolean outcome reaches handlers through
        ''' AckMessageCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub AckMessageAsync(ByVal msgUname As String, ByVal msgUpwd As String, ByVal msgID As Integer, ByVal userState As Object)
            If (Me.AckMessageOperationCompleted Is Nothing) Then
                Me.AckMessageOperationCompleted = AddressOf Me.OnAckMessageOperationCompleted
            End If
            Me.InvokeAsync("AckMessage", New Object() {msgUname, msgUpwd, msgID}, Me.AckMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnAckMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.AckMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AckMessageCompleted(Me, New AckMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends one integer and returns the integer found in the first reply
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pushservice.example/eNotice.asmx/GetMessageID", RequestNamespace:="http://www.pushservice.example/eNotice.asmx", ResponseNamespace:="http://www.pushservice.example/eNotice.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMessageID(ByVal UniqueMsgID As Integer) As Integer
            Dim results() As Object = Me.Invoke("GetMessageID", New Object() {UniqueMsgID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetMessageIDAsync(ByVal UniqueMsgID As Integer)
            Me.GetMessageIDAsync(UniqueMsgID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of GetMessageID. Its callback field is created on first use, like
        ''' those of the other operations.
        ''' </summary>
        Public Overloads Sub GetMessageIDAsync(ByVal UniqueMsgID As Integer, ByVal userState As Object)
            If (Me.GetMessageIDOperationCompleted Is Nothing) Then
                Me.GetMessageIDOperationCompleted = AddressOf Me.OnGetMessageIDOperationCompleted
            End If
            Me.InvokeAsync("GetMessageID", New Object() {UniqueMsgID}, Me.GetMessageIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMessageIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMessageIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMessageIDCompleted(Me, New GetMessageIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends one integer and returns the reply's first element as a String,
        ''' which may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.pushservice.example/eNotice.asmx/GetUserEmail", RequestNamespace:="http://www.pushservice.example/eNotice.asmx", ResponseNamespace:="http://www.pushservice.example/eNotice.asmx", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserEmail(ByVal FromUserByID As Integer) As String
            Dim results() As Object = Me.Invoke("GetUserEmail", New Object() {FromUserByID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserEmailAsync(ByVal FromUserByID As Integer)
            Me.GetUserEmailAsync(FromUserByID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of GetUserEmail. Handlers receive the string through
        ''' GetUserEmailCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub GetUserEmailAsync(ByVal FromUserByID As Integer, ByVal userState As Object)
            If (Me.GetUserEmailOperationCompleted Is Nothing) Then
                Me.GetUserEmailOperationCompleted = AddressOf Me.OnGetUserEmailOperationCompleted
            End If
            Me.InvokeAsync("GetUserEmail", New Object() {FromUserByID}, Me.GetUserEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserEmailCompleted(Me, New GetUserEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with this userState. Its completion event
        ''' still fires, with Cancelled set, so reading Result there throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as a local development endpoint only when its host is localhost,
        ''' compared case-insensitively, and its port is 1024 or above. For example, a localhost URL
        ''' on port 8080 yields True, while the same host on the default port 80 yields False, as
        ''' does a remote host on port 8080.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local, which is what keeps the constructor's first
            ' Url assignment from changing the credentials.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed address, so setting Url to
            ' such a value fails here before the base Url is changed.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SyncMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply elements from the completed call. Only element zero is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the proxy's completion handler, creates
        ''' these objects. The error, the cancelled flag and the userState go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws if the call failed or was cancelled: a failure surfaces as an exception
                ' wrapping the original error, and a cancellation as an invalid-operation
                ' exception. Handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class NewMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply elements for a completed NewMessage call. Result reads element zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checked the same way as the SyncMessage result, then cast to DataSet.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class AckMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply elements for a completed AckMessage call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Nothing element converts to False, so a False value alone does not tell an empty reply
        ''' from a negative one.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetMessageIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply elements for a completed GetMessageID call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Nothing element converts to 0 under Visual Basic rules, after any stored error or
        ''' cancellation has been rethrown.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetUserEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply elements for a completed GetUserEmail call.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the string unchanged, possibly Nothing, once the error and cancellation checks
        ''' pass.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SyncMessageCompleted. The sender is the eNotice proxy that issued the
    ''' call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub SyncMessageCompletedEventHandler(ByVal sender As Object, ByVal e As SyncMessageCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for NewMessageCompleted. The typed event args expose the DataSet through
    ''' Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub NewMessageCompletedEventHandler(ByVal sender As Object, ByVal e As NewMessageCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for AckMessageCompleted. The event args expose a Boolean through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub AckMessageCompletedEventHandler(ByVal sender As Object, ByVal e As AckMessageCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetMessageIDCompleted. The event args expose an Integer through
    ''' Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetMessageIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetMessageIDCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetUserEmailCompleted. The event args expose a String through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetUserEmailCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserEmailCompletedEventArgs)
    
End Namespace
