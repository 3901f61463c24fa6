Option Strict On
Option Explicit On


Namespace SimMasterIntegration
    
    ''' <summary>
    ''' Typed client for the Integration contract. Each operation comes in two calling styles,
    ''' blocking and Task-based, and each style has two members. One takes the request wrapper and
    ''' implements the interface. The other takes plain arguments, builds the wrapper and routes
    ''' through the interface. DebuggerStepThrough makes the debugger step over these members, so
    ''' breakpoints must be set inside them to stop here. Once a call faults, the channel behind
    ''' this instance is faulted and every later call on it fails. Abort the faulted client and
    ''' create a new one instead of reusing it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class IntegrationClient
        Inherits System.ServiceModel.ClientBase(Of SIM_Galrovio.SimMasterIntegration.Integration)
        Implements SIM_Galrovio.SimMasterIntegration.Integration
        
        ''' <summary>
        ''' Reads the single client endpoint configured for this contract. Construction throws when
        ''' the configuration holds none or more than one such endpoint. Once a second endpoint is
        ''' added, switch to an overload that takes its name.
        ''' </summary>
        Public Sub New()
            ' Construction only sets up the base class from configuration. Nothing is sent until
            ' an operation is called or Open is invoked, so an unreachable or wrong address is not
            ' detected here but on the first call.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name must match the name attribute of a client endpoint in configuration, or
        ''' construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' This class declares no fields of its own, so each constructor just forwards to
            ' ClientBase. All state lives in the base: the channel factory, the channel and its
            ' communication state.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Binding and behaviors come from the named configuration entry, and only the address is
        ''' replaced. A string that is not a valid absolute URI throws during construction.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' Only the address changes, so one configured binding can be pointed at another host
            ' with identical timeouts and quotas. Reachability is still checked only by the first
            ' call.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string overload, but the prebuilt address can also carry identity and
        ''' address headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Address headers held by the EndpointAddress are added to each outgoing message from
            ' this client. Its identity is what the client expects the service to present on
            ' bindings that authenticate the server.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Uses no configuration entry at all. The caller supplies the full binding, including
        ''' timeouts and message size quotas, which otherwise come from the config file.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Endpoint behaviors that a configuration entry would have attached are absent here.
            ' Any that are needed must be added to Endpoint.Behaviors before the first call,
            ' because the channel factory is fixed once the client opens.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Hidden from IntelliSense by the Advanced setting, so the plain-argument overload is the
        ''' one normally seen. The first call through Channel opens the client if it was not opened
        ''' explicitly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeConfigurations(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest) As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeConfigurations
            ' Every blocking plain-argument overload reaches the wire through a line like this
            ' one. The plain overload builds the wrapper and casts Me to the interface, and the
            ' interface member forwards to the typed channel proxy held by the base class.
            Return MyBase.Channel.syncronizeConfigurations(request)
        End Function
        
        ''' <summary>
        ''' Blocks the calling thread until the reply or a fault arrives. On the Windows Forms UI
        ''' thread, the form stops responding for the whole round trip, up to the binding's send
        ''' timeout. The asynchronous overload avoids that. lastSyncronizeDate is sent exactly as
        ''' given, and nothing here checks its range.
        ''' </summary>
        Public Function syncronizeConfigurations(ByVal token As String, ByVal lastSyncronizeDate As Long) As SIM_Galrovio.SimMasterIntegration.configurationIntegrationResult
            ' A fresh wrapper per call means no request state carries over between calls on the
            ' same client, and two calls made from different threads each send their own values.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest()
            ' Nothing here rejects an empty or Nothing token. Every plain overload in this class
            ' copies the token the same way, so this class places no rule on it.
            inValue.token = token
            ' The Long goes out unchanged and unconverted, so 0 is sent as 0. Its meaning, such as
            ' a unit or epoch, is set by whatever produced the value, not here.
            inValue.lastSyncronizeDate = lastSyncronizeDate
            ' Casting to the interface sends the call through the member that implements it, so
            ' both calling styles share one path to the channel. For operations whose implementing
            ' member carries a prefixed name, this cast is the only way the plain name reaches it.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeConfigurations(inValue)
            ' The payload arrives in the wrapper's return member. If the reply omits it, the
            ' caller receives Nothing, not an empty object.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' The caller's wrapper goes to the channel as given, and the returned task is the
        ''' channel's own. Nothing here awaits it, adds a continuation or inspects the response.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeConfigurationsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeConfigurationsAsync
            Return MyBase.Channel.syncronizeConfigurationsAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the blocking overload, this task yields the response wrapper rather than the
        ''' unwrapped result. After awaiting, read the result from the wrapper's return member.
        ''' Faults sent by the service surface when the task is awaited, not when this method
        ''' returns.
        ''' </summary>
        Public Function syncronizeConfigurationsAsync(ByVal token As String, ByVal lastSyncronizeDate As Long) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsResponse)
            ' Built the same way as in the blocking overload, so both calling styles send the same
            ' message for the same token and lastSyncronizeDate.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeConfigurationsRequest()
            inValue.token = token
            inValue.lastSyncronizeDate = lastSyncronizeDate
            ' The task is returned without awaiting, so this method finishes as soon as the call
            ' is handed to the channel, and the reply arrives later on the task.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeConfigurationsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Pass-through reached by the plain overload below through the interface cast. Calling it
        ''' directly with a filled wrapper sends the same message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function confirmCommandExecution(ByVal request As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest) As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.confirmCommandExecution
            ' The plain Sub never reads the wrapper returned here. Its arrival only tells the
            ' blocking call that the service replied.
            Return MyBase.Channel.confirmCommandExecution(request)
        End Function
        
        ''' <summary>
        ''' This returns nothing, so the only sign that the service accepted the confirmation is
        ''' that no exception was thrown. A service fault is raised here as an exception and leaves
        ''' the client faulted.
        ''' </summary>
        Public Sub confirmCommandExecution(ByVal token As String, ByVal commands() As SIM_Galrovio.SimMasterIntegration.integrationCommandDTO)
            ' A new wrapper per call keeps separate calls from sharing a request object, though
            ' the commands array itself stays shared with the caller.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest = New SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest()
            inValue.token = token
            ' The array is assigned by reference, not copied. Leave it and its elements unchanged
            ' until the call returns.
            inValue.commands = commands
            ' Through the interface this name has only the request form, so the cast leads
            ' straight to the Advanced member above with no overload choice involved.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).confirmCommandExecution(inValue)
        End Sub
        
        ''' <summary>
        ''' No await happens anywhere in this class, so how continuations resume, and on which
        ''' context, is decided entirely by the caller's own await.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function confirmCommandExecutionAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.confirmCommandExecutionAsync
            Return MyBase.Channel.confirmCommandExecutionAsync(request)
        End Function
        
        ''' <summary>
        ''' The completed task holds only the response wrapper. Success means the task finished
        ''' without a fault.
        ''' </summary>
        Public Function confirmCommandExecutionAsync(ByVal token As String, ByVal commands() As SIM_Galrovio.SimMasterIntegration.integrationCommandDTO) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionResponse)
            ' Same wrapper construction as the blocking overload, so both styles send an identical
            ' confirmation for identical arguments.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest = New SIM_Galrovio.SimMasterIntegration.confirmCommandExecutionRequest()
            inValue.token = token
            ' Because the array is assigned by reference, keep it unchanged until the returned
            ' task completes, not just until this method returns.
            inValue.commands = commands
            ' Returned without awaiting. A caller that discards this task never sees a fault,
            ' because the exception is held inside the task.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).confirmCommandExecutionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hands the wrapper to the channel unchanged. The plain overload below reaches this member
        ''' through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateOrder(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest) As SIM_Galrovio.SimMasterIntegration.revalidateOrderResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateOrder
            Return MyBase.Channel.revalidateOrder(request)
        End Function
        
        ''' <summary>
        ''' Returns nothing. The result of the revalidation is not reported to the caller, and only
        ''' a fault shows that it failed. integrationId is passed as given.
        ''' </summary>
        Public Sub revalidateOrder(ByVal token As String, ByVal integrationId As String)
            ' A new request per call carries only token and integrationId. Making the same call
            ' twice sends the same message twice, and nothing in this class prevents a repeat.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest = New SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest()
            inValue.token = token
            inValue.integrationId = integrationId
            Dim retVal As SIM_Galrovio.SimMasterIntegration.revalidateOrderResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateOrder(inValue)
        End Sub
        
        ''' <summary>
        ''' Pass-through for the task style. The returned task is the channel's and carries the
        ''' response wrapper, not a result value.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateOrderAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateOrderResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateOrderAsync
            Return MyBase.Channel.revalidateOrderAsync(request)
        End Function
        
        ''' <summary>
        ''' Resolves to the response wrapper once the service replies. Success means the task
        ''' finished without a fault, because no result value is carried back.
        ''' </summary>
        Public Function revalidateOrderAsync(ByVal token As String, ByVal integrationId As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateOrderResponse)
            ' Built the same way as the blocking revalidateOrder, so either style sends the same
            ' integrationId for the order operation.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest = New SIM_Galrovio.SimMasterIntegration.revalidateOrderRequest()
            inValue.token = token
            inValue.integrationId = integrationId
            ' Not awaited here, so the order call is already in flight when the caller receives
            ' the task, and discarding the task hides any fault.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateOrderAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements binds the interface's loadCancellationReason to this differently named
        ''' member. On a class reference the plain name therefore finds only the token overload, and
        ''' the request form is reachable by this prefixed name or through the interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCancellationReason(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest) As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCancellationReason
            ' The channel proxy is typed as the interface, so it is called by the interface's
            ' plain name even though the member making the call carries the prefixed one.
            Return MyBase.Channel.loadCancellationReason(request)
        End Function
        
        ''' <summary>
        ''' This and loadInvoiceCancellationReasons both return cancellationReasonDTO but are
        ''' separate service operations. Which list arrives depends only on which one is called.
        ''' </summary>
        Public Function loadCancellationReason(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.cancellationReasonDTO()
            ' The request carries only the token, with no filter or paging value, so the token is
            ' the only input that can differ between calls.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest = New SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCancellationReason(inValue)
            ' The array can be Nothing when the reply carries no elements, so check it before
            ' iterating or reading Length.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Prefixed like the blocking member above. The interface's loadCancellationReasonAsync
        ''' binds here, which leaves the plain name on the class to the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCancellationReasonAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCancellationReasonResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCancellationReasonAsync
            Return MyBase.Channel.loadCancellationReasonAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper. After awaiting, read its return member, which can be
        ''' Nothing, before treating the reasons as a list.
        ''' </summary>
        Public Function loadCancellationReasonAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCancellationReasonResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest = New SIM_Galrovio.SimMasterIntegration.loadCancellationReasonRequest()
            inValue.token = token
            ' Returned without awaiting, so the reasons request is in flight when the caller
            ' receives the task.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCancellationReasonAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hands the caller's wrapper to the channel. The products array inside is whatever the
        ''' caller placed there, with no count or Nothing check.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeFapProducts(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest) As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeFapProducts
            Return MyBase.Channel.syncronizeFapProducts(request)
        End Function
        
        ''' <summary>
        ''' The whole products array travels in one message, so the binding's size and reader
        ''' quotas, plus any limits on the service side, cap how many items one call can carry. A
        ''' batch that exceeds them fails for the entire call, not item by item. Split large sets
        ''' into several calls.
        ''' </summary>
        Public Function syncronizeFapProducts(ByVal token As String, ByVal products() As SIM_Galrovio.SimMasterIntegration.productFapDTO) As SIM_Galrovio.SimMasterIntegration.integrationResult
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest()
            inValue.token = token
            ' Assigned by reference, like the commands array in confirmCommandExecution, so keep
            ' it unchanged until the call returns. An empty array still produces a call, because
            ' nothing here skips it.
            inValue.products = products
            ' Blocks for the whole upload and reply, so a large batch holds the calling thread for
            ' serialization plus the round trip, up to the binding's send timeout.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeFapProducts(inValue)
            ' The integrationResult comes back unwrapped. It can be Nothing if the reply omits it,
            ' so check it before reading its members.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Pass-through for the task style. Nothing here inspects or splits the array, so the size
        ''' limits described for the blocking overload apply here too.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeFapProductsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeFapProductsAsync
            Return MyBase.Channel.syncronizeFapProductsAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper, not integrationResult. Keep the products array unchanged
        ''' until the task completes.
        ''' </summary>
        Public Function syncronizeFapProductsAsync(ByVal token As String, ByVal products() As SIM_Galrovio.SimMasterIntegration.productFapDTO) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsResponse)
            ' Same construction as the blocking overload, so an identical batch produces an
            ' identical message in either style.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeFapProductsRequest()
            inValue.token = token
            inValue.products = products
            ' Not awaited, so two batches started back to back can be in flight at once on this
            ' client. Await each task before starting the next when their order matters.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeFapProductsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Pass-through to the invoice operation. Its wrapper type is distinct from the order one,
        ''' so a revalidateOrderRequest cannot be passed here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateInvoice(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest) As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateInvoice
            Return MyBase.Channel.revalidateInvoice(request)
        End Function
        
        ''' <summary>
        ''' Same shape as revalidateOrder, but it is a separate service operation. Passing an
        ''' order's integrationId here sends an invoice request.
        ''' </summary>
        Public Sub revalidateInvoice(ByVal token As String, ByVal integrationId As String)
            ' A new request per call carries only token and integrationId. The integrationId is
            ' copied unchanged, with no check that it names an invoice.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest = New SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest()
            inValue.token = token
            inValue.integrationId = integrationId
            ' Blocks until the service replies. The invoice response wrapper is not read, so
            ' returning normally is the whole result.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateInvoice(inValue)
        End Sub
        
        ''' <summary>
        ''' The task carries the invoice response wrapper. Storing it in a variable typed for the
        ''' order response does not compile, and that is the only compile-time check separating the
        ''' two operations.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateInvoiceAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateInvoiceResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateInvoiceAsync
            Return MyBase.Channel.revalidateInvoiceAsync(request)
        End Function
        
        ''' <summary>
        ''' Like revalidateOrderAsync, but it calls the invoice operation. Swapping the two compiles
        ''' without error.
        ''' </summary>
        Public Function revalidateInvoiceAsync(ByVal token As String, ByVal integrationId As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateInvoiceResponse)
            ' Same construction as the blocking revalidateInvoice, so both styles send the same
            ' invoice request for the same integrationId.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest = New SIM_Galrovio.SimMasterIntegration.revalidateInvoiceRequest()
            inValue.token = token
            inValue.integrationId = integrationId
            ' Not awaited here. Any fault stays inside the returned task until the caller awaits
            ' it.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateInvoiceAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Prefixed so that the interface's loadCategories binds here while the plain name on the
        ''' class belongs to the token overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCategories(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest) As SIM_Galrovio.SimMasterIntegration.loadCategoriesResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCategories
            Return MyBase.Channel.loadCategories(request)
        End Function
        
        ''' <summary>
        ''' Blocking load that sends only the token and returns the categories array taken from the
        ''' reply's return member.
        ''' </summary>
        Public Function loadCategories(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.categoryDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest = New SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadCategoriesResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCategories(inValue)
            ' The array can be Nothing when the reply carries no elements, so check it before
            ' reading Length or looping.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' The interface's loadCategoriesAsync binds to this prefixed member, and the call goes
        ''' straight to the channel without awaiting.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCategoriesAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCategoriesResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCategoriesAsync
            Return MyBase.Channel.loadCategoriesAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper, so the categories array is in its return member and can be
        ''' Nothing. The same holds for every load Async overload below.
        ''' </summary>
        Public Function loadCategoriesAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCategoriesResponse)
            ' The request holds only the token, built the same way as in the blocking
            ' loadCategories.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest = New SIM_Galrovio.SimMasterIntegration.loadCategoriesRequest()
            inValue.token = token
            ' Returned without awaiting, so the caller decides when to observe the result or a
            ' fault.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCategoriesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadInvoiceTypes here, so the plain name on the class
        ''' refers only to the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadInvoiceTypes(ByVal request As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest) As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadInvoiceTypes
            Return MyBase.Channel.loadInvoiceTypes(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of invoice types. The only input is the token, and the array comes from
        ''' the reply's return member.
        ''' </summary>
        Public Function loadInvoiceTypes(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.invoiceTypeDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest = New SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadInvoiceTypes(inValue)
            ' The array can be Nothing when no invoice types come back, so check it before use.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through reached from the token overload below through the interface
        ''' cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadInvoiceTypesAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadInvoiceTypesAsync
            Return MyBase.Channel.loadInvoiceTypesAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the channel's task unchanged after filling only the token.
        ''' </summary>
        Public Function loadInvoiceTypesAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest = New SIM_Galrovio.SimMasterIntegration.loadInvoiceTypesRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadInvoiceTypesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Prefixed implementing member for loadMeasureUnits. The interface call from the token
        ''' overload lands here and goes on to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadMeasureUnits(ByVal request As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest) As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadMeasureUnits
            Return MyBase.Channel.loadMeasureUnits(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of measure units, with the same shape as the other token-only loads in
        ''' this class.
        ''' </summary>
        Public Function loadMeasureUnits(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.measureUnitDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest = New SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadMeasureUnits(inValue)
            ' The array can be Nothing as well as empty, so check for Nothing first.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for measure units, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadMeasureUnitsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadMeasureUnitsAsync
            Return MyBase.Channel.loadMeasureUnitsAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadMeasureUnitsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest = New SIM_Galrovio.SimMasterIntegration.loadMeasureUnitsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadMeasureUnitsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hands the caller's wrapper to the channel. Its clients array is sent as is, with no
        ''' count or Nothing check.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeClients(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest) As SIM_Galrovio.SimMasterIntegration.syncronizeClientsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeClients
            Return MyBase.Channel.syncronizeClients(request)
        End Function
        
        ''' <summary>
        ''' The whole clients array goes in one message, so the same size limits as for products
        ''' apply. The returned integrationResult can be Nothing if the reply omits it.
        ''' </summary>
        Public Function syncronizeClients(ByVal token As String, ByVal clients() As SIM_Galrovio.SimMasterIntegration.clientDTO) As SIM_Galrovio.SimMasterIntegration.integrationResult
            ' A fresh wrapper per call. The clients array placed in it next is shared with the
            ' caller by reference.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest()
            inValue.token = token
            ' Assigned by reference, so keep the array and its elements unchanged until the call
            ' returns. An empty array still produces a call.
            inValue.clients = clients
            ' Blocks the calling thread for serialization of the whole batch plus the round trip.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.syncronizeClientsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeClients(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for clients. Nothing here inspects or splits the array.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeClientsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeClientsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeClientsAsync
            Return MyBase.Channel.syncronizeClientsAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper, not integrationResult. Keep the clients array unchanged
        ''' until the task completes.
        ''' </summary>
        Public Function syncronizeClientsAsync(ByVal token As String, ByVal clients() As SIM_Galrovio.SimMasterIntegration.clientDTO) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeClientsResponse)
            ' Same construction as the blocking syncronizeClients, so either style sends the same
            ' batch for the same array.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeClientsRequest()
            inValue.token = token
            inValue.clients = clients
            ' Not awaited, so several client batches started back to back can be in flight
            ' together on this client.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeClientsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Pass-through for the product lookup. The wrapper's ean goes to the channel as the caller
        ''' set it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function findProductByEan(ByVal request As SIM_Galrovio.SimMasterIntegration.findProductByEanRequest) As SIM_Galrovio.SimMasterIntegration.findProductByEanResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.findProductByEan
            Return MyBase.Channel.findProductByEan(request)
        End Function
        
        ''' <summary>
        ''' The ean is sent exactly as given, with no trimming, length check or check-digit
        ''' validation here. The single productDTO can be Nothing when the reply carries no product.
        ''' </summary>
        Public Function findProductByEan(ByVal token As String, ByVal ean As String) As SIM_Galrovio.SimMasterIntegration.productDTO
            ' A new request per call carries the token and the ean as given.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.findProductByEanRequest = New SIM_Galrovio.SimMasterIntegration.findProductByEanRequest()
            inValue.token = token
            ' No trimming happens here, so " 123" and "123" are sent as different values.
            inValue.ean = ean
            ' Blocks until the lookup reply arrives. A faulted reply throws here instead of
            ' returning Nothing.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.findProductByEanResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).findProductByEan(inValue)
            ' Check for Nothing before reading the product's members, because a lookup that finds
            ' nothing comes back that way.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for the product lookup, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function findProductByEanAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.findProductByEanRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.findProductByEanResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.findProductByEanAsync
            Return MyBase.Channel.findProductByEanAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper. After awaiting, its return member holds the single product,
        ''' or Nothing when none came back.
        ''' </summary>
        Public Function findProductByEanAsync(ByVal token As String, ByVal ean As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.findProductByEanResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.findProductByEanRequest = New SIM_Galrovio.SimMasterIntegration.findProductByEanRequest()
            inValue.token = token
            inValue.ean = ean
            ' Returned without awaiting, so the lookup is in flight when the caller receives the
            ' task.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).findProductByEanAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadDepartaments here. The plain name on the class is
        ''' left to the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadDepartaments(ByVal request As SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest) As SIM_Galrovio.SimMasterIntegration.loadDepartamentsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadDepartaments
            Return MyBase.Channel.loadDepartaments(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of departments. The method name is spelled loadDepartaments, and the
        ''' element type is spelled departmentDTO.
        ''' </summary>
        Public Function loadDepartaments(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.departmentDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest = New SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadDepartamentsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadDepartaments(inValue)
            ' The array can be Nothing when no departments come back, so check it before use.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for departments, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadDepartamentsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadDepartamentsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadDepartamentsAsync
            Return MyBase.Channel.loadDepartamentsAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadDepartamentsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadDepartamentsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest = New SIM_Galrovio.SimMasterIntegration.loadDepartamentsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadDepartamentsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hands the caller's wrapper to the channel, with the invoices array sent as the caller
        ''' placed it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeInvoices(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest) As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeInvoices
            Return MyBase.Channel.syncronizeInvoices(request)
        End Function
        
        ''' <summary>
        ''' The whole invoices array goes in one message and is bound by the same size limits as the
        ''' other syncronize calls. The result is read from the wrapper's return member and can be
        ''' Nothing.
        ''' </summary>
        Public Function syncronizeInvoices(ByVal token As String, ByVal invoices() As SIM_Galrovio.SimMasterIntegration.invoiceDTO) As SIM_Galrovio.SimMasterIntegration.integrationResult
            ' A fresh wrapper per call. The invoices array placed in it next is shared with the
            ' caller by reference.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest()
            inValue.token = token
            ' Assigned by reference, so leave the array unchanged until the call returns. An empty
            ' array still produces a call.
            inValue.invoices = invoices
            ' Blocks for the whole invoice batch and the reply. A fault throws here and leaves the
            ' client faulted.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeInvoices(inValue)
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for invoices. Nothing here splits or checks the array.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeInvoicesAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeInvoicesAsync
            Return MyBase.Channel.syncronizeInvoicesAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper, not integrationResult. Keep the invoices array unchanged
        ''' until the task completes.
        ''' </summary>
        Public Function syncronizeInvoicesAsync(ByVal token As String, ByVal invoices() As SIM_Galrovio.SimMasterIntegration.invoiceDTO) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesResponse)
            ' Same construction as the blocking syncronizeInvoices, so both styles send identical
            ' batches for identical arrays.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeInvoicesRequest()
            inValue.token = token
            inValue.invoices = invoices
            ' Not awaited here. Await each batch before starting the next when their order
            ' matters.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeInvoicesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadClientClassification to this prefixed name, keeping
        ''' the plain name for the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadClientClassification(ByVal request As SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest) As SIM_Galrovio.SimMasterIntegration.loadClientClassificationResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadClientClassification
            Return MyBase.Channel.loadClientClassification(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of client classifications that sends only the token.
        ''' </summary>
        Public Function loadClientClassification(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.clientClassificationDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest = New SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadClientClassificationResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadClientClassification(inValue)
            ' The array can be Nothing when none come back, so check before reading Length.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for client classifications, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadClientClassificationAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadClientClassificationResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadClientClassificationAsync
            Return MyBase.Channel.loadClientClassificationAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task without awaiting it.
        ''' </summary>
        Public Function loadClientClassificationAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadClientClassificationResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest = New SIM_Galrovio.SimMasterIntegration.loadClientClassificationRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadClientClassificationAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Hands the caller's wrapper to the channel with its orders array as given.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeOrders(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest) As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeOrders
            Return MyBase.Channel.syncronizeOrders(request)
        End Function
        
        ''' <summary>
        ''' The whole orders array goes in one message and is bound by the same size limits as the
        ''' other syncronize calls. The result is read from the wrapper's return member and can be
        ''' Nothing.
        ''' </summary>
        Public Function syncronizeOrders(ByVal token As String, ByVal orders() As SIM_Galrovio.SimMasterIntegration.orderDTO) As SIM_Galrovio.SimMasterIntegration.integrationResult
            ' A fresh wrapper per call. The orders array placed in it next is shared with the
            ' caller by reference.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest()
            inValue.token = token
            ' Assigned by reference, so the caller must not change the array while the call is
            ' running. An empty array still produces a call.
            inValue.orders = orders
            ' Blocks for serialization of the whole order batch plus the round trip.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeOrders(inValue)
            ' The unwrapped integrationResult can be Nothing when the reply omits it.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for orders. Nothing here inspects or splits the array.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function syncronizeOrdersAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeOrdersResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.syncronizeOrdersAsync
            Return MyBase.Channel.syncronizeOrdersAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the response wrapper, not integrationResult, so read its return member after
        ''' awaiting. Keep the orders array unchanged until the task completes.
        ''' </summary>
        Public Function syncronizeOrdersAsync(ByVal token As String, ByVal orders() As SIM_Galrovio.SimMasterIntegration.orderDTO) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.syncronizeOrdersResponse)
            ' Same construction as the blocking syncronizeOrders, so both styles send the same
            ' batch.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest = New SIM_Galrovio.SimMasterIntegration.syncronizeOrdersRequest()
            inValue.token = token
            inValue.orders = orders
            ' Returned unawaited, so a fault in the order batch stays in the task until observed.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).syncronizeOrdersAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadCollections to this prefixed member, leaving the
        ''' plain name on the class to the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCollections(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest) As SIM_Galrovio.SimMasterIntegration.loadCollectionsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCollections
            Return MyBase.Channel.loadCollections(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of collections that sends only the token.
        ''' </summary>
        Public Function loadCollections(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.collectionDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest = New SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadCollectionsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCollections(inValue)
            ' The array can be Nothing when none come back, so check it before use.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for collections, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCollectionsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCollectionsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCollectionsAsync
            Return MyBase.Channel.loadCollectionsAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadCollectionsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCollectionsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest = New SIM_Galrovio.SimMasterIntegration.loadCollectionsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCollectionsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadColors here. The plain name on the class is the
        ''' token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadColors(ByVal request As SIM_Galrovio.SimMasterIntegration.loadColorsRequest) As SIM_Galrovio.SimMasterIntegration.loadColorsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadColors
            Return MyBase.Channel.loadColors(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of colors, with the same shape as the other token-only loads.
        ''' </summary>
        Public Function loadColors(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.colorDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadColorsRequest = New SIM_Galrovio.SimMasterIntegration.loadColorsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadColorsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadColors(inValue)
            ' Can return Nothing as well as an empty array.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for colors, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadColorsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadColorsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadColorsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadColorsAsync
            Return MyBase.Channel.loadColorsAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadColorsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadColorsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadColorsRequest = New SIM_Galrovio.SimMasterIntegration.loadColorsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadColorsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadSizes to this prefixed member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadSizes(ByVal request As SIM_Galrovio.SimMasterIntegration.loadSizesRequest) As SIM_Galrovio.SimMasterIntegration.loadSizesResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadSizes
            Return MyBase.Channel.loadSizes(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of sizes that sends only the token.
        ''' </summary>
        Public Function loadSizes(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.sizeDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadSizesRequest = New SIM_Galrovio.SimMasterIntegration.loadSizesRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadSizesResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadSizes(inValue)
            ' Check for Nothing before iterating the sizes.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for sizes, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadSizesAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadSizesRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadSizesResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadSizesAsync
            Return MyBase.Channel.loadSizesAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadSizesAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadSizesResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadSizesRequest = New SIM_Galrovio.SimMasterIntegration.loadSizesRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadSizesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadBrands to this prefixed member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadBrands(ByVal request As SIM_Galrovio.SimMasterIntegration.loadBrandsRequest) As SIM_Galrovio.SimMasterIntegration.loadBrandsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadBrands
            Return MyBase.Channel.loadBrands(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of brands that sends only the token.
        ''' </summary>
        Public Function loadBrands(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.brandDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadBrandsRequest = New SIM_Galrovio.SimMasterIntegration.loadBrandsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadBrandsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadBrands(inValue)
            ' The array can be Nothing when no brands come back.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for brands, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadBrandsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadBrandsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadBrandsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadBrandsAsync
            Return MyBase.Channel.loadBrandsAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadBrandsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadBrandsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadBrandsRequest = New SIM_Galrovio.SimMasterIntegration.loadBrandsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadBrandsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadCommand to this prefixed member, so the plain name
        ''' on the class is the token overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCommand(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCommandRequest) As SIM_Galrovio.SimMasterIntegration.loadCommandResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCommand
            Return MyBase.Channel.loadCommand(request)
        End Function
        
        ''' <summary>
        ''' The returned commands use integrationCommandDTO, the same type that
        ''' confirmCommandExecution accepts. Loaded commands can therefore be passed back to confirm
        ''' them without conversion.
        ''' </summary>
        Public Function loadCommand(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.integrationCommandDTO()
            ' The request carries only the token, so which commands come back is decided by the
            ' service for that token.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCommandRequest = New SIM_Galrovio.SimMasterIntegration.loadCommandRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadCommandResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCommand(inValue)
            ' A Nothing or empty array means no commands arrived in this reply. Passing Nothing on
            ' to confirmCommandExecution still sends a confirmation, because nothing in that
            ' overload checks the array.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for commands, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCommandAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCommandRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCommandResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCommandAsync
            Return MyBase.Channel.loadCommandAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the wrapper. After awaiting, read the commands from its return member before
        ''' confirming them.
        ''' </summary>
        Public Function loadCommandAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCommandResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCommandRequest = New SIM_Galrovio.SimMasterIntegration.loadCommandRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCommandAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadCores to this prefixed member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCores(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCoresRequest) As SIM_Galrovio.SimMasterIntegration.loadCoresResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCores
            Return MyBase.Channel.loadCores(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of the coreDTO list that sends only the token.
        ''' </summary>
        Public Function loadCores(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.coreDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCoresRequest = New SIM_Galrovio.SimMasterIntegration.loadCoresRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadCoresResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCores(inValue)
            ' The array can be Nothing when the reply carries no elements.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for loadCores, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadCoresAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadCoresRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCoresResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadCoresAsync
            Return MyBase.Channel.loadCoresAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadCoresAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadCoresResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadCoresRequest = New SIM_Galrovio.SimMasterIntegration.loadCoresRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadCoresAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadTypes to this prefixed member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadTypes(ByVal request As SIM_Galrovio.SimMasterIntegration.loadTypesRequest) As SIM_Galrovio.SimMasterIntegration.loadTypesResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadTypes
            Return MyBase.Channel.loadTypes(request)
        End Function
        
        ''' <summary>
        ''' Blocking load of the typeDTO list that sends only the token.
        ''' </summary>
        Public Function loadTypes(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.typeDTO()
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadTypesRequest = New SIM_Galrovio.SimMasterIntegration.loadTypesRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadTypesResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadTypes(inValue)
            ' The array can be Nothing, so check it before reading Length.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for loadTypes, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadTypesAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadTypesRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadTypesResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadTypesAsync
            Return MyBase.Channel.loadTypesAsync(request)
        End Function
        
        ''' <summary>
        ''' Fills only the token and returns the channel's task unawaited.
        ''' </summary>
        Public Function loadTypesAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadTypesResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadTypesRequest = New SIM_Galrovio.SimMasterIntegration.loadTypesRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadTypesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Pass-through for the customer revalidation. The wrapper's customerCpfCnpj goes to the
        ''' channel as the caller set it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateInvoiceAndOrdersFromCustomer(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest) As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateInvoiceAndOrdersFromCustomer
            Return MyBase.Channel.revalidateInvoiceAndOrdersFromCustomer(request)
        End Function
        
        ''' <summary>
        ''' customerCpfCnpj is sent exactly as given, and no formatting or digit check happens here.
        ''' Like the other revalidate calls, it returns nothing, and only a fault signals failure.
        ''' </summary>
        Public Sub revalidateInvoiceAndOrdersFromCustomer(ByVal token As String, ByVal customerCpfCnpj As String)
            ' A new request per call carrying the token and the customer value.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest = New SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest()
            inValue.token = token
            ' Copied unchanged, so a value typed with punctuation and one without are sent as
            ' different strings.
            inValue.customerCpfCnpj = customerCpfCnpj
            ' Blocks until the service replies. The reply wrapper is not read, so only an
            ' exception changes the outcome the caller sees.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateInvoiceAndOrdersFromCustomer(inValue)
        End Sub
        
        ''' <summary>
        ''' Task-style pass-through for the customer revalidation, reached through the interface
        ''' cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateInvoiceAndOrdersFromCustomerAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateInvoiceAndOrdersFromCustomerAsync
            Return MyBase.Channel.revalidateInvoiceAndOrdersFromCustomerAsync(request)
        End Function
        
        ''' <summary>
        ''' Success means the task finished without a fault. The customerCpfCnpj value is sent
        ''' exactly as given.
        ''' </summary>
        Public Function revalidateInvoiceAndOrdersFromCustomerAsync(ByVal token As String, ByVal customerCpfCnpj As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerResponse)
            ' Same construction as the blocking overload, so both styles send the same customer
            ' value.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest = New SIM_Galrovio.SimMasterIntegration.revalidateInvoiceAndOrdersFromCustomerRequest()
            inValue.token = token
            inValue.customerCpfCnpj = customerCpfCnpj
            ' Returned unawaited, so the revalidation is in flight when the caller receives the
            ' task.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateInvoiceAndOrdersFromCustomerAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Implements maps the interface's loadInvoiceCancellationReasons to this prefixed member.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadInvoiceCancellationReasons(ByVal request As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest) As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.loadInvoiceCancellationReasons
            Return MyBase.Channel.loadInvoiceCancellationReasons(request)
        End Function
        
        ''' <summary>
        ''' A separate operation from loadCancellationReason even though both return the same DTO
        ''' type.
        ''' </summary>
        Public Function loadInvoiceCancellationReasons(ByVal token As String) As SIM_Galrovio.SimMasterIntegration.cancellationReasonDTO()
            ' The request holds only the token, the same as for loadCancellationReason, so the
            ' operation called is the only difference between the two.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest = New SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest()
            inValue.token = token
            Dim retVal As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadInvoiceCancellationReasons(inValue)
            ' The array can be Nothing when no reasons come back.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Task-style pass-through for invoice cancellation reasons, reached through the interface
        ''' cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SimMasterIntegration_Integration_loadInvoiceCancellationReasonsAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.loadInvoiceCancellationReasonsAsync
            Return MyBase.Channel.loadInvoiceCancellationReasonsAsync(request)
        End Function
        
        ''' <summary>
        ''' Yields the wrapper, whose return member holds the reasons or Nothing.
        ''' </summary>
        Public Function loadInvoiceCancellationReasonsAsync(ByVal token As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsResponse)
            Dim inValue As SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest = New SIM_Galrovio.SimMasterIntegration.loadInvoiceCancellationReasonsRequest()
            inValue.token = token
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).loadInvoiceCancellationReasonsAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Pass-through for the broader customer revalidation, whose wrapper type differs from the
        ''' one used by revalidateInvoiceAndOrdersFromCustomer.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateAnyInvoiceAndOrdersFromCustomer(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest) As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerResponse Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateAnyInvoiceAndOrdersFromCustomer
            Return MyBase.Channel.revalidateAnyInvoiceAndOrdersFromCustomer(request)
        End Function
        
        ''' <summary>
        ''' Takes the same arguments as revalidateInvoiceAndOrdersFromCustomer but calls a different
        ''' service operation. Swapping the two compiles without error and sends a different
        ''' request.
        ''' </summary>
        Public Sub revalidateAnyInvoiceAndOrdersFromCustomer(ByVal token As String, ByVal customerCpfCnpj As String)
            ' A new request per call carrying the token and the customer value as given.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest = New SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest()
            inValue.token = token
            inValue.customerCpfCnpj = customerCpfCnpj
            ' Blocks until the reply. Its wrapper is not read, so a normal return is the whole
            ' result.
            Dim retVal As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerResponse = CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateAnyInvoiceAndOrdersFromCustomer(inValue)
        End Sub
        
        ''' <summary>
        ''' Task-style pass-through for this operation, reached through the interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function revalidateAnyInvoiceAndOrdersFromCustomerAsync(ByVal request As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerResponse) Implements SIM_Galrovio.SimMasterIntegration.Integration.revalidateAnyInvoiceAndOrdersFromCustomerAsync
            Return MyBase.Channel.revalidateAnyInvoiceAndOrdersFromCustomerAsync(request)
        End Function
        
        ''' <summary>
        ''' Calls a different operation from revalidateInvoiceAndOrdersFromCustomerAsync despite
        ''' taking identical arguments.
        ''' </summary>
        Public Function revalidateAnyInvoiceAndOrdersFromCustomerAsync(ByVal token As String, ByVal customerCpfCnpj As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerResponse)
            ' Same construction as the blocking overload, with no formatting of customerCpfCnpj.
            Dim inValue As SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest = New SIM_Galrovio.SimMasterIntegration.revalidateAnyInvoiceAndOrdersFromCustomerRequest()
            inValue.token = token
            inValue.customerCpfCnpj = customerCpfCnpj
            ' Returned unawaited, so a fault stays in the task until the caller observes it.
            Return CType(Me, SIM_Galrovio.SimMasterIntegration.Integration).revalidateAnyInvoiceAndOrdersFromCustomerAsync(inValue)
        End Function
    End Class
End Namespace
