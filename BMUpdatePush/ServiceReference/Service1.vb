Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServiceReference
    
    ''' <summary>
    ''' Client proxy for the catalog and licensing SOAP service. Each operation comes as a blocking
    ''' call, two Async overloads and a private completion handler that raises a matching Completed
    ''' event. The binding name and namespace on this class must match the service's binding.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegate for one operation. It is created on the first Async call and then
        ''' reused, so every later call of that operation shares one delegate. Each field below does
        ''' the same for its own operation.
        ''' </summary>
        Private LoadCategorysOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Slot for the PassKey variant's handler. It stays apart from the field above because the
        ''' two variants are distinct operations on the wire and raise distinct events,
        ''' LoadCategorysCompleted and LoadCategorys1Completed.
        ''' </summary>
        Private LoadCategorys1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSuppliersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSuppliers1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSupplierByNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadSupplierByName1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by LoadMFGAsync only. The similarly named LoadMFGAll and LoadMFGDirect operations
        ''' each have their own fields below, so their completions never share a handler with this
        ''' one.
        ''' </summary>
        Private LoadMFGOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGAllOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGAll1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGDirectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGDirect1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGBySupplierOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadMFGBySupplier1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierCategory1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierCategoryMFGNameOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierCategoryMFGName1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductByModelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductByModel1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Belongs to an operation that has no variant without a PassKey, so no matching field with
        ''' a 1 suffix exists.
        ''' </summary>
        Private LoadProductByUPCMfgNameMfgNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the field above, this one is paired with a single operation that always takes a
        ''' PassKey, so it has no suffixed partner.
        ''' </summary>
        Private LoadProductByUPCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductByNameNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetManufacturerNameListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetManufacturerNamePagedListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierDirectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierDirectPaginateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsBySupplierSelectPaginateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadProductsFreeSearchPaginateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Filled by GetProductFilteredCountAsync. The Raw operation next to it has its own method
        ''' name rather than a MessageName overload, which is why its field carries no 1 suffix.
        ''' </summary>
        Private GetProductFilteredCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductFilteredCountRawOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSnapUpdateUrlOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The floor-plan stencil handlers come in two fields, one per variant, because
        ''' GetFloorPlanStencilAsync and GetFloorPlanStencil1Async raise different events.
        ''' </summary>
        Private GetFloorPlanStencilOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFloorPlanStencil1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetElevationStencilOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetElevationStencil1OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Handler slot for GetSyraVanUpdaterAsync. It is filled the first time that method runs on
        ''' this instance and stays in place for the life of the client object.
        ''' </summary>
        Private GetSyraVanUpdaterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSyraVanUpdaterVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The slot for the licence lookup without a PassKey. Its PassKey variant's slot,
        ''' LoadPatronLicenseByHWId1OperationCompleted, comes further down, after the one for
        ''' LoadPatronByHWId1.
        ''' </summary>
        Private LoadPatronLicenseByHWIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadPatronByHWIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadPatronByHWId1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadPatronLicenseByHWId1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddPatronInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdatePatronInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSubscriptionUrlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRenewalNoticeCountdownOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Last of the handler slots. Every Async overload that takes a userState reads and, on
        ''' first use, fills exactly one of these fields.
        ''' </summary>
        Private RequestRegistrationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local address. Only while it is False may the Url setter turn default credentials
        ''' back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Takes the endpoint from application settings. It switches on the current Windows user's
        ''' credentials only for a local address, so that those credentials are not sent to a remote
        ''' host later without the caller asking.
        ''' </summary>
        Public Sub New()
            ' The base constructor must finish before the Url assignment below, because the
            ' shadowing setter reads MyBase.Url and writes base properties.
            MyBase.New
            ' Assigning through Me.Url runs the shadowing setter below rather than the base
            ' property.
            Me.Url = My.MySettings.Default.BMUpdatePush_ServiceReference_Service1
            ' Localhost on port 1024 or above gets default credentials automatically. The flag
            ' stays False, which marks them as implicit so that a later move to a remote URL
            ' clears them again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigned through Me, so the shadowing UseDefaultCredentials setter runs. As a
                ' side effect it sets useDefaultCredentialsSetExplicitly to True, which the next
                ' line undoes.
                Me.UseDefaultCredentials = true
                ' Must stay after the line above. Without it the flag would be left True by the
                ' setter, and a later move of Url to a remote host would keep sending the Windows
                ' credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other address default credentials stay off. Recording the choice as
                ' explicit stops the Url setter from ever changing them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also withdraw Windows credentials
        ''' that were switched on only because the old endpoint was local.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' This property shadows rather than overrides. Code that assigns Url through a
                ' variable typed as SoapHttpClientProtocol reaches the base property directly and
                ' skips the credential check in the setter.
                Return MyBase.Url
            End Get
            Set
                ' The test reads MyBase.Url before it is overwritten below, because it compares
                ' the old address with the new one. Default credentials are cleared only when
                ' three things are true: the move is from a local address to a non-local one, and
                ' no caller has set UseDefaultCredentials itself. Example: the client is built for
                ' localhost on port 8080 and Url is then set to a remote host on port 80, so
                ' credentials go off. If the caller assigned UseDefaultCredentials = True in
                ' between, they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase, not Me. Going through the shadowing property would mark
                    ' the choice as explicit, and then no later Url change could act on it.
                    ' Nothing in this setter turns credentials back on: a later move back to
                    ' localhost leaves them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The assignment comes after the test. Moving it above would make the test compare
                ' the new address with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment, True or False, is recorded as the
        ''' caller's choice. That choice then survives later Url changes.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' As with Url, an assignment made through a base-typed reference bypasses the
                ' setter below and does not mark the choice as explicit.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value changes first and the flag follows. Example: the constructor saw
                ' localhost on port 8080 and switched credentials on, the caller now sets False,
                ' the flag becomes True, and a later move to a remote host changes nothing
                ' further.
                MyBase.UseDefaultCredentials = value
                ' Must follow every assignment. Without it, a caller's True could be silently
                ' reset the next time Url moves away from localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only while it has subscribers at the moment a LoadCategorysAsync call completes.
        ''' The other Completed events below follow the same rule.
        ''' </summary>
        Public Event LoadCategorysCompleted As LoadCategorysCompletedEventHandler
        
        ''' <summary>
        ''' Fires only for LoadCategorys1Async, the PassKey variant. A handler on
        ''' LoadCategorysCompleted never sees those calls.
        ''' </summary>
        Public Event LoadCategorys1Completed As LoadCategorys1CompletedEventHandler
        
        Public Event LoadSuppliersCompleted As LoadSuppliersCompletedEventHandler
        
        Public Event LoadSuppliers1Completed As LoadSuppliers1CompletedEventHandler
        
        Public Event LoadSupplierByNameCompleted As LoadSupplierByNameCompletedEventHandler
        
        Public Event LoadSupplierByName1Completed As LoadSupplierByName1CompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnLoadMFGOperationCompleted. LoadMFGAll and LoadMFGDirect each report through
        ''' their own events instead.
        ''' </summary>
        Public Event LoadMFGCompleted As LoadMFGCompletedEventHandler
        
        Public Event LoadMFGAllCompleted As LoadMFGAllCompletedEventHandler
        
        Public Event LoadMFGAll1Completed As LoadMFGAll1CompletedEventHandler
        
        Public Event LoadMFGDirectCompleted As LoadMFGDirectCompletedEventHandler
        
        Public Event LoadMFGDirect1Completed As LoadMFGDirect1CompletedEventHandler
        
        Public Event LoadMFGBySupplierCompleted As LoadMFGBySupplierCompletedEventHandler
        
        Public Event LoadMFGBySupplier1Completed As LoadMFGBySupplier1CompletedEventHandler
        
        Public Event LoadProductsBySupplierCategoryCompleted As LoadProductsBySupplierCategoryCompletedEventHandler
        
        Public Event LoadProductsBySupplierCategory1Completed As LoadProductsBySupplierCategory1CompletedEventHandler
        
        Public Event LoadProductsBySupplierCategoryMFGNameCompleted As LoadProductsBySupplierCategoryMFGNameCompletedEventHandler
        
        Public Event LoadProductsBySupplierCategoryMFGName1Completed As LoadProductsBySupplierCategoryMFGName1CompletedEventHandler
        
        Public Event LoadProductByModelCompleted As LoadProductByModelCompletedEventHandler
        
        Public Event LoadProductByModel1Completed As LoadProductByModel1CompletedEventHandler
        
        ''' <summary>
        ''' This operation has no unsuffixed partner, so this single event reports every
        ''' asynchronous call to it.
        ''' </summary>
        Public Event LoadProductByUPCMfgNameMfgNumberCompleted As LoadProductByUPCMfgNameMfgNumberCompletedEventHandler
        
        Public Event LoadProductByUPCCompleted As LoadProductByUPCCompletedEventHandler
        
        Public Event LoadProductByNameNumberCompleted As LoadProductByNameNumberCompletedEventHandler
        
        Public Event GetManufacturerNameListCompleted As GetManufacturerNameListCompletedEventHandler
        
        Public Event GetManufacturerNamePagedListCompleted As GetManufacturerNamePagedListCompletedEventHandler
        
        Public Event LoadProductsBySupplierDirectCompleted As LoadProductsBySupplierDirectCompletedEventHandler
        
        Public Event LoadProductsBySupplierSelectCompleted As LoadProductsBySupplierSelectCompletedEventHandler
        
        Public Event LoadProductsBySupplierDirectPaginateCompleted As LoadProductsBySupplierDirectPaginateCompletedEventHandler
        
        Public Event LoadProductsBySupplierSelectPaginateCompleted As LoadProductsBySupplierSelectPaginateCompletedEventHandler
        
        Public Event LoadProductsFreeSearchPaginateCompleted As LoadProductsFreeSearchPaginateCompletedEventHandler
        
        ''' <summary>
        ''' Raised from OnGetProductFilteredCountOperationCompleted. The reply parts, error, cancel
        ''' flag and state are passed through as they came.
        ''' </summary>
        Public Event GetProductFilteredCountCompleted As GetProductFilteredCountCompletedEventHandler
        
        Public Event GetProductFilteredCountRawCompleted As GetProductFilteredCountRawCompletedEventHandler
        
        Public Event GetSnapUpdateUrlCompleted As GetSnapUpdateUrlCompletedEventHandler
        
        ''' <summary>
        ''' For the floor-plan stencil call without a PassKey. The reply's parts, including the
        ''' ErrorMessage text after the bytes, are handed to this event's arguments.
        ''' </summary>
        Public Event GetFloorPlanStencilCompleted As GetFloorPlanStencilCompletedEventHandler
        
        Public Event GetFloorPlanStencil1Completed As GetFloorPlanStencil1CompletedEventHandler
        
        Public Event GetElevationStencilCompleted As GetElevationStencilCompletedEventHandler
        
        Public Event GetElevationStencil1Completed As GetElevationStencil1CompletedEventHandler
        
        ''' <summary>
        ''' Serves the same role for GetSyraVanUpdater, whose reply also carries an ErrorMessage
        ''' part after the bytes.
        ''' </summary>
        Public Event GetSyraVanUpdaterCompleted As GetSyraVanUpdaterCompletedEventHandler
        
        Public Event GetSyraVanUpdaterVersionCompleted As GetSyraVanUpdaterVersionCompletedEventHandler
        
        Public Event LoadPatronLicenseByHWIdCompleted As LoadPatronLicenseByHWIdCompletedEventHandler
        
        Public Event LoadPatronByHWIdCompleted As LoadPatronByHWIdCompletedEventHandler
        
        Public Event LoadPatronByHWId1Completed As LoadPatronByHWId1CompletedEventHandler
        
        Public Event LoadPatronLicenseByHWId1Completed As LoadPatronLicenseByHWId1CompletedEventHandler
        
        ''' <summary>
        ''' The String reply of AddPatronInfo reaches asynchronous callers only through this event.
        ''' </summary>
        Public Event AddPatronInfoCompleted As AddPatronInfoCompletedEventHandler
        
        Public Event UpdatePatronInfoCompleted As UpdatePatronInfoCompletedEventHandler
        
        Public Event GetSubscriptionUrlCompleted As GetSubscriptionUrlCompletedEventHandler
        
        Public Event GetRenewalNoticeCountdownCompleted As GetRenewalNoticeCountdownCompletedEventHandler
        
        ''' <summary>
        ''' Reports RequestRegistrationAsync calls. The Boolean answer is among the reply parts
        ''' passed into its arguments.
        ''' </summary>
        Public Event RequestRegistrationCompleted As RequestRegistrationCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. Invoke sends a wrapped, literal SOAP message whose action and namespaces
        ''' come from this attribute; they must match the service exactly. A SOAP fault or transport
        ''' failure is thrown from here as an exception rather than returned as a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadCategorys", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadCategorys() As String
            ' An empty argument array because the operation takes no parameters. Elsewhere the
            ' array's length and order must match the method's parameters, since parts are matched
            ' by position.
            Dim results() As Object = Me.Invoke("LoadCategorys", New Object(-1) {})
            ' The return value is always at index 0 of the reply parts.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' For callers that need neither cancellation nor a way to tell calls apart. It forwards to
        ''' the overload below with no state.
        ''' </summary>
        Public Overloads Sub LoadCategorysAsync()
            ' Passes Nothing as userState, so the Completed event reports Nothing as UserState and
            ' the caller has no object of its own to pick this call out by.
            Me.LoadCategorysAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once, and the outcome arrives through LoadCategorysCompleted. userState is
        ''' handed back in the event arguments and is the key CancelAsync uses to find the call.
        ''' Concurrent calls that need telling apart or cancelling need distinct states, and a state
        ''' already in use by a pending call is rejected.
        ''' </summary>
        Public Overloads Sub LoadCategorysAsync(ByVal userState As Object)
            ' Lazy creation of the shared delegate. It is built once and reused by later calls.
            If (Me.LoadCategorysOperationCompleted Is Nothing) Then
                ' AddressOf binds the handler to this instance, so completions raise the event on
                ' the same client object that started the call.
                Me.LoadCategorysOperationCompleted = AddressOf Me.OnLoadCategorysOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context. When the call was started
            ' on a thread that has one, such as a UI thread, the completion handler is posted back
            ' to it.
            Me.InvokeAsync("LoadCategorys", New Object(-1) {}, Me.LoadCategorysOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once when the call finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnLoadCategorysOperationCompleted(ByVal arg As Object)
            ' Subscribers are checked at completion time, not when the call starts. With no
            ' subscriber at that moment the outcome, including any error, is dropped without
            ' notice.
            If (Not (Me.LoadCategorysCompletedEvent) Is Nothing) Then
                ' The callback receives its argument typed as Object. The cast restores
                ' InvokeCompletedEventArgs and would throw InvalidCastException for any other
                ' type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. When Error is
                ' set or Cancelled is True, Results does not hold a valid reply.
                RaiseEvent LoadCategorysCompleted(Me, New LoadCategorysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload. On the wire it is a separate operation whose action and request,
        ''' response and result element names contain a space; all of them must match the service
        ''' character for character. MessageName gives it the distinct name LoadCategorys1, because
        ''' two methods both called LoadCategorys cannot be told apart by name alone. The result
        ''' travels as base64 text and comes back decoded into a byte array. The overload without a
        ''' PassKey returns a String instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadCategorys Secured", RequestElementName:="LoadCategorys Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadCategorys SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadCategorys1")>  _
        Public Function LoadCategorys(ByVal PassKey As String) As <System.Xml.Serialization.XmlElementAttribute("LoadCategorys SecuredResult", DataType:="base64Binary")> Byte()
            ' The name given to Invoke is the MessageName "LoadCategorys1", not the method name.
            ' Invoke finds this method's SOAP settings by that string, so the two must change
            ' together.
            Dim results() As Object = Me.Invoke("LoadCategorys1", New Object() {PassKey})
            ' The serializer has already decoded the base64 text, so CType only unboxes the array.
            ' If the reply holds no value, the caller receives Nothing rather than an empty array.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' The Async methods for the PassKey overload carry the 1 suffix. A LoadCategorysAsync
        ''' taking a String would collide with the existing LoadCategorysAsync(userState As Object).
        ''' </summary>
        Public Overloads Sub LoadCategorys1Async(ByVal PassKey As String)
            ' Passes Nothing as state. A caller who instead passes a string key to
            ' LoadCategorysAsync binds to the userState overload, so the key becomes the state and
            ' the operation without a PassKey runs.
            Me.LoadCategorys1Async(PassKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState never leaves the client. Only PassKey goes into the request.
        ''' </summary>
        Public Overloads Sub LoadCategorys1Async(ByVal PassKey As String, ByVal userState As Object)
            ' Same lazy setup as in LoadCategorysAsync, but on this variant's own field, so
            ' completions are routed to LoadCategorys1Completed.
            If (Me.LoadCategorys1OperationCompleted Is Nothing) Then
                Me.LoadCategorys1OperationCompleted = AddressOf Me.OnLoadCategorys1OperationCompleted
            End If
            ' The operation name is the MessageName, the same string the blocking PassKey overload
            ' hands to Invoke.
            Me.InvokeAsync("LoadCategorys1", New Object() {PassKey}, Me.LoadCategorys1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadCategorys1OperationCompleted(ByVal arg As Object)
            ' LoadCategorys1CompletedEvent is the hidden delegate field that Visual Basic declares
            ' behind the LoadCategorys1Completed event. It stays Nothing while no handler is
            ' attached.
            If (Not (Me.LoadCategorys1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RaiseEvent alone would already do nothing without handlers. The check above only
                ' spares the cast and the arguments object.
                RaiseEvent LoadCategorys1Completed(Me, New LoadCategorys1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Called with no arguments, Visual Basic overload resolution picks this form, which
        ''' returns text. Passing one string picks the PassKey overload below, which returns bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadSuppliers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadSuppliers() As String
            ' No parts are sent, so the request body holds only the wrapper element for the
            ' operation.
            Dim results() As Object = Me.Invoke("LoadSuppliers", New Object(-1) {})
            ' CType on a missing value yields Nothing, so callers can receive Nothing rather than
            ' an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadSuppliersAsync()
            ' With no state of its own, a call started here can be recognised in the Completed
            ' event only by the operation, not by UserState.
            Me.LoadSuppliersAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadSuppliersAsync(ByVal userState As Object)
            If (Me.LoadSuppliersOperationCompleted Is Nothing) Then
                Me.LoadSuppliersOperationCompleted = AddressOf Me.OnLoadSuppliersOperationCompleted
            End If
            ' The shared delegate goes with every call. InvokeAsync is what ties a given
            ' completion to this call's userState.
            Me.InvokeAsync("LoadSuppliers", New Object(-1) {}, Me.LoadSuppliersOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSuppliersOperationCompleted(ByVal arg As Object)
            ' Checks the hidden LoadSuppliersCompletedEvent field that Visual Basic keeps for the
            ' event. With no subscriber, the reply is discarded.
            If (Not (Me.LoadSuppliersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments receive Results as the whole reply array, and the String is
                ' its first element.
                RaiseEvent LoadSuppliersCompleted(Me, New LoadSuppliersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadSuppliers1, with a byte-array
        ''' result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadSuppliers Secured", RequestElementName:="LoadSuppliers Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadSuppliers SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadSuppliers1")>  _
        Public Function LoadSuppliers(ByVal PassKey As String) As <System.Xml.Serialization.XmlElementAttribute("LoadSuppliers SecuredResult", DataType:="base64Binary")> Byte()
            ' PassKey is the single request part. Passing "LoadSuppliers1" rather than the method
            ' name is what selects this overload's SOAP settings.
            Dim results() As Object = Me.Invoke("LoadSuppliers1", New Object() {PassKey})
            ' Decoded the same way as for LoadCategorys(PassKey): the bytes arrive ready to use,
            ' or as Nothing if the reply has none.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadSuppliers1Async(ByVal PassKey As String)
            ' Forwards with Nothing as state, so the event reports Nothing as UserState.
            Me.LoadSuppliers1Async(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub LoadSuppliers1Async(ByVal PassKey As String, ByVal userState As Object)
            If (Me.LoadSuppliers1OperationCompleted Is Nothing) Then
                Me.LoadSuppliers1OperationCompleted = AddressOf Me.OnLoadSuppliers1OperationCompleted
            End If
            ' The part array matches the blocking overload exactly. A change to one must be copied
            ' to the other, or the two paths send different requests.
            Me.InvokeAsync("LoadSuppliers1", New Object() {PassKey}, Me.LoadSuppliers1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSuppliers1OperationCompleted(ByVal arg As Object)
            ' Tests LoadSuppliers1CompletedEvent, the hidden field behind LoadSuppliers1Completed,
            ' at completion time.
            If (Not (Me.LoadSuppliers1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Runs on whatever thread InvokeAsync posted the callback to. Handlers can touch
                ' UI controls directly only when the call was started on the UI thread.
                RaiseEvent LoadSuppliers1Completed(Me, New LoadSuppliers1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Name is sent as the only part, and the result is a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadSupplierByName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadSupplierByName(ByVal Name As String) As String
            ' With one string argument this overload is chosen, and Name is sent as given, with no
            ' trimming or checks on the client side.
            Dim results() As Object = Me.Invoke("LoadSupplierByName", New Object() {Name})
            ' A missing value in the reply becomes Nothing here.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadSupplierByNameAsync(ByVal Name As String)
            ' Example: LoadSupplierByNameAsync("x") sends Name "x" with Nothing as state.
            Me.LoadSupplierByNameAsync(Name, Nothing)
        End Sub
        
        Public Overloads Sub LoadSupplierByNameAsync(ByVal Name As String, ByVal userState As Object)
            If (Me.LoadSupplierByNameOperationCompleted Is Nothing) Then
                Me.LoadSupplierByNameOperationCompleted = AddressOf Me.OnLoadSupplierByNameOperationCompleted
            End If
            ' Only Name is sent, and userState stays on the client.
            Me.InvokeAsync("LoadSupplierByName", New Object() {Name}, Me.LoadSupplierByNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSupplierByNameOperationCompleted(ByVal arg As Object)
            ' Looks at the hidden LoadSupplierByNameCompletedEvent field when the call ends, not
            ' when it starts.
            If (Not (Me.LoadSupplierByNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the reply array, error, cancel flag and state into the event arguments
                ' unchanged.
                RaiseEvent LoadSupplierByNameCompleted(Me, New LoadSupplierByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadSupplierByName1. PassKey comes
        ''' before Name in the argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadSupplierByName Secured", RequestElementName:="LoadSupplierByName Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadSupplierByName SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadSupplierByName1")>  _
        Public Function LoadSupplierByName(ByVal PassKey As String, ByVal Name As String) As <System.Xml.Serialization.XmlElementAttribute("LoadSupplierByName SecuredResult", DataType:="base64Binary")> Byte()
            ' Example: LoadSupplierByName("k", "x") sends PassKey "k" and then Name "x". Two
            ' strings pick this overload, and one string picks the text-returning form above.
            Dim results() As Object = Me.Invoke("LoadSupplierByName1", New Object() {PassKey, Name})
            ' Bytes decoded from base64 by the serializer, or Nothing if the reply has no value.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Mind the name. LoadSupplierByNameAsync("k", "x") binds instead to the Name and userState
        ''' overload, so it sends "k" as the name with no key and keeps "x" only as state.
        ''' </summary>
        Public Overloads Sub LoadSupplierByName1Async(ByVal PassKey As String, ByVal Name As String)
            Me.LoadSupplierByName1Async(PassKey, Name, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is the third argument here, after both strings.
        ''' </summary>
        Public Overloads Sub LoadSupplierByName1Async(ByVal PassKey As String, ByVal Name As String, ByVal userState As Object)
            If (Me.LoadSupplierByName1OperationCompleted Is Nothing) Then
                Me.LoadSupplierByName1OperationCompleted = AddressOf Me.OnLoadSupplierByName1OperationCompleted
            End If
            ' Sends the same two parts in the same order as the blocking call.
            Me.InvokeAsync("LoadSupplierByName1", New Object() {PassKey, Name}, Me.LoadSupplierByName1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadSupplierByName1OperationCompleted(ByVal arg As Object)
            ' Reads the hidden LoadSupplierByName1CompletedEvent field.
            If (Not (Me.LoadSupplierByName1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports through LoadSupplierByName1Completed, never through
                ' LoadSupplierByNameCompleted.
                RaiseEvent LoadSupplierByName1Completed(Me, New LoadSupplierByName1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns text. Unlike most operations here, it has no PassKey
        ''' variant.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFG", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadMFG() As String
            ' The request carries no parts.
            Dim results() As Object = Me.Invoke("LoadMFG", New Object(-1) {})
            ' The text reply is read from index 0, and a missing value stays Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadMFGAsync()
            ' Forwards with Nothing as state.
            Me.LoadMFGAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGAsync(ByVal userState As Object)
            If (Me.LoadMFGOperationCompleted Is Nothing) Then
                Me.LoadMFGOperationCompleted = AddressOf Me.OnLoadMFGOperationCompleted
            End If
            ' InvokeAsync returns at once, and the reply arrives later through
            ' OnLoadMFGOperationCompleted.
            Me.InvokeAsync("LoadMFG", New Object(-1) {}, Me.LoadMFGOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGOperationCompleted(ByVal arg As Object)
            ' Tests the hidden LoadMFGCompletedEvent field.
            If (Not (Me.LoadMFGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only LoadMFGCompleted handlers hear of this call.
                RaiseEvent LoadMFGCompleted(Me, New LoadMFGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The no-argument form, returning text. The one-string overload below is the PassKey
        ''' variant and returns bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGAll", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadMFGAll() As String
            ' Sends an empty part array, as LoadMFG does.
            Dim results() As Object = Me.Invoke("LoadMFGAll", New Object(-1) {})
            ' The reply is read as a String from index 0.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadMFGAllAsync()
            ' No state is attached to the call.
            Me.LoadMFGAllAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGAllAsync(ByVal userState As Object)
            If (Me.LoadMFGAllOperationCompleted Is Nothing) Then
                Me.LoadMFGAllOperationCompleted = AddressOf Me.OnLoadMFGAllOperationCompleted
            End If
            ' Uses the plain operation name, because this variant has no MessageName of its own.
            Me.InvokeAsync("LoadMFGAll", New Object(-1) {}, Me.LoadMFGAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGAllOperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGAllCompletedEvent at completion time.
            If (Not (Me.LoadMFGAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments are built from the reply exactly as InvokeAsync delivered it.
                RaiseEvent LoadMFGAllCompleted(Me, New LoadMFGAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadMFGAll1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGAll Secured", RequestElementName:="LoadMFGAll Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadMFGAll SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadMFGAll1")>  _
        Public Function LoadMFGAll(ByVal PassKey As String) As <System.Xml.Serialization.XmlElementAttribute("LoadMFGAll SecuredResult", DataType:="base64Binary")> Byte()
            ' PassKey is the only part. "LoadMFGAll1" selects the overload whose element names
            ' contain a space.
            Dim results() As Object = Me.Invoke("LoadMFGAll1", New Object() {PassKey})
            ' Decoded bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadMFGAll1Async(ByVal PassKey As String)
            ' Calling LoadMFGAllAsync with a string instead would bind to the userState overload
            ' and send no key.
            Me.LoadMFGAll1Async(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGAll1Async(ByVal PassKey As String, ByVal userState As Object)
            If (Me.LoadMFGAll1OperationCompleted Is Nothing) Then
                Me.LoadMFGAll1OperationCompleted = AddressOf Me.OnLoadMFGAll1OperationCompleted
            End If
            ' Sends the same single part as the blocking call.
            Me.InvokeAsync("LoadMFGAll1", New Object() {PassKey}, Me.LoadMFGAll1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGAll1OperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGAll1CompletedEvent.
            If (Not (Me.LoadMFGAll1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports only through LoadMFGAll1Completed.
                RaiseEvent LoadMFGAll1Completed(Me, New LoadMFGAll1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another no-argument operation returning text, with its PassKey variant right after it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGDirect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadMFGDirect() As String
            ' Nothing is sent but the wrapper element.
            Dim results() As Object = Me.Invoke("LoadMFGDirect", New Object(-1) {})
            ' The String is read from index 0.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadMFGDirectAsync()
            ' The state is Nothing.
            Me.LoadMFGDirectAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGDirectAsync(ByVal userState As Object)
            If (Me.LoadMFGDirectOperationCompleted Is Nothing) Then
                Me.LoadMFGDirectOperationCompleted = AddressOf Me.OnLoadMFGDirectOperationCompleted
            End If
            ' The delegate field belongs to this operation alone, so pending LoadMFGDirect calls
            ' and LoadMFGDirect1 calls never share a handler.
            Me.InvokeAsync("LoadMFGDirect", New Object(-1) {}, Me.LoadMFGDirectOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGDirectOperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGDirectCompletedEvent.
            If (Not (Me.LoadMFGDirectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadMFGDirectCompleted with the reply unchanged.
                RaiseEvent LoadMFGDirectCompleted(Me, New LoadMFGDirectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadMFGDirect1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGDirect Secured", RequestElementName:="LoadMFGDirect Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadMFGDirect SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadMFGDirect1")>  _
        Public Function LoadMFGDirect(ByVal PassKey As String) As <System.Xml.Serialization.XmlElementAttribute("LoadMFGDirect SecuredResult", DataType:="base64Binary")> Byte()
            ' PassKey is the only part. The MessageName string here must stay equal to the one on
            ' the attribute.
            Dim results() As Object = Me.Invoke("LoadMFGDirect1", New Object() {PassKey})
            ' The byte array is read from index 0.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadMFGDirect1Async(ByVal PassKey As String)
            ' Forwards with no state. As with the other PassKey variants, a string passed to
            ' LoadMFGDirectAsync would be taken as state, not as a key.
            Me.LoadMFGDirect1Async(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGDirect1Async(ByVal PassKey As String, ByVal userState As Object)
            If (Me.LoadMFGDirect1OperationCompleted Is Nothing) Then
                Me.LoadMFGDirect1OperationCompleted = AddressOf Me.OnLoadMFGDirect1OperationCompleted
            End If
            ' Sends PassKey under the MessageName.
            Me.InvokeAsync("LoadMFGDirect1", New Object() {PassKey}, Me.LoadMFGDirect1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGDirect1OperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGDirect1CompletedEvent.
            If (Not (Me.LoadMFGDirect1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only LoadMFGDirect1Completed reports this call.
                RaiseEvent LoadMFGDirect1Completed(Me, New LoadMFGDirect1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Supplier is the only part, and the result is a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGBySupplier", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadMFGBySupplier(ByVal Supplier As String) As String
            ' One string picks this overload, and Supplier is sent as given.
            Dim results() As Object = Me.Invoke("LoadMFGBySupplier", New Object() {Supplier})
            ' A text reply, or Nothing if there is no value.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadMFGBySupplierAsync(ByVal Supplier As String)
            ' Example: LoadMFGBySupplierAsync("s") sends Supplier "s" with no state.
            Me.LoadMFGBySupplierAsync(Supplier, Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGBySupplierAsync(ByVal Supplier As String, ByVal userState As Object)
            If (Me.LoadMFGBySupplierOperationCompleted Is Nothing) Then
                Me.LoadMFGBySupplierOperationCompleted = AddressOf Me.OnLoadMFGBySupplierOperationCompleted
            End If
            ' Supplier is the only request part, and userState is kept on the client.
            Me.InvokeAsync("LoadMFGBySupplier", New Object() {Supplier}, Me.LoadMFGBySupplierOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGBySupplierOperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGBySupplierCompletedEvent.
            If (Not (Me.LoadMFGBySupplierCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadMFGBySupplierCompleted.
                RaiseEvent LoadMFGBySupplierCompleted(Me, New LoadMFGBySupplierCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadMFGBySupplier1. PassKey comes before
        ''' Supplier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadMFGBySupplier Secured", RequestElementName:="LoadMFGBySupplier Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadMFGBySupplier SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadMFGBySupplier1")>  _
        Public Function LoadMFGBySupplier(ByVal PassKey As String, ByVal Supplier As String) As <System.Xml.Serialization.XmlElementAttribute("LoadMFGBySupplier SecuredResult", DataType:="base64Binary")> Byte()
            ' Example: LoadMFGBySupplier("k", "s") sends PassKey "k" and then Supplier "s", and
            ' returns bytes.
            Dim results() As Object = Me.Invoke("LoadMFGBySupplier1", New Object() {PassKey, Supplier})
            ' Bytes decoded by the serializer, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' LoadMFGBySupplierAsync("k", "s") would not reach this method. It binds to the Supplier
        ''' and userState overload, sends "k" as the supplier and keeps "s" as state.
        ''' </summary>
        Public Overloads Sub LoadMFGBySupplier1Async(ByVal PassKey As String, ByVal Supplier As String)
            Me.LoadMFGBySupplier1Async(PassKey, Supplier, Nothing)
        End Sub
        
        Public Overloads Sub LoadMFGBySupplier1Async(ByVal PassKey As String, ByVal Supplier As String, ByVal userState As Object)
            If (Me.LoadMFGBySupplier1OperationCompleted Is Nothing) Then
                Me.LoadMFGBySupplier1OperationCompleted = AddressOf Me.OnLoadMFGBySupplier1OperationCompleted
            End If
            ' Keeps the blocking form's order, with PassKey first.
            Me.InvokeAsync("LoadMFGBySupplier1", New Object() {PassKey, Supplier}, Me.LoadMFGBySupplier1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadMFGBySupplier1OperationCompleted(ByVal arg As Object)
            ' Tests LoadMFGBySupplier1CompletedEvent.
            If (Not (Me.LoadMFGBySupplier1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports through LoadMFGBySupplier1Completed.
                RaiseEvent LoadMFGBySupplier1Completed(Me, New LoadMFGBySupplier1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Suppliers and Categorys each travel as a single string. Any list format inside them is
        ''' set by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierCategory", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierCategory(ByVal Suppliers As String, ByVal Categorys As String) As String
            ' Suppliers goes first and Categorys second, matching the parameter order. Swapping
            ' them swaps which element each value fills.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierCategory", New Object() {Suppliers, Categorys})
            ' The text reply is read from index 0.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadProductsBySupplierCategoryAsync(ByVal Suppliers As String, ByVal Categorys As String)
            ' Forwards both strings with Nothing as state.
            Me.LoadProductsBySupplierCategoryAsync(Suppliers, Categorys, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierCategoryAsync(ByVal Suppliers As String, ByVal Categorys As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierCategoryOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierCategoryOperationCompleted = AddressOf Me.OnLoadProductsBySupplierCategoryOperationCompleted
            End If
            ' Sends two parts in the same order as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierCategory", New Object() {Suppliers, Categorys}, Me.LoadProductsBySupplierCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierCategoryOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierCategoryCompletedEvent.
            If (Not (Me.LoadProductsBySupplierCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierCategoryCompleted.
                RaiseEvent LoadProductsBySupplierCategoryCompleted(Me, New LoadProductsBySupplierCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadProductsBySupplierCategory1. PassKey
        ''' goes first in the argument array, matching the parameter order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierCategory Secured", RequestElementName:="LoadProductsBySupplierCategory Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadProductsBySupplierCategory SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadProductsBySupplierCategory1")>  _
        Public Function LoadProductsBySupplierCategory(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String) As <System.Xml.Serialization.XmlElementAttribute("LoadProductsBySupplierCategory SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends three parts: PassKey, Suppliers, Categorys. Three strings pick this overload,
            ' and two pick the text form.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierCategory1", New Object() {PassKey, Suppliers, Categorys})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' LoadProductsBySupplierCategoryAsync("k", "s", "c") would bind to the two-string overload
        ''' with "c" as state. It would send "k" as Suppliers and no key.
        ''' </summary>
        Public Overloads Sub LoadProductsBySupplierCategory1Async(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String)
            Me.LoadProductsBySupplierCategory1Async(PassKey, Suppliers, Categorys, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierCategory1Async(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierCategory1OperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierCategory1OperationCompleted = AddressOf Me.OnLoadProductsBySupplierCategory1OperationCompleted
            End If
            ' Sends the same three parts in the same order as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierCategory1", New Object() {PassKey, Suppliers, Categorys}, Me.LoadProductsBySupplierCategory1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierCategory1OperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierCategory1CompletedEvent.
            If (Not (Me.LoadProductsBySupplierCategory1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierCategory1Completed only.
                RaiseEvent LoadProductsBySupplierCategory1Completed(Me, New LoadProductsBySupplierCategory1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Suppliers, Categorys and MFGs each travel as one string, in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierCategoryMFGName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierCategoryMFGName(ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String) As String
            ' Sends three parts in parameter order.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierCategoryMFGName", New Object() {Suppliers, Categorys, MFGs})
            ' A text reply.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub LoadProductsBySupplierCategoryMFGNameAsync(ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String)
            ' Forwards the three strings with Nothing as state.
            Me.LoadProductsBySupplierCategoryMFGNameAsync(Suppliers, Categorys, MFGs, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierCategoryMFGNameAsync(ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierCategoryMFGNameOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierCategoryMFGNameOperationCompleted = AddressOf Me.OnLoadProductsBySupplierCategoryMFGNameOperationCompleted
            End If
            ' Keeps the same part order as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierCategoryMFGName", New Object() {Suppliers, Categorys, MFGs}, Me.LoadProductsBySupplierCategoryMFGNameOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierCategoryMFGNameOperationCompleted(ByVal arg As Object)
            ' Tests the hidden LoadProductsBySupplierCategoryMFGNameCompletedEvent field.
            If (Not (Me.LoadProductsBySupplierCategoryMFGNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierCategoryMFGNameCompleted.
                RaiseEvent LoadProductsBySupplierCategoryMFGNameCompleted(Me, New LoadProductsBySupplierCategoryMFGNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadProductsBySupplierCategoryMFGName1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierCategoryMFGName Secured", RequestElementName:="LoadProductsBySupplierCategoryMFGName Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadProductsBySupplierCategoryMFGName SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadProductsBySupplierCategoryMFGName1")>  _
        Public Function LoadProductsBySupplierCategoryMFGName(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String) As <System.Xml.Serialization.XmlElementAttribute("LoadProductsBySupplierCategoryMFGName SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends four parts, PassKey first. Four strings pick this overload, and three pick the
            ' text form.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierCategoryMFGName1", New Object() {PassKey, Suppliers, Categorys, MFGs})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' As with the other variants, passing four strings to
        ''' LoadProductsBySupplierCategoryMFGNameAsync binds to the three-string overload. The
        ''' fourth string becomes the state, and no key is sent.
        ''' </summary>
        Public Overloads Sub LoadProductsBySupplierCategoryMFGName1Async(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String)
            Me.LoadProductsBySupplierCategoryMFGName1Async(PassKey, Suppliers, Categorys, MFGs, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierCategoryMFGName1Async(ByVal PassKey As String, ByVal Suppliers As String, ByVal Categorys As String, ByVal MFGs As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierCategoryMFGName1OperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierCategoryMFGName1OperationCompleted = AddressOf Me.OnLoadProductsBySupplierCategoryMFGName1OperationCompleted
            End If
            ' Sends the same four parts as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierCategoryMFGName1", New Object() {PassKey, Suppliers, Categorys, MFGs}, Me.LoadProductsBySupplierCategoryMFGName1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierCategoryMFGName1OperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierCategoryMFGName1CompletedEvent.
            If (Not (Me.LoadProductsBySupplierCategoryMFGName1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierCategoryMFGName1Completed.
                RaiseEvent LoadProductsBySupplierCategoryMFGName1Completed(Me, New LoadProductsBySupplierCategoryMFGName1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other overloads without a PassKey, this one returns bytes rather than a
        ''' String, under the default result element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductByModel", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductByModel(ByVal Model As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Model is the only part. One string picks this overload, and two pick the PassKey
            ' variant.
            Dim results() As Object = Me.Invoke("LoadProductByModel", New Object() {Model})
            ' Bytes or Nothing, as for the PassKey variants.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductByModelAsync(ByVal Model As String)
            ' Forwards with no state.
            Me.LoadProductByModelAsync(Model, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductByModelAsync(ByVal Model As String, ByVal userState As Object)
            If (Me.LoadProductByModelOperationCompleted Is Nothing) Then
                Me.LoadProductByModelOperationCompleted = AddressOf Me.OnLoadProductByModelOperationCompleted
            End If
            ' Only Model is sent.
            Me.InvokeAsync("LoadProductByModel", New Object() {Model}, Me.LoadProductByModelOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductByModelOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductByModelCompletedEvent.
            If (Not (Me.LoadProductByModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductByModelCompleted.
                RaiseEvent LoadProductByModelCompleted(Me, New LoadProductByModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadProductByModel1. The result element
        ''' is named explicitly, unlike the overload above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductByModel Secured", RequestElementName:="LoadProductByModel Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadProductByModel SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadProductByModel1")>  _
        Public Function LoadProductByModel(ByVal PassKey As String, ByVal Model As String) As <System.Xml.Serialization.XmlElementAttribute("LoadProductByModel SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends PassKey and then Model, under the MessageName.
            Dim results() As Object = Me.Invoke("LoadProductByModel1", New Object() {PassKey, Model})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' LoadProductByModelAsync("k", "m") would instead bind to the Model and userState overload
        ''' and send "k" as the model.
        ''' </summary>
        Public Overloads Sub LoadProductByModel1Async(ByVal PassKey As String, ByVal Model As String)
            Me.LoadProductByModel1Async(PassKey, Model, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductByModel1Async(ByVal PassKey As String, ByVal Model As String, ByVal userState As Object)
            If (Me.LoadProductByModel1OperationCompleted Is Nothing) Then
                Me.LoadProductByModel1OperationCompleted = AddressOf Me.OnLoadProductByModel1OperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("LoadProductByModel1", New Object() {PassKey, Model}, Me.LoadProductByModel1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductByModel1OperationCompleted(ByVal arg As Object)
            ' Tests LoadProductByModel1CompletedEvent.
            If (Not (Me.LoadProductByModel1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductByModel1Completed.
                RaiseEvent LoadProductByModel1Completed(Me, New LoadProductByModel1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes PassKey but has no overload without one. So Invoke uses the method name itself.
        ''' The four strings are sent in this order, and reordering the array changes which element
        ''' each value fills.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductByUPCMfgNameMfgNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductByUPCMfgNameMfgNumber(ByVal PassKey As String, ByVal upc As String, ByVal mfgName As String, ByVal partNumber As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Example: the arguments "k", "u", "n" and "p" are sent in that order as PassKey, upc,
            ' mfgName and partNumber.
            Dim results() As Object = Me.Invoke("LoadProductByUPCMfgNameMfgNumber", New Object() {PassKey, upc, mfgName, partNumber})
            ' Bytes, or Nothing if the reply has no value.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductByUPCMfgNameMfgNumberAsync(ByVal PassKey As String, ByVal upc As String, ByVal mfgName As String, ByVal partNumber As String)
            ' Forwards all four strings with Nothing as state.
            Me.LoadProductByUPCMfgNameMfgNumberAsync(PassKey, upc, mfgName, partNumber, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductByUPCMfgNameMfgNumberAsync(ByVal PassKey As String, ByVal upc As String, ByVal mfgName As String, ByVal partNumber As String, ByVal userState As Object)
            If (Me.LoadProductByUPCMfgNameMfgNumberOperationCompleted Is Nothing) Then
                Me.LoadProductByUPCMfgNameMfgNumberOperationCompleted = AddressOf Me.OnLoadProductByUPCMfgNameMfgNumberOperationCompleted
            End If
            ' Sends the same four parts in the same order as the blocking call.
            Me.InvokeAsync("LoadProductByUPCMfgNameMfgNumber", New Object() {PassKey, upc, mfgName, partNumber}, Me.LoadProductByUPCMfgNameMfgNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductByUPCMfgNameMfgNumberOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductByUPCMfgNameMfgNumberCompletedEvent.
            If (Not (Me.LoadProductByUPCMfgNameMfgNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductByUPCMfgNameMfgNumberCompleted.
                RaiseEvent LoadProductByUPCMfgNameMfgNumberCompleted(Me, New LoadProductByUPCMfgNameMfgNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no overload without a PassKey, so Invoke uses the plain method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductByUPC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductByUPC(ByVal PassKey As String, ByVal upc As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends PassKey and then upc.
            Dim results() As Object = Me.Invoke("LoadProductByUPC", New Object() {PassKey, upc})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductByUPCAsync(ByVal PassKey As String, ByVal upc As String)
            ' The state is Nothing.
            Me.LoadProductByUPCAsync(PassKey, upc, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductByUPCAsync(ByVal PassKey As String, ByVal upc As String, ByVal userState As Object)
            If (Me.LoadProductByUPCOperationCompleted Is Nothing) Then
                Me.LoadProductByUPCOperationCompleted = AddressOf Me.OnLoadProductByUPCOperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("LoadProductByUPC", New Object() {PassKey, upc}, Me.LoadProductByUPCOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductByUPCOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductByUPCCompletedEvent.
            If (Not (Me.LoadProductByUPCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductByUPCCompleted.
                RaiseEvent LoadProductByUPCCompleted(Me, New LoadProductByUPCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' mfgName and partNumber are sent as separate parts after PassKey. Swapping them in the
        ''' array would swap their meaning on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductByNameNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductByNameNumber(ByVal PassKey As String, ByVal mfgName As String, ByVal partNumber As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Example: the arguments "k", "n" and "p" send PassKey "k", mfgName "n" and partNumber
            ' "p".
            Dim results() As Object = Me.Invoke("LoadProductByNameNumber", New Object() {PassKey, mfgName, partNumber})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductByNameNumberAsync(ByVal PassKey As String, ByVal mfgName As String, ByVal partNumber As String)
            ' Forwards the three strings with no state.
            Me.LoadProductByNameNumberAsync(PassKey, mfgName, partNumber, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductByNameNumberAsync(ByVal PassKey As String, ByVal mfgName As String, ByVal partNumber As String, ByVal userState As Object)
            If (Me.LoadProductByNameNumberOperationCompleted Is Nothing) Then
                Me.LoadProductByNameNumberOperationCompleted = AddressOf Me.OnLoadProductByNameNumberOperationCompleted
            End If
            ' Keeps the same order as the blocking call.
            Me.InvokeAsync("LoadProductByNameNumber", New Object() {PassKey, mfgName, partNumber}, Me.LoadProductByNameNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductByNameNumberOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductByNameNumberCompletedEvent.
            If (Not (Me.LoadProductByNameNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductByNameNumberCompleted.
                RaiseEvent LoadProductByNameNumberCompleted(Me, New LoadProductByNameNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends PassKey and mfgName. The list comes back as base64 decoded into bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetManufacturerNameList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetManufacturerNameList(ByVal PassKey As String, ByVal mfgName As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends two parts, PassKey first. mfgName is passed through unchanged.
            Dim results() As Object = Me.Invoke("GetManufacturerNameList", New Object() {PassKey, mfgName})
            ' The list arrives as decoded bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetManufacturerNameListAsync(ByVal PassKey As String, ByVal mfgName As String)
            ' Forwards with no state.
            Me.GetManufacturerNameListAsync(PassKey, mfgName, Nothing)
        End Sub
        
        Public Overloads Sub GetManufacturerNameListAsync(ByVal PassKey As String, ByVal mfgName As String, ByVal userState As Object)
            If (Me.GetManufacturerNameListOperationCompleted Is Nothing) Then
                Me.GetManufacturerNameListOperationCompleted = AddressOf Me.OnGetManufacturerNameListOperationCompleted
            End If
            ' Keeps the same part order as the blocking call.
            Me.InvokeAsync("GetManufacturerNameList", New Object() {PassKey, mfgName}, Me.GetManufacturerNameListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetManufacturerNameListOperationCompleted(ByVal arg As Object)
            ' Tests GetManufacturerNameListCompletedEvent.
            If (Not (Me.GetManufacturerNameListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetManufacturerNameListCompleted.
                RaiseEvent GetManufacturerNameListCompleted(Me, New GetManufacturerNameListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' index and numberToReturn are boxed into the argument array and are always sent, since an
        ''' Integer cannot be left out. What index counts from is set by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetManufacturerNamePagedList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetManufacturerNamePagedList(ByVal PassKey As String, ByVal mfgName As String, ByVal index As Integer, ByVal numberToReturn As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Example: index 0 and numberToReturn 25 give the array {PassKey, mfgName, 0, 25}. No
            ' range check runs here, so any Integer, negative ones included, is sent as given.
            Dim results() As Object = Me.Invoke("GetManufacturerNamePagedList", New Object() {PassKey, mfgName, index, numberToReturn})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetManufacturerNamePagedListAsync(ByVal PassKey As String, ByVal mfgName As String, ByVal index As Integer, ByVal numberToReturn As Integer)
            ' Forwards all four values with Nothing as state.
            Me.GetManufacturerNamePagedListAsync(PassKey, mfgName, index, numberToReturn, Nothing)
        End Sub
        
        Public Overloads Sub GetManufacturerNamePagedListAsync(ByVal PassKey As String, ByVal mfgName As String, ByVal index As Integer, ByVal numberToReturn As Integer, ByVal userState As Object)
            If (Me.GetManufacturerNamePagedListOperationCompleted Is Nothing) Then
                Me.GetManufacturerNamePagedListOperationCompleted = AddressOf Me.OnGetManufacturerNamePagedListOperationCompleted
            End If
            ' The Integers are boxed again here, and the part order must match the blocking call.
            Me.InvokeAsync("GetManufacturerNamePagedList", New Object() {PassKey, mfgName, index, numberToReturn}, Me.GetManufacturerNamePagedListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetManufacturerNamePagedListOperationCompleted(ByVal arg As Object)
            ' Tests GetManufacturerNamePagedListCompletedEvent.
            If (Not (Me.GetManufacturerNamePagedListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetManufacturerNamePagedListCompleted.
                RaiseEvent GetManufacturerNamePagedListCompleted(Me, New GetManufacturerNamePagedListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no PassKey and no MessageName. It returns bytes, while the older supplier and
        ''' category calls return a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierDirect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierDirect(ByVal Categorys As String, ByVal MFGs As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends Categorys and then MFGs. No supplier or key is sent.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierDirect", New Object() {Categorys, MFGs})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductsBySupplierDirectAsync(ByVal Categorys As String, ByVal MFGs As String)
            ' Forwards both strings with no state.
            Me.LoadProductsBySupplierDirectAsync(Categorys, MFGs, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierDirectAsync(ByVal Categorys As String, ByVal MFGs As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierDirectOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierDirectOperationCompleted = AddressOf Me.OnLoadProductsBySupplierDirectOperationCompleted
            End If
            ' Keeps the same order as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierDirect", New Object() {Categorys, MFGs}, Me.LoadProductsBySupplierDirectOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierDirectOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierDirectCompletedEvent.
            If (Not (Me.LoadProductsBySupplierDirectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierDirectCompleted.
                RaiseEvent LoadProductsBySupplierDirectCompleted(Me, New LoadProductsBySupplierDirectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Supplier, Categorys and MFGs are sent in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierSelect(ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Example: the arguments "s", "c" and "m" send Supplier "s", Categorys "c" and MFGs
            ' "m".
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierSelect", New Object() {Supplier, Categorys, MFGs})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductsBySupplierSelectAsync(ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String)
            ' Forwards the three strings with Nothing as state.
            Me.LoadProductsBySupplierSelectAsync(Supplier, Categorys, MFGs, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierSelectAsync(ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierSelectOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierSelectOperationCompleted = AddressOf Me.OnLoadProductsBySupplierSelectOperationCompleted
            End If
            ' Sends the same three parts as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierSelect", New Object() {Supplier, Categorys, MFGs}, Me.LoadProductsBySupplierSelectOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierSelectOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierSelectCompletedEvent.
            If (Not (Me.LoadProductsBySupplierSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierSelectCompleted.
                RaiseEvent LoadProductsBySupplierSelectCompleted(Me, New LoadProductsBySupplierSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PageNum and TopCount are always sent as numbers, and OrderBy as text. The order of the
        ''' six parts must follow the parameter list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierDirectPaginate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierDirectPaginate(ByVal PassKey As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Example: PageNum 2, TopCount 50 and OrderBy "x" give {PassKey, Categorys, MFGs, 2,
            ' 50, "x"}. How the page number and count are read is up to the service.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierDirectPaginate", New Object() {PassKey, Categorys, MFGs, PageNum, TopCount, OrderBy})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductsBySupplierDirectPaginateAsync(ByVal PassKey As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String)
            ' Forwards all six values with no state.
            Me.LoadProductsBySupplierDirectPaginateAsync(PassKey, Categorys, MFGs, PageNum, TopCount, OrderBy, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierDirectPaginateAsync(ByVal PassKey As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierDirectPaginateOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierDirectPaginateOperationCompleted = AddressOf Me.OnLoadProductsBySupplierDirectPaginateOperationCompleted
            End If
            ' Sends the same six parts in the same order. The two Integers are boxed into the
            ' Object array.
            Me.InvokeAsync("LoadProductsBySupplierDirectPaginate", New Object() {PassKey, Categorys, MFGs, PageNum, TopCount, OrderBy}, Me.LoadProductsBySupplierDirectPaginateOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierDirectPaginateOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierDirectPaginateCompletedEvent.
            If (Not (Me.LoadProductsBySupplierDirectPaginateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierDirectPaginateCompleted.
                RaiseEvent LoadProductsBySupplierDirectPaginateCompleted(Me, New LoadProductsBySupplierDirectPaginateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same paging parts as the Direct form, with Supplier inserted after PassKey. The array
        ''' positions shift to match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsBySupplierSelectPaginate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsBySupplierSelectPaginate(ByVal PassKey As String, ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends seven parts. Supplier sits at position 1, which pushes PageNum, TopCount and
            ' OrderBy to positions 4, 5 and 6.
            Dim results() As Object = Me.Invoke("LoadProductsBySupplierSelectPaginate", New Object() {PassKey, Supplier, Categorys, MFGs, PageNum, TopCount, OrderBy})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductsBySupplierSelectPaginateAsync(ByVal PassKey As String, ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String)
            ' Forwards all seven values with Nothing as state.
            Me.LoadProductsBySupplierSelectPaginateAsync(PassKey, Supplier, Categorys, MFGs, PageNum, TopCount, OrderBy, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsBySupplierSelectPaginateAsync(ByVal PassKey As String, ByVal Supplier As String, ByVal Categorys As String, ByVal MFGs As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String, ByVal userState As Object)
            If (Me.LoadProductsBySupplierSelectPaginateOperationCompleted Is Nothing) Then
                Me.LoadProductsBySupplierSelectPaginateOperationCompleted = AddressOf Me.OnLoadProductsBySupplierSelectPaginateOperationCompleted
            End If
            ' Keeps the same seven positions as the blocking call.
            Me.InvokeAsync("LoadProductsBySupplierSelectPaginate", New Object() {PassKey, Supplier, Categorys, MFGs, PageNum, TopCount, OrderBy}, Me.LoadProductsBySupplierSelectPaginateOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsBySupplierSelectPaginateOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsBySupplierSelectPaginateCompletedEvent.
            If (Not (Me.LoadProductsBySupplierSelectPaginateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsBySupplierSelectPaginateCompleted.
                RaiseEvent LoadProductsBySupplierSelectPaginateCompleted(Me, New LoadProductsBySupplierSelectPaginateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SearchColumn and SearchValue travel as separate strings, and paging works as in the
        ''' other Paginate calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadProductsFreeSearchPaginate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadProductsFreeSearchPaginate(ByVal PassKey As String, ByVal SearchColumn As String, ByVal SearchValue As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Positions: PassKey 0, SearchColumn 1, SearchValue 2, PageNum 3, TopCount 4, OrderBy
            ' 5. Both search strings go out unchanged.
            Dim results() As Object = Me.Invoke("LoadProductsFreeSearchPaginate", New Object() {PassKey, SearchColumn, SearchValue, PageNum, TopCount, OrderBy})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadProductsFreeSearchPaginateAsync(ByVal PassKey As String, ByVal SearchColumn As String, ByVal SearchValue As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String)
            ' Forwards the six values with no state.
            Me.LoadProductsFreeSearchPaginateAsync(PassKey, SearchColumn, SearchValue, PageNum, TopCount, OrderBy, Nothing)
        End Sub
        
        Public Overloads Sub LoadProductsFreeSearchPaginateAsync(ByVal PassKey As String, ByVal SearchColumn As String, ByVal SearchValue As String, ByVal PageNum As Integer, ByVal TopCount As Integer, ByVal OrderBy As String, ByVal userState As Object)
            If (Me.LoadProductsFreeSearchPaginateOperationCompleted Is Nothing) Then
                Me.LoadProductsFreeSearchPaginateOperationCompleted = AddressOf Me.OnLoadProductsFreeSearchPaginateOperationCompleted
            End If
            ' Keeps the same positions as the blocking call.
            Me.InvokeAsync("LoadProductsFreeSearchPaginate", New Object() {PassKey, SearchColumn, SearchValue, PageNum, TopCount, OrderBy}, Me.LoadProductsFreeSearchPaginateOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadProductsFreeSearchPaginateOperationCompleted(ByVal arg As Object)
            ' Tests LoadProductsFreeSearchPaginateCompletedEvent.
            If (Not (Me.LoadProductsFreeSearchPaginateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadProductsFreeSearchPaginateCompleted.
                RaiseEvent LoadProductsFreeSearchPaginateCompleted(Me, New LoadProductsFreeSearchPaginateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The count comes back as a 64-bit Long at index 0 of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductFilteredCount", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductFilteredCount(ByVal SearchString As String) As Long
            ' SearchString is the only part and is sent as given.
            Dim results() As Object = Me.Invoke("GetProductFilteredCount", New Object() {SearchString})
            ' CType unboxes the Long that the serializer read from the reply.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub GetProductFilteredCountAsync(ByVal SearchString As String)
            ' Forwards with Nothing as state.
            Me.GetProductFilteredCountAsync(SearchString, Nothing)
        End Sub
        
        Public Overloads Sub GetProductFilteredCountAsync(ByVal SearchString As String, ByVal userState As Object)
            If (Me.GetProductFilteredCountOperationCompleted Is Nothing) Then
                Me.GetProductFilteredCountOperationCompleted = AddressOf Me.OnGetProductFilteredCountOperationCompleted
            End If
            ' Sends the single SearchString part.
            Me.InvokeAsync("GetProductFilteredCount", New Object() {SearchString}, Me.GetProductFilteredCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductFilteredCountOperationCompleted(ByVal arg As Object)
            ' Tests GetProductFilteredCountCompletedEvent.
            If (Not (Me.GetProductFilteredCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetProductFilteredCountCompleted, whose arguments carry the boxed count
                ' in the reply array.
                RaiseEvent GetProductFilteredCountCompleted(Me, New GetProductFilteredCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same as GetProductFilteredCount but with a PassKey sent first.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductFilteredCountRaw", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductFilteredCountRaw(ByVal PassKey As String, ByVal SearchString As String) As Long
            ' Sends two parts, PassKey before SearchString.
            Dim results() As Object = Me.Invoke("GetProductFilteredCountRaw", New Object() {PassKey, SearchString})
            ' The Long count is read from index 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub GetProductFilteredCountRawAsync(ByVal PassKey As String, ByVal SearchString As String)
            ' Forwards both strings with no state.
            Me.GetProductFilteredCountRawAsync(PassKey, SearchString, Nothing)
        End Sub
        
        Public Overloads Sub GetProductFilteredCountRawAsync(ByVal PassKey As String, ByVal SearchString As String, ByVal userState As Object)
            If (Me.GetProductFilteredCountRawOperationCompleted Is Nothing) Then
                Me.GetProductFilteredCountRawOperationCompleted = AddressOf Me.OnGetProductFilteredCountRawOperationCompleted
            End If
            ' Keeps the same order as the blocking call.
            Me.InvokeAsync("GetProductFilteredCountRaw", New Object() {PassKey, SearchString}, Me.GetProductFilteredCountRawOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductFilteredCountRawOperationCompleted(ByVal arg As Object)
            ' Tests GetProductFilteredCountRawCompletedEvent.
            If (Not (Me.GetProductFilteredCountRawCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetProductFilteredCountRawCompleted.
                RaiseEvent GetProductFilteredCountRawCompleted(Me, New GetProductFilteredCountRawCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The update address comes back as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSnapUpdateUrl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSnapUpdateUrl(ByVal PassKey As String) As String
            ' PassKey is the only part.
            Dim results() As Object = Me.Invoke("GetSnapUpdateUrl", New Object() {PassKey})
            ' The address is returned as text, with no parsing or checks here. It is Nothing if
            ' the reply has no value.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSnapUpdateUrlAsync(ByVal PassKey As String)
            ' Forwards with Nothing as state.
            Me.GetSnapUpdateUrlAsync(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub GetSnapUpdateUrlAsync(ByVal PassKey As String, ByVal userState As Object)
            If (Me.GetSnapUpdateUrlOperationCompleted Is Nothing) Then
                Me.GetSnapUpdateUrlOperationCompleted = AddressOf Me.OnGetSnapUpdateUrlOperationCompleted
            End If
            ' Sends the same single part.
            Me.InvokeAsync("GetSnapUpdateUrl", New Object() {PassKey}, Me.GetSnapUpdateUrlOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSnapUpdateUrlOperationCompleted(ByVal arg As Object)
            ' Tests GetSnapUpdateUrlCompletedEvent.
            If (Not (Me.GetSnapUpdateUrlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSnapUpdateUrlCompleted.
                RaiseEvent GetSnapUpdateUrlCompleted(Me, New GetSnapUpdateUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ErrorMessage argument is sent in the request and then replaced by the value in the
        ''' reply, even when the call succeeds without an exception. The stencil bytes are the
        ''' return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFloorPlanStencil", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFloorPlanStencil(ByRef ErrorMessage As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Parts go out in parameter order, so ErrorMessage is the only request part here.
            Dim results() As Object = Me.Invoke("GetFloorPlanStencil", New Object() {ErrorMessage})
            ' The reply lists the return value at index 0 and the ByRef value at index 1.
            ' Reordering these two reads would hand the caller the wrong part.
            ErrorMessage = CType(results(1),String)
            ' By the time this cast runs, the caller's ErrorMessage already holds the reply's
            ' text. If Invoke throws, neither line runs and ErrorMessage keeps the value passed
            ' in.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Here ErrorMessage is passed ByVal, so the caller's variable is never updated. The
        ''' message from the reply is only available through the Completed event arguments.
        ''' </summary>
        Public Overloads Sub GetFloorPlanStencilAsync(ByVal ErrorMessage As String)
            ' Forwards the message text with Nothing as state.
            Me.GetFloorPlanStencilAsync(ErrorMessage, Nothing)
        End Sub
        
        ''' <summary>
        ''' The ErrorMessage given here is only sent, never written back.
        ''' </summary>
        Public Overloads Sub GetFloorPlanStencilAsync(ByVal ErrorMessage As String, ByVal userState As Object)
            If (Me.GetFloorPlanStencilOperationCompleted Is Nothing) Then
                Me.GetFloorPlanStencilOperationCompleted = AddressOf Me.OnGetFloorPlanStencilOperationCompleted
            End If
            ' ErrorMessage goes out as the only part. Its reply value never reaches the variable
            ' the caller passed.
            Me.InvokeAsync("GetFloorPlanStencil", New Object() {ErrorMessage}, Me.GetFloorPlanStencilOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFloorPlanStencilOperationCompleted(ByVal arg As Object)
            ' Tests GetFloorPlanStencilCompletedEvent.
            If (Not (Me.GetFloorPlanStencilCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array passed on holds the bytes at index 0 and the reply's
                ' ErrorMessage at index 1.
                RaiseEvent GetFloorPlanStencilCompleted(Me, New GetFloorPlanStencilCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload of the floor-plan stencil call. ErrorMessage is sent after PassKey and
        ''' comes back at index 1, the same as in the overload above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFloorPlanStencil Secured", RequestElementName:="GetFloorPlanStencil Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="GetFloorPlanStencil SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="GetFloorPlanStencil1")>  _
        Public Function GetFloorPlanStencil(ByVal PassKey As String, ByRef ErrorMessage As String) As <System.Xml.Serialization.XmlElementAttribute("GetFloorPlanStencil SecuredResult", DataType:="base64Binary")> Byte()
            ' "GetFloorPlanStencil1" must match the MessageName on the attribute above.
            Dim results() As Object = Me.Invoke("GetFloorPlanStencil1", New Object() {PassKey, ErrorMessage})
            ' The array holds its own copy of the string reference, so only this assignment
            ' carries the reply's text back into the caller's variable.
            ErrorMessage = CType(results(1),String)
            ' Bytes from index 0, or Nothing if the reply has none. ErrorMessage has been set in
            ' either case.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' The async form cannot return ErrorMessage into the caller's variable. The reply value
        ''' appears only in GetFloorPlanStencil1Completed.
        ''' </summary>
        Public Overloads Sub GetFloorPlanStencil1Async(ByVal PassKey As String, ByVal ErrorMessage As String)
            ' GetFloorPlanStencilAsync("k", "m") would bind to the ErrorMessage and userState
            ' overload, sending "k" as the message and no key.
            Me.GetFloorPlanStencil1Async(PassKey, ErrorMessage, Nothing)
        End Sub
        
        Public Overloads Sub GetFloorPlanStencil1Async(ByVal PassKey As String, ByVal ErrorMessage As String, ByVal userState As Object)
            If (Me.GetFloorPlanStencil1OperationCompleted Is Nothing) Then
                Me.GetFloorPlanStencil1OperationCompleted = AddressOf Me.OnGetFloorPlanStencil1OperationCompleted
            End If
            ' Sends PassKey and then ErrorMessage, the same parts as the blocking call.
            Me.InvokeAsync("GetFloorPlanStencil1", New Object() {PassKey, ErrorMessage}, Me.GetFloorPlanStencil1OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFloorPlanStencil1OperationCompleted(ByVal arg As Object)
            ' Tests GetFloorPlanStencil1CompletedEvent.
            If (Not (Me.GetFloorPlanStencil1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetFloorPlanStencil1Completed. Its Results hold the bytes at index 0 and
                ' the message at index 1.
                RaiseEvent GetFloorPlanStencil1Completed(Me, New GetFloorPlanStencil1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Works like GetFloorPlanStencil. The ByRef ErrorMessage is sent and then overwritten from
        ''' index 1 of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetElevationStencil", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetElevationStencil(ByRef ErrorMessage As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' ErrorMessage is the only part going out.
            Dim results() As Object = Me.Invoke("GetElevationStencil", New Object() {ErrorMessage})
            ' If Invoke throws, this line is skipped and the caller's ErrorMessage is left as it
            ' was.
            ErrorMessage = CType(results(1),String)
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' ErrorMessage is ByVal here. The text from the reply is only in the Completed event
        ''' arguments.
        ''' </summary>
        Public Overloads Sub GetElevationStencilAsync(ByVal ErrorMessage As String)
            ' Forwards the message with no state.
            Me.GetElevationStencilAsync(ErrorMessage, Nothing)
        End Sub
        
        Public Overloads Sub GetElevationStencilAsync(ByVal ErrorMessage As String, ByVal userState As Object)
            If (Me.GetElevationStencilOperationCompleted Is Nothing) Then
                Me.GetElevationStencilOperationCompleted = AddressOf Me.OnGetElevationStencilOperationCompleted
            End If
            ' Sends ErrorMessage as the single part, and nothing flows back into the argument.
            Me.InvokeAsync("GetElevationStencil", New Object() {ErrorMessage}, Me.GetElevationStencilOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetElevationStencilOperationCompleted(ByVal arg As Object)
            ' Tests GetElevationStencilCompletedEvent.
            If (Not (Me.GetElevationStencilCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetElevationStencilCompleted with both reply parts in Results.
                RaiseEvent GetElevationStencilCompleted(Me, New GetElevationStencilCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload of the elevation stencil call, invoked under the MessageName
        ''' GetElevationStencil1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetElevationStencil Secured", RequestElementName:="GetElevationStencil Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="GetElevationStencil SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="GetElevationStencil1")>  _
        Public Function GetElevationStencil(ByVal PassKey As String, ByRef ErrorMessage As String) As <System.Xml.Serialization.XmlElementAttribute("GetElevationStencil SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends PassKey and then ErrorMessage under the MessageName GetElevationStencil1.
            Dim results() As Object = Me.Invoke("GetElevationStencil1", New Object() {PassKey, ErrorMessage})
            ' Copies the reply's message back into the caller's variable. This runs only when
            ' Invoke returns normally.
            ErrorMessage = CType(results(1),String)
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetElevationStencil1Async(ByVal PassKey As String, ByVal ErrorMessage As String)
            ' GetElevationStencilAsync("k", "m") would bind to the ErrorMessage and userState
            ' overload and send no key.
            Me.GetElevationStencil1Async(PassKey, ErrorMessage, Nothing)
        End Sub
        
        Public Overloads Sub GetElevationStencil1Async(ByVal PassKey As String, ByVal ErrorMessage As String, ByVal userState As Object)
            If (Me.GetElevationStencil1OperationCompleted Is Nothing) Then
                Me.GetElevationStencil1OperationCompleted = AddressOf Me.OnGetElevationStencil1OperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("GetElevationStencil1", New Object() {PassKey, ErrorMessage}, Me.GetElevationStencil1OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetElevationStencil1OperationCompleted(ByVal arg As Object)
            ' Tests GetElevationStencil1CompletedEvent.
            If (Not (Me.GetElevationStencil1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetElevationStencil1Completed.
                RaiseEvent GetElevationStencil1Completed(Me, New GetElevationStencil1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This call has PassKey and ErrorMessage but no overload without PassKey. So no
        ''' MessageName is needed, and Invoke is given the method name itself. ErrorMessage is
        ''' overwritten from the reply even on success.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSyraVanUpdater", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSyraVanUpdater(ByVal PassKey As String, ByRef ErrorMessage As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Sends PassKey and then ErrorMessage.
            Dim results() As Object = Me.Invoke("GetSyraVanUpdater", New Object() {PassKey, ErrorMessage})
            ' As with the stencil calls, only this assignment brings the reply's message back to
            ' the caller, and only after a normal return.
            ErrorMessage = CType(results(1),String)
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' ErrorMessage is ByVal here. Read the reply's message from GetSyraVanUpdaterCompleted.
        ''' </summary>
        Public Overloads Sub GetSyraVanUpdaterAsync(ByVal PassKey As String, ByVal ErrorMessage As String)
            ' Forwards both strings with Nothing as state.
            Me.GetSyraVanUpdaterAsync(PassKey, ErrorMessage, Nothing)
        End Sub
        
        Public Overloads Sub GetSyraVanUpdaterAsync(ByVal PassKey As String, ByVal ErrorMessage As String, ByVal userState As Object)
            If (Me.GetSyraVanUpdaterOperationCompleted Is Nothing) Then
                Me.GetSyraVanUpdaterOperationCompleted = AddressOf Me.OnGetSyraVanUpdaterOperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("GetSyraVanUpdater", New Object() {PassKey, ErrorMessage}, Me.GetSyraVanUpdaterOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSyraVanUpdaterOperationCompleted(ByVal arg As Object)
            ' Tests GetSyraVanUpdaterCompletedEvent.
            If (Not (Me.GetSyraVanUpdaterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSyraVanUpdaterCompleted with the bytes and message in Results.
                RaiseEvent GetSyraVanUpdaterCompleted(Me, New GetSyraVanUpdaterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The version comes back as text and is not parsed here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSyraVanUpdaterVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSyraVanUpdaterVersion(ByVal PassKey As String) As String
            ' PassKey is the only part.
            Dim results() As Object = Me.Invoke("GetSyraVanUpdaterVersion", New Object() {PassKey})
            ' Text from index 0, or Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSyraVanUpdaterVersionAsync(ByVal PassKey As String)
            ' Forwards with no state.
            Me.GetSyraVanUpdaterVersionAsync(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub GetSyraVanUpdaterVersionAsync(ByVal PassKey As String, ByVal userState As Object)
            If (Me.GetSyraVanUpdaterVersionOperationCompleted Is Nothing) Then
                Me.GetSyraVanUpdaterVersionOperationCompleted = AddressOf Me.OnGetSyraVanUpdaterVersionOperationCompleted
            End If
            ' Sends the same single part.
            Me.InvokeAsync("GetSyraVanUpdaterVersion", New Object() {PassKey}, Me.GetSyraVanUpdaterVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSyraVanUpdaterVersionOperationCompleted(ByVal arg As Object)
            ' Tests GetSyraVanUpdaterVersionCompletedEvent.
            If (Not (Me.GetSyraVanUpdaterVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSyraVanUpdaterVersionCompleted.
                RaiseEvent GetSyraVanUpdaterVersionCompleted(Me, New GetSyraVanUpdaterVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only HardwareId, with no PassKey. The licence data comes back as decoded bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadPatronLicenseByHWId", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadPatronLicenseByHWId(ByVal HardwareId As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' HardwareId is sent as given. One string picks this overload, and two pick the
            ' PassKey variant further down.
            Dim results() As Object = Me.Invoke("LoadPatronLicenseByHWId", New Object() {HardwareId})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadPatronLicenseByHWIdAsync(ByVal HardwareId As String)
            ' Forwards with Nothing as state.
            Me.LoadPatronLicenseByHWIdAsync(HardwareId, Nothing)
        End Sub
        
        Public Overloads Sub LoadPatronLicenseByHWIdAsync(ByVal HardwareId As String, ByVal userState As Object)
            If (Me.LoadPatronLicenseByHWIdOperationCompleted Is Nothing) Then
                Me.LoadPatronLicenseByHWIdOperationCompleted = AddressOf Me.OnLoadPatronLicenseByHWIdOperationCompleted
            End If
            ' Sends the single HardwareId part.
            Me.InvokeAsync("LoadPatronLicenseByHWId", New Object() {HardwareId}, Me.LoadPatronLicenseByHWIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadPatronLicenseByHWIdOperationCompleted(ByVal arg As Object)
            ' Tests LoadPatronLicenseByHWIdCompletedEvent.
            If (Not (Me.LoadPatronLicenseByHWIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadPatronLicenseByHWIdCompleted.
                RaiseEvent LoadPatronLicenseByHWIdCompleted(Me, New LoadPatronLicenseByHWIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only HardwareId and returns bytes. The PassKey overload follows under the
        ''' MessageName LoadPatronByHWId1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadPatronByHWId", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadPatronByHWId(ByVal HardwareId As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' HardwareId is the only part, and one string picks this overload.
            Dim results() As Object = Me.Invoke("LoadPatronByHWId", New Object() {HardwareId})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub LoadPatronByHWIdAsync(ByVal HardwareId As String)
            ' Forwards with no state.
            Me.LoadPatronByHWIdAsync(HardwareId, Nothing)
        End Sub
        
        Public Overloads Sub LoadPatronByHWIdAsync(ByVal HardwareId As String, ByVal userState As Object)
            If (Me.LoadPatronByHWIdOperationCompleted Is Nothing) Then
                Me.LoadPatronByHWIdOperationCompleted = AddressOf Me.OnLoadPatronByHWIdOperationCompleted
            End If
            ' Sends the single HardwareId part.
            Me.InvokeAsync("LoadPatronByHWId", New Object() {HardwareId}, Me.LoadPatronByHWIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadPatronByHWIdOperationCompleted(ByVal arg As Object)
            ' Tests LoadPatronByHWIdCompletedEvent.
            If (Not (Me.LoadPatronByHWIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadPatronByHWIdCompleted.
                RaiseEvent LoadPatronByHWIdCompleted(Me, New LoadPatronByHWIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload. Invoke must receive "LoadPatronByHWId1", the MessageName, for the
        ''' operation with the spaced element names to be chosen.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadPatronByHWId Secured", RequestElementName:="LoadPatronByHWId Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadPatronByHWId SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadPatronByHWId1")>  _
        Public Function LoadPatronByHWId(ByVal PassKey As String, ByVal HardwareId As String) As <System.Xml.Serialization.XmlElementAttribute("LoadPatronByHWId SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends PassKey and then HardwareId. Swapping them would send the key in the hardware
            ' element.
            Dim results() As Object = Me.Invoke("LoadPatronByHWId1", New Object() {PassKey, HardwareId})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Suffixed with 1 so that it does not collide with the LoadPatronByHWIdAsync(String,
        ''' Object) overload.
        ''' </summary>
        Public Overloads Sub LoadPatronByHWId1Async(ByVal PassKey As String, ByVal HardwareId As String)
            ' Forwards both strings with Nothing as state.
            Me.LoadPatronByHWId1Async(PassKey, HardwareId, Nothing)
        End Sub
        
        Public Overloads Sub LoadPatronByHWId1Async(ByVal PassKey As String, ByVal HardwareId As String, ByVal userState As Object)
            If (Me.LoadPatronByHWId1OperationCompleted Is Nothing) Then
                Me.LoadPatronByHWId1OperationCompleted = AddressOf Me.OnLoadPatronByHWId1OperationCompleted
            End If
            ' Sends the same two parts under the MessageName.
            Me.InvokeAsync("LoadPatronByHWId1", New Object() {PassKey, HardwareId}, Me.LoadPatronByHWId1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadPatronByHWId1OperationCompleted(ByVal arg As Object)
            ' Tests LoadPatronByHWId1CompletedEvent.
            If (Not (Me.LoadPatronByHWId1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadPatronByHWId1Completed, not LoadPatronByHWIdCompleted.
                RaiseEvent LoadPatronByHWId1Completed(Me, New LoadPatronByHWId1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PassKey overload, invoked under the MessageName LoadPatronLicenseByHWId1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadPatronLicenseByHWId Secured", RequestElementName:="LoadPatronLicenseByHWId Secured", RequestNamespace:="http://tempuri.org/", ResponseElementName:="LoadPatronLicenseByHWId SecuredResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.WebMethodAttribute(MessageName:="LoadPatronLicenseByHWId1")>  _
        Public Function LoadPatronLicenseByHWId(ByVal PassKey As String, ByVal HardwareId As String) As <System.Xml.Serialization.XmlElementAttribute("LoadPatronLicenseByHWId SecuredResult", DataType:="base64Binary")> Byte()
            ' Sends PassKey and then HardwareId under the MessageName LoadPatronLicenseByHWId1.
            Dim results() As Object = Me.Invoke("LoadPatronLicenseByHWId1", New Object() {PassKey, HardwareId})
            ' Bytes, or Nothing.
            Return CType(results(0),Byte())
        End Function
        
        ''' <summary>
        ''' Suffixed with 1 so that it does not collide with LoadPatronLicenseByHWIdAsync(String,
        ''' Object).
        ''' </summary>
        Public Overloads Sub LoadPatronLicenseByHWId1Async(ByVal PassKey As String, ByVal HardwareId As String)
            ' Forwards with no state.
            Me.LoadPatronLicenseByHWId1Async(PassKey, HardwareId, Nothing)
        End Sub
        
        Public Overloads Sub LoadPatronLicenseByHWId1Async(ByVal PassKey As String, ByVal HardwareId As String, ByVal userState As Object)
            If (Me.LoadPatronLicenseByHWId1OperationCompleted Is Nothing) Then
                Me.LoadPatronLicenseByHWId1OperationCompleted = AddressOf Me.OnLoadPatronLicenseByHWId1OperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("LoadPatronLicenseByHWId1", New Object() {PassKey, HardwareId}, Me.LoadPatronLicenseByHWId1OperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadPatronLicenseByHWId1OperationCompleted(ByVal arg As Object)
            ' Tests LoadPatronLicenseByHWId1CompletedEvent.
            If (Not (Me.LoadPatronLicenseByHWId1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises LoadPatronLicenseByHWId1Completed.
                RaiseEvent LoadPatronLicenseByHWId1Completed(Me, New LoadPatronLicenseByHWId1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Only PassKey is sent, and the reply is a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AddPatronInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPatronInfo(ByVal PassKey As String) As String
            ' PassKey is the only part.
            Dim results() As Object = Me.Invoke("AddPatronInfo", New Object() {PassKey})
            ' Text from index 0, or Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub AddPatronInfoAsync(ByVal PassKey As String)
            ' Forwards with Nothing as state.
            Me.AddPatronInfoAsync(PassKey, Nothing)
        End Sub
        
        Public Overloads Sub AddPatronInfoAsync(ByVal PassKey As String, ByVal userState As Object)
            If (Me.AddPatronInfoOperationCompleted Is Nothing) Then
                Me.AddPatronInfoOperationCompleted = AddressOf Me.OnAddPatronInfoOperationCompleted
            End If
            ' Sends the single PassKey part.
            Me.InvokeAsync("AddPatronInfo", New Object() {PassKey}, Me.AddPatronInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddPatronInfoOperationCompleted(ByVal arg As Object)
            ' Tests AddPatronInfoCompletedEvent.
            If (Not (Me.AddPatronInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises AddPatronInfoCompleted.
                RaiseEvent AddPatronInfoCompleted(Me, New AddPatronInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SerializedObject is sent as plain text after PassKey. Its format must be one the service
        ''' can read, because nothing here checks it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdatePatronInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePatronInfo(ByVal PassKey As String, ByVal SerializedObject As String) As String
            ' Sends PassKey and then SerializedObject, both as plain strings.
            Dim results() As Object = Me.Invoke("UpdatePatronInfo", New Object() {PassKey, SerializedObject})
            ' Text from index 0, or Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub UpdatePatronInfoAsync(ByVal PassKey As String, ByVal SerializedObject As String)
            ' Forwards both strings with no state.
            Me.UpdatePatronInfoAsync(PassKey, SerializedObject, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePatronInfoAsync(ByVal PassKey As String, ByVal SerializedObject As String, ByVal userState As Object)
            If (Me.UpdatePatronInfoOperationCompleted Is Nothing) Then
                Me.UpdatePatronInfoOperationCompleted = AddressOf Me.OnUpdatePatronInfoOperationCompleted
            End If
            ' Sends the same two parts as the blocking call.
            Me.InvokeAsync("UpdatePatronInfo", New Object() {PassKey, SerializedObject}, Me.UpdatePatronInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePatronInfoOperationCompleted(ByVal arg As Object)
            ' Tests UpdatePatronInfoCompletedEvent.
            If (Not (Me.UpdatePatronInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises UpdatePatronInfoCompleted.
                RaiseEvent UpdatePatronInfoCompleted(Me, New UpdatePatronInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Feature and Edition follow PassKey in this order, and the address comes back as a
        ''' String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSubscriptionUrl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSubscriptionUrl(ByVal PassKey As String, ByVal Feature As String, ByVal Edition As String) As String
            ' Example: the arguments "k", "f" and "e" send PassKey "k", Feature "f" and Edition
            ' "e".
            Dim results() As Object = Me.Invoke("GetSubscriptionUrl", New Object() {PassKey, Feature, Edition})
            ' The address comes back as text, unchecked, or Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSubscriptionUrlAsync(ByVal PassKey As String, ByVal Feature As String, ByVal Edition As String)
            ' Forwards the three strings with Nothing as state.
            Me.GetSubscriptionUrlAsync(PassKey, Feature, Edition, Nothing)
        End Sub
        
        Public Overloads Sub GetSubscriptionUrlAsync(ByVal PassKey As String, ByVal Feature As String, ByVal Edition As String, ByVal userState As Object)
            If (Me.GetSubscriptionUrlOperationCompleted Is Nothing) Then
                Me.GetSubscriptionUrlOperationCompleted = AddressOf Me.OnGetSubscriptionUrlOperationCompleted
            End If
            ' Keeps the same order as the blocking call.
            Me.InvokeAsync("GetSubscriptionUrl", New Object() {PassKey, Feature, Edition}, Me.GetSubscriptionUrlOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSubscriptionUrlOperationCompleted(ByVal arg As Object)
            ' Tests GetSubscriptionUrlCompletedEvent.
            If (Not (Me.GetSubscriptionUrlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetSubscriptionUrlCompleted.
                RaiseEvent GetSubscriptionUrlCompleted(Me, New GetSubscriptionUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is an Integer at index 0. A failure is thrown as an exception, never returned
        ''' as a special number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRenewalNoticeCountdown", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRenewalNoticeCountdown(ByVal PassKey As String, ByVal Edition As String) As Integer
            ' Sends PassKey and then Edition.
            Dim results() As Object = Me.Invoke("GetRenewalNoticeCountdown", New Object() {PassKey, Edition})
            ' Unboxes the Integer that the serializer read from the reply.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetRenewalNoticeCountdownAsync(ByVal PassKey As String, ByVal Edition As String)
            ' Forwards with no state.
            Me.GetRenewalNoticeCountdownAsync(PassKey, Edition, Nothing)
        End Sub
        
        Public Overloads Sub GetRenewalNoticeCountdownAsync(ByVal PassKey As String, ByVal Edition As String, ByVal userState As Object)
            If (Me.GetRenewalNoticeCountdownOperationCompleted Is Nothing) Then
                Me.GetRenewalNoticeCountdownOperationCompleted = AddressOf Me.OnGetRenewalNoticeCountdownOperationCompleted
            End If
            ' Sends the same two parts.
            Me.InvokeAsync("GetRenewalNoticeCountdown", New Object() {PassKey, Edition}, Me.GetRenewalNoticeCountdownOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRenewalNoticeCountdownOperationCompleted(ByVal arg As Object)
            ' Tests GetRenewalNoticeCountdownCompletedEvent.
            If (Not (Me.GetRenewalNoticeCountdownCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetRenewalNoticeCountdownCompleted, whose Results hold the boxed Integer.
                RaiseEvent GetRenewalNoticeCountdownCompleted(Me, New GetRenewalNoticeCountdownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' False is the service's answer, while a thrown exception means a SOAP or transport
        ''' failure. Callers must handle both. The six strings are sent in parameter order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RequestRegistration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RequestRegistration(ByVal PassKey As String, ByVal SenderEmail As String, ByVal Subject1 As String, ByVal Body1 As String, ByVal Subject2 As String, ByVal Body2 As String) As Boolean
            ' Sends six strings in parameter order, PassKey first and SenderEmail second, followed
            ' by the two subject and body pairs.
            Dim results() As Object = Me.Invoke("RequestRegistration", New Object() {PassKey, SenderEmail, Subject1, Body1, Subject2, Body2})
            ' Unboxes the Boolean from index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Boolean result reaches the caller only through RequestRegistrationCompleted.
        ''' </summary>
        Public Overloads Sub RequestRegistrationAsync(ByVal PassKey As String, ByVal SenderEmail As String, ByVal Subject1 As String, ByVal Body1 As String, ByVal Subject2 As String, ByVal Body2 As String)
            ' Forwards all six strings with Nothing as state.
            Me.RequestRegistrationAsync(PassKey, SenderEmail, Subject1, Body1, Subject2, Body2, Nothing)
        End Sub
        
        Public Overloads Sub RequestRegistrationAsync(ByVal PassKey As String, ByVal SenderEmail As String, ByVal Subject1 As String, ByVal Body1 As String, ByVal Subject2 As String, ByVal Body2 As String, ByVal userState As Object)
            If (Me.RequestRegistrationOperationCompleted Is Nothing) Then
                Me.RequestRegistrationOperationCompleted = AddressOf Me.OnRequestRegistrationOperationCompleted
            End If
            ' Sends the same six parts in the same order as the blocking call.
            Me.InvokeAsync("RequestRegistration", New Object() {PassKey, SenderEmail, Subject1, Body1, Subject2, Body2}, Me.RequestRegistrationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRequestRegistrationOperationCompleted(ByVal arg As Object)
            ' Tests RequestRegistrationCompletedEvent.
            If (Not (Me.RequestRegistrationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises RequestRegistrationCompleted. If Error is set or Cancelled is True, its
                ' arguments carry no usable answer.
                RaiseEvent RequestRegistrationCompleted(Me, New RequestRegistrationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only to expose the base method. The pending call is found by the userState given
        ''' to its Async method, and its Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Calls started through the short Async overloads were given Nothing as their state,
            ' so the caller holds no object of its own to name them by here.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as local for the credential rule above. It returns
        ''' False for anything that is not localhost on a non-privileged port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty are turned away before a Uri is built, since the Uri
            ' constructor throws on them. A relative or malformed address still throws
            ' UriFormatException here, out of the constructor or the Url setter.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' An address turned away here counts as not local, so default credentials are not
                ' switched on for it.
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' This is the only path that returns True.
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, ends here.
            Return false
        End Function
    End Class
    
End Namespace
