' Gives the program a typed client for the remote ISeltevanRegistration service, covering thirteen
' operations. Blocking and Begin/End members hand their arguments straight to MyBase.Channel. An
' Async call takes a different path. It packs its arguments into an Object array and hands three
' per-operation delegates to ClientBase.InvokeAsync. InvokeAsync calls the OnBegin method to
' unpack the array and start the Begin call, calls the OnEnd method when the reply is ready to
' wrap the result at index 0, and then posts to the OnCompleted method, which raises that
' operation's event. The only state shared across calls is the channel and the lazily filled
' delegate fields.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel


Namespace SeltevanRegistration
    
    ''' <summary>
    ''' Client proxy for the ISeltevanRegistration contract. Each operation comes in three forms: a
    ''' blocking call, a Begin/End pair, and an Async method that reports through a Completed event.
    ''' Every form goes through the single channel this ClientBase owns. Once a call faults that
    ''' channel, later calls on this instance keep failing; the instance must be aborted and a new
    ''' client created. The GeneratedCode attribute marks the class as tool-generated, so hand edits
    ''' here are lost when the service reference is regenerated. DebuggerStepThrough makes the
    ''' debugger step over these methods.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanRegistrationClient
        Inherits System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration)
        Implements SeltevanRegistration.ISeltevanRegistration
        
        ''' <summary>
        ''' Each operation has three fields: a begin, an end and a completion delegate, all passed
        ''' to InvokeAsync. Each starts as Nothing and is filled by the operation's two-argument
        ''' Async overload on first use. Every later Async call on the same instance then reuses the
        ''' stored delegate.
        ''' </summary>
        Private onBegintest_wcf_serviceDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Points at OnEndtest_wcf_service, which turns the IAsyncResult of a finished call into
        ''' the Object array that InvokeAsync reports as Results.
        ''' </summary>
        Private onEndtest_wcf_serviceDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' InvokeAsync needs a SendOrPostCallback for the last step because it posts that step
        ''' through the SynchronizationContext captured when the Async call began. The state it
        ''' passes is an InvokeAsyncCompletedEventArgs.
        ''' </summary>
        Private ontest_wcf_serviceCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Points at OnBegingetLatestVersion, which expects a one-element array holding the value
        ''' string.
        ''' </summary>
        Private onBegingetLatestVersionDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Points at OnEndgetLatestVersion, which wraps the String reply at index 0.
        ''' </summary>
        Private onEndgetLatestVersionDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Points at OngetLatestVersionCompleted, which raises getLatestVersionCompleted on the
        ''' captured context.
        ''' </summary>
        Private ongetLatestVersionCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for getMachineExpirationDateAndVersionAsync; its target reads a single
        ''' String at index 0.
        ''' </summary>
        Private onBegingetMachineExpirationDateAndVersionDelegate As BeginOperationDelegate
        
        Private onEndgetMachineExpirationDateAndVersionDelegate As EndOperationDelegate
        
        Private ongetMachineExpirationDateAndVersionCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This operation's array carries a CompositeType instead of strings. The begin delegate's
        ''' target casts index 0 back to that type.
        ''' </summary>
        Private onBeginGetDataUsingDataContractDelegate As BeginOperationDelegate
        
        Private onEndGetDataUsingDataContractDelegate As EndOperationDelegate
        
        Private onGetDataUsingDataContractCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for an operation with no inputs, so the array InvokeAsync hands its
        ''' target is Nothing.
        ''' </summary>
        Private onBeginSeltevanWS_Get_us_statesDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_Get_us_statesDelegate As EndOperationDelegate
        
        Private onSeltevanWS_Get_us_statesCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the us_states delegates, this one receives Nothing as its argument array because
        ''' the world countries call has no inputs.
        ''' </summary>
        Private onBeginSeltevanWS_Get_world_countriesDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_Get_world_countriesDelegate As EndOperationDelegate
        
        Private onSeltevanWS_Get_world_countriesCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The target of this delegate is the only unpacker here that mixes types: a String at
        ''' index 0 and a boxed Integer at index 1.
        ''' </summary>
        Private onBeginSeltevanWS_get_product_registrationDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_get_product_registrationDelegate As EndOperationDelegate
        
        Private onSeltevanWS_get_product_registrationCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate whose target reads seltevan_key from index 0 and starts the placeholder
        ''' call.
        ''' </summary>
        Private onBeginSeltevanWS_placeholderDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_placeholderDelegate As EndOperationDelegate
        
        Private onSeltevanWS_placeholderCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same single-key unpacking as the placeholder delegate, but its target starts the
        ''' placeholderForMachine call.
        ''' </summary>
        Private onBeginSeltevanWS_placeholderForMachineDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_placeholderForMachineDelegate As EndOperationDelegate
        
        Private onSeltevanWS_placeholderForMachineCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for register_product; its target reads two Strings, inreg at index 0 and
        ''' product_code at index 1.
        ''' </summary>
        Private onBeginSeltevanWS_register_productDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_register_productDelegate As EndOperationDelegate
        
        Private onSeltevanWS_register_productCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for deauthorize_product, using the same two-String layout as
        ''' register_product.
        ''' </summary>
        Private onBeginSeltevanWS_deauthorize_productDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_deauthorize_productDelegate As EndOperationDelegate
        
        Private onSeltevanWS_deauthorize_productCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for report_error; its target reads one String, inError, at index 0.
        ''' </summary>
        Private onBeginSeltevanWS_report_errorDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_report_errorDelegate As EndOperationDelegate
        
        Private onSeltevanWS_report_errorCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Begin delegate for dummy_error; its target casts index 0 to errorTbl rather than String.
        ''' </summary>
        Private onBeginSeltevanWS_dummy_errorDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_dummy_errorDelegate As EndOperationDelegate
        
        Private onSeltevanWS_dummy_errorCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Uses the endpoint in the application configuration whose contract is
        ''' ISeltevanRegistration. ClientBase throws if the configuration holds none or more than
        ''' one such endpoint; in that case a named overload is needed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configured endpoint by its name attribute, so several endpoints for this
        ''' contract can sit side by side in configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviors from the named endpoint but sends to remoteAddress
        ''' instead of the configured address. The string is turned into an EndpointAddress, so it
        ''' must be a valid absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, except that an EndpointAddress can also carry an identity
        ''' and headers for the target.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client from code alone, with no configuration lookup. The supplied binding's
        ''' timeouts and message size limits then govern every call on this instance.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' A Completed event is raised only for calls made through the matching Async method;
        ''' blocking and Begin/End calls never raise it. All Async calls of one operation share one
        ''' event, so the userState passed in, surfaced as UserState, is what lets a handler tell
        ''' overlapping calls apart.
        ''' </summary>
        Public Event test_wcf_serviceCompleted As System.EventHandler(Of test_wcf_serviceCompletedEventArgs)
        
        Public Event getLatestVersionCompleted As System.EventHandler(Of getLatestVersionCompletedEventArgs)
        
        Public Event getMachineExpirationDateAndVersionCompleted As System.EventHandler(Of getMachineExpirationDateAndVersionCompletedEventArgs)
        
        Public Event GetDataUsingDataContractCompleted As System.EventHandler(Of GetDataUsingDataContractCompletedEventArgs)
        
        Public Event SeltevanWS_Get_us_statesCompleted As System.EventHandler(Of SeltevanWS_Get_us_statesCompletedEventArgs)
        
        Public Event SeltevanWS_Get_world_countriesCompleted As System.EventHandler(Of SeltevanWS_Get_world_countriesCompletedEventArgs)
        
        Public Event SeltevanWS_get_product_registrationCompleted As System.EventHandler(Of SeltevanWS_get_product_registrationCompletedEventArgs)
        
        Public Event SeltevanWS_placeholderCompleted As System.EventHandler(Of SeltevanWS_placeholderCompletedEventArgs)
        
        Public Event SeltevanWS_placeholderForMachineCompleted As System.EventHandler(Of SeltevanWS_placeholderForMachineCompletedEventArgs)
        
        Public Event SeltevanWS_register_productCompleted As System.EventHandler(Of SeltevanWS_register_productCompletedEventArgs)
        
        Public Event SeltevanWS_deauthorize_productCompleted As System.EventHandler(Of SeltevanWS_deauthorize_productCompletedEventArgs)
        
        Public Event SeltevanWS_report_errorCompleted As System.EventHandler(Of SeltevanWS_report_errorCompletedEventArgs)
        
        Public Event SeltevanWS_dummy_errorCompleted As System.EventHandler(Of SeltevanWS_dummy_errorCompletedEventArgs)
        
        ''' <summary>
        ''' Blocks the calling thread until the reply arrives, the binding's send timeout expires or
        ''' the channel faults. Exceptions from the channel reach the caller unwrapped.
        ''' </summary>
        Public Function test_wcf_service(ByVal value As String) As String Implements SeltevanRegistration.ISeltevanRegistration.test_wcf_service
            ' The first use of Channel creates the channel for this instance; every later call of
            ' any form reuses that same channel.
            Return MyBase.Channel.test_wcf_service(value)
        End Function
        
        ''' <summary>
        ''' Starts the call and returns at once. The returned IAsyncResult must later go to
        ''' Endtest_wcf_service on this same client to obtain the reply or its exception. callback
        ''' runs when the reply is ready, and asyncState is exposed as AsyncState on the result.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Begintest_wcf_service(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.Begintest_wcf_service
            Return MyBase.Channel.Begintest_wcf_service(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks if the call has not finished yet. A fault or communication error from the call
        ''' surfaces here rather than from the Begin method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Endtest_wcf_service(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.Endtest_wcf_service
            Return MyBase.Channel.Endtest_wcf_service(result)
        End Function
        
        ''' <summary>
        ''' Called by InvokeAsync, not by users, to turn the packed array back into a typed call.
        ''' inValues(0) must be the String placed there by test_wcf_serviceAsync. CType of Nothing
        ''' gives Nothing, so a null value is passed through as null.
        ''' </summary>
        Private Function OnBegintest_wcf_service(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim value As String = CType(inValues(0),String)
            Return Me.Begintest_wcf_service(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Called by InvokeAsync once the call has finished. The String reply becomes the single
        ''' element of the array that InvokeAsync stores as Results. If Endtest_wcf_service throws,
        ''' InvokeAsync catches the exception and reports it as Error, and Results is left as
        ''' Nothing.
        ''' </summary>
        Private Function OnEndtest_wcf_service(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.Endtest_wcf_service(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs through the SynchronizationContext captured by InvokeAsync, such as the UI thread
        ''' that started the call. Handlers can therefore touch objects owned by that thread.
        ''' </summary>
        Private Sub Ontest_wcf_serviceCompleted(ByVal state As Object)
            ' test_wcf_serviceCompletedEvent is the delegate field VB creates behind the event.
            ' With no handler attached, the result and any error are dropped and no argument
            ' object is built.
            If (Not (Me.test_wcf_serviceCompletedEvent) Is Nothing) Then
                ' state is the InvokeAsyncCompletedEventArgs that InvokeAsync hands to its
                ' completion callback. Its Results, Error, Cancelled and UserState are passed as
                ' they are to the typed arguments.
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent test_wcf_serviceCompleted(Me, New test_wcf_serviceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers cannot use UserState to tell concurrent
        ''' test_wcf_service calls apart.
        ''' </summary>
        Public Sub test_wcf_serviceAsync(ByVal value As String)
            Me.test_wcf_serviceAsync(value, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting; the reply arrives only through test_wcf_serviceCompleted.
        ''' Handlers should therefore be attached before this call.
        ''' </summary>
        Public Sub test_wcf_serviceAsync(ByVal value As String, ByVal userState As Object)
            ' The three delegates are created the first time this overload runs and then kept, so
            ' repeated Async calls reuse them instead of allocating new ones.
            If (Me.onBegintest_wcf_serviceDelegate Is Nothing) Then
                Me.onBegintest_wcf_serviceDelegate = AddressOf Me.OnBegintest_wcf_service
            End If
            If (Me.onEndtest_wcf_serviceDelegate Is Nothing) Then
                Me.onEndtest_wcf_serviceDelegate = AddressOf Me.OnEndtest_wcf_service
            End If
            If (Me.ontest_wcf_serviceCompletedDelegate Is Nothing) Then
                Me.ontest_wcf_serviceCompletedDelegate = AddressOf Me.Ontest_wcf_serviceCompleted
            End If
            ' Worked path: test_wcf_serviceAsync("x", s) packs {"x"}. OnBegintest_wcf_service
            ' reads "x" at index 0 and calls Begintest_wcf_service. When the call is done,
            ' OnEndtest_wcf_service returns {reply}, and Ontest_wcf_serviceCompleted raises the
            ' event carrying that array and s.
            MyBase.InvokeAsync(Me.onBegintest_wcf_serviceDelegate, New Object() {value}, Me.onEndtest_wcf_serviceDelegate, Me.ontest_wcf_serviceCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards value unchanged and returns the String reply as received; nothing here parses
        ''' it.
        ''' </summary>
        Public Function getLatestVersion(ByVal value As String) As String Implements SeltevanRegistration.ISeltevanRegistration.getLatestVersion
            Return MyBase.Channel.getLatestVersion(value)
        End Function
        
        ''' <summary>
        ''' EditorBrowsable Advanced hides the Begin/End pair from the default IntelliSense list,
        ''' which steers callers toward getLatestVersionAsync. The methods still compile and run
        ''' when called directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetLatestVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BegingetLatestVersion
            Return MyBase.Channel.BegingetLatestVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BegingetLatestVersion on this client; it blocks until
        ''' the reply is in.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetLatestVersion(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndgetLatestVersion
            Return MyBase.Channel.EndgetLatestVersion(result)
        End Function
        
        ''' <summary>
        ''' Reads the single String that getLatestVersionAsync packed, so index 0 must exist in the
        ''' array.
        ''' </summary>
        Private Function OnBegingetLatestVersion(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim value As String = CType(inValues(0),String)
            Return Me.BegingetLatestVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A Nothing reply still produces a one-element array, {Nothing}, so Results always has
        ''' length 1 whenever the End call returns.
        ''' </summary>
        Private Function OnEndgetLatestVersion(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndgetLatestVersion(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' With no handler attached, a failed getLatestVersion call's Error is discarded along with
        ''' its Results. A caller must subscribe before calling to learn of failures.
        ''' </summary>
        Private Sub OngetLatestVersionCompleted(ByVal state As Object)
            If (Not (Me.getLatestVersionCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent getLatestVersionCompleted(Me, New getLatestVersionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shorthand that supplies Nothing as userState.
        ''' </summary>
        Public Sub getLatestVersionAsync(ByVal value As String)
            Me.getLatestVersionAsync(value, Nothing)
        End Sub
        
        ''' <summary>
        ''' Completion can be posted as soon as the reply arrives, so getLatestVersionCompleted
        ''' handlers belong in place before this call.
        ''' </summary>
        Public Sub getLatestVersionAsync(ByVal value As String, ByVal userState As Object)
            ' Filled only when Nothing, so the begin delegate is created once per client instance.
            If (Me.onBegingetLatestVersionDelegate Is Nothing) Then
                Me.onBegingetLatestVersionDelegate = AddressOf Me.OnBegingetLatestVersion
            End If
            If (Me.onEndgetLatestVersionDelegate Is Nothing) Then
                Me.onEndgetLatestVersionDelegate = AddressOf Me.OnEndgetLatestVersion
            End If
            If (Me.ongetLatestVersionCompletedDelegate Is Nothing) Then
                Me.ongetLatestVersionCompletedDelegate = AddressOf Me.OngetLatestVersionCompleted
            End If
            ' value is the only slot OnBegingetLatestVersion reads.
            MyBase.InvokeAsync(Me.onBegingetLatestVersionDelegate, New Object() {value}, Me.onEndgetLatestVersionDelegate, Me.ongetLatestVersionCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' The reply comes back as one String, and this client passes it on without interpreting
        ''' it.
        ''' </summary>
        Public Function getMachineExpirationDateAndVersion(ByVal value As String) As String Implements SeltevanRegistration.ISeltevanRegistration.getMachineExpirationDateAndVersion
            Return MyBase.Channel.getMachineExpirationDateAndVersion(value)
        End Function
        
        ''' <summary>
        ''' Starts the call without blocking. callback and asyncState go straight to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetMachineExpirationDateAndVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BegingetMachineExpirationDateAndVersion
            Return MyBase.Channel.BegingetMachineExpirationDateAndVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply of the Begin call whose IAsyncResult is given, or throws that
        ''' call's error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndgetMachineExpirationDateAndVersion
            Return MyBase.Channel.EndgetMachineExpirationDateAndVersion(result)
        End Function
        
        ''' <summary>
        ''' Same unpacking as the other single-String operations: element 0 becomes value.
        ''' </summary>
        Private Function OnBegingetMachineExpirationDateAndVersion(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim value As String = CType(inValues(0),String)
            Return Me.BegingetMachineExpirationDateAndVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the String reply as the lone element InvokeAsync exposes through Results.
        ''' </summary>
        Private Function OnEndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndgetMachineExpirationDateAndVersion(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Skips building event arguments when getMachineExpirationDateAndVersionCompleted has no
        ''' subscribers.
        ''' </summary>
        Private Sub OngetMachineExpirationDateAndVersionCompleted(ByVal state As Object)
            If (Not (Me.getMachineExpirationDateAndVersionCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent getMachineExpirationDateAndVersionCompleted(Me, New getMachineExpirationDateAndVersionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub getMachineExpirationDateAndVersionAsync(ByVal value As String)
            Me.getMachineExpirationDateAndVersionAsync(value, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each delegate field is checked separately, so all three end up filled after the first
        ''' call, whichever call came first.
        ''' </summary>
        Public Sub getMachineExpirationDateAndVersionAsync(ByVal value As String, ByVal userState As Object)
            If (Me.onBegingetMachineExpirationDateAndVersionDelegate Is Nothing) Then
                Me.onBegingetMachineExpirationDateAndVersionDelegate = AddressOf Me.OnBegingetMachineExpirationDateAndVersion
            End If
            If (Me.onEndgetMachineExpirationDateAndVersionDelegate Is Nothing) Then
                Me.onEndgetMachineExpirationDateAndVersionDelegate = AddressOf Me.OnEndgetMachineExpirationDateAndVersion
            End If
            If (Me.ongetMachineExpirationDateAndVersionCompletedDelegate Is Nothing) Then
                Me.ongetMachineExpirationDateAndVersionCompletedDelegate = AddressOf Me.OngetMachineExpirationDateAndVersionCompleted
            End If
            ' value goes in at index 0, matching the single read in
            ' OnBegingetMachineExpirationDateAndVersion.
            MyBase.InvokeAsync(Me.onBegingetMachineExpirationDateAndVersionDelegate, New Object() {value}, Me.onEndgetMachineExpirationDateAndVersionDelegate, Me.ongetMachineExpirationDateAndVersionCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' composite is serialized into the request. The returned CompositeType is built from the
        ''' reply, not the instance passed in.
        ''' </summary>
        Public Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType Implements SeltevanRegistration.ISeltevanRegistration.GetDataUsingDataContract
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        ''' <summary>
        ''' Begin form taking the CompositeType ahead of callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetDataUsingDataContract(ByVal composite As CompositeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginGetDataUsingDataContract
            Return MyBase.Channel.BeginGetDataUsingDataContract(composite, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the CompositeType built from the reply of the matching Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As CompositeType Implements SeltevanRegistration.ISeltevanRegistration.EndGetDataUsingDataContract
            Return MyBase.Channel.EndGetDataUsingDataContract(result)
        End Function
        
        ''' <summary>
        ''' The CType cast targets CompositeType. GetDataUsingDataContractAsync only accepts that
        ''' type, so index 0 holds a CompositeType or Nothing.
        ''' </summary>
        Private Function OnBeginGetDataUsingDataContract(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim composite As CompositeType = CType(inValues(0),CompositeType)
            Return Me.BeginGetDataUsingDataContract(composite, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The reply object goes into element 0 by reference, so handlers receive that same
        ''' instance.
        ''' </summary>
        Private Function OnEndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CompositeType = Me.EndGetDataUsingDataContract(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises GetDataUsingDataContractCompleted through the captured context, only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnGetDataUsingDataContractCompleted(ByVal state As Object)
            If (Not (Me.GetDataUsingDataContractCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetDataUsingDataContractCompleted(Me, New GetDataUsingDataContractCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType)
            Me.GetDataUsingDataContractAsync(composite, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the three delegates on first use, then hands composite to InvokeAsync.
        ''' </summary>
        Public Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType, ByVal userState As Object)
            If (Me.onBeginGetDataUsingDataContractDelegate Is Nothing) Then
                Me.onBeginGetDataUsingDataContractDelegate = AddressOf Me.OnBeginGetDataUsingDataContract
            End If
            If (Me.onEndGetDataUsingDataContractDelegate Is Nothing) Then
                Me.onEndGetDataUsingDataContractDelegate = AddressOf Me.OnEndGetDataUsingDataContract
            End If
            If (Me.onGetDataUsingDataContractCompletedDelegate Is Nothing) Then
                Me.onGetDataUsingDataContractCompletedDelegate = AddressOf Me.OnGetDataUsingDataContractCompleted
            End If
            ' The array holds the caller's CompositeType reference at index 0.
            MyBase.InvokeAsync(Me.onBeginGetDataUsingDataContractDelegate, New Object() {composite}, Me.onEndGetDataUsingDataContractDelegate, Me.onGetDataUsingDataContractCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the us_state array as deserialized from the reply.
        ''' </summary>
        Public Function SeltevanWS_Get_us_states() As us_state() Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_us_states
            Return MyBase.Channel.SeltevanWS_Get_us_states
        End Function
        
        ''' <summary>
        ''' The Begin form has only callback and asyncState because the operation has no inputs.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_Get_us_states(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_Get_us_states
            Return MyBase.Channel.BeginSeltevanWS_Get_us_states(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the us_state array, or throws the call's error, for the given IAsyncResult.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As us_state() Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_Get_us_states
            Return MyBase.Channel.EndSeltevanWS_Get_us_states(result)
        End Function
        
        ''' <summary>
        ''' inValues is never touched, so the Nothing array from SeltevanWS_get_us_statesAsync
        ''' causes no error here.
        ''' </summary>
        Private Function OnBeginSeltevanWS_Get_us_states(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginSeltevanWS_Get_us_states(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The whole us_state array becomes the single element. For a reply of 50 states, Results
        ''' has length 1 and Results(0) is an array of length 50; it is not the first state.
        ''' </summary>
        Private Function OnEndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As us_state = Me.EndSeltevanWS_Get_us_states(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Forwards Results, Error, Cancelled and UserState unchanged into the typed arguments.
        ''' </summary>
        Private Sub OnSeltevanWS_Get_us_statesCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_Get_us_statesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_Get_us_statesCompleted(Me, New SeltevanWS_Get_us_statesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_Get_us_statesAsync()
            Me.SeltevanWS_Get_us_statesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the three delegates like every other Async overload, even though this operation
        ''' carries no data out.
        ''' </summary>
        Public Sub SeltevanWS_Get_us_statesAsync(ByVal userState As Object)
            If (Me.onBeginSeltevanWS_Get_us_statesDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_Get_us_statesDelegate = AddressOf Me.OnBeginSeltevanWS_Get_us_states
            End If
            If (Me.onEndSeltevanWS_Get_us_statesDelegate Is Nothing) Then
                Me.onEndSeltevanWS_Get_us_statesDelegate = AddressOf Me.OnEndSeltevanWS_Get_us_states
            End If
            If (Me.onSeltevanWS_Get_us_statesCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_Get_us_statesCompletedDelegate = AddressOf Me.OnSeltevanWS_Get_us_statesCompleted
            End If
            ' This operation takes no arguments, so Nothing is passed in place of the argument
            ' array, and OnBeginSeltevanWS_Get_us_states never reads inValues.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_Get_us_statesDelegate, Nothing, Me.onEndSeltevanWS_Get_us_statesDelegate, Me.onSeltevanWS_Get_us_statesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the world_country array as deserialized from the reply.
        ''' </summary>
        Public Function SeltevanWS_Get_world_countries() As world_country() Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_world_countries
            Return MyBase.Channel.SeltevanWS_Get_world_countries
        End Function
        
        ''' <summary>
        ''' Begin form with no data inputs, only callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_Get_world_countries(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_Get_world_countries
            Return MyBase.Channel.BeginSeltevanWS_Get_world_countries(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the world_country array for the given IAsyncResult, or throws that call's error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As world_country() Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_Get_world_countries
            Return MyBase.Channel.EndSeltevanWS_Get_world_countries(result)
        End Function
        
        ''' <summary>
        ''' Like its us_states counterpart, this ignores inValues entirely.
        ''' </summary>
        Private Function OnBeginSeltevanWS_Get_world_countries(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginSeltevanWS_Get_world_countries(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Results(0) holds the whole world_country array, so Results itself always has length 1
        ''' here.
        ''' </summary>
        Private Function OnEndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As Object()
            Dim retVal() As world_country = Me.EndSeltevanWS_Get_world_countries(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Builds the typed arguments only when SeltevanWS_Get_world_countriesCompleted has a
        ''' subscriber.
        ''' </summary>
        Private Sub OnSeltevanWS_Get_world_countriesCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_Get_world_countriesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_Get_world_countriesCompleted(Me, New SeltevanWS_Get_world_countriesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_Get_world_countriesAsync()
            Me.SeltevanWS_Get_world_countriesAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' First call fills the three delegate fields; later calls reuse them.
        ''' </summary>
        Public Sub SeltevanWS_Get_world_countriesAsync(ByVal userState As Object)
            If (Me.onBeginSeltevanWS_Get_world_countriesDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_Get_world_countriesDelegate = AddressOf Me.OnBeginSeltevanWS_Get_world_countries
            End If
            If (Me.onEndSeltevanWS_Get_world_countriesDelegate Is Nothing) Then
                Me.onEndSeltevanWS_Get_world_countriesDelegate = AddressOf Me.OnEndSeltevanWS_Get_world_countries
            End If
            If (Me.onSeltevanWS_Get_world_countriesCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_Get_world_countriesCompletedDelegate = AddressOf Me.OnSeltevanWS_Get_world_countriesCompleted
            End If
            ' Nothing stands in for the argument array because the operation has no inputs, as
            ' with us_states.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_Get_world_countriesDelegate, Nothing, Me.onEndSeltevanWS_Get_world_countriesDelegate, Me.onSeltevanWS_Get_world_countriesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends both seltevan_key and the Integer registration_id in one request and returns the
        ''' String reply as received.
        ''' </summary>
        Public Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_get_product_registration
            Return MyBase.Channel.SeltevanWS_get_product_registration(seltevan_key, registration_id)
        End Function
        
        ''' <summary>
        ''' The two inputs come before callback and asyncState, in the same order as the blocking
        ''' form.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_get_product_registration
            Return MyBase.Channel.BeginSeltevanWS_get_product_registration(seltevan_key, registration_id, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply, or throws the error, of the Begin call whose IAsyncResult is
        ''' given.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_get_product_registration
            Return MyBase.Channel.EndSeltevanWS_get_product_registration(result)
        End Function
        
        ''' <summary>
        ''' Index 0 is read as a String and index 1 as an Integer, mirroring the array built by the
        ''' Async overload.
        ''' </summary>
        Private Function OnBeginSeltevanWS_get_product_registration(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            ' The Integer was boxed when the array was built, so this CType unboxes it. For
            ' registration_id 42 the array is {seltevan_key, 42}, and 42 arrives here unchanged.
            Dim registration_id As Integer = CType(inValues(1),Integer)
            Return Me.BeginSeltevanWS_get_product_registration(seltevan_key, registration_id, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the String reply at index 0 for InvokeAsync's Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_get_product_registration(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SeltevanWS_get_product_registrationCompleted on the captured context when someone
        ''' is listening.
        ''' </summary>
        Private Sub OnSeltevanWS_get_product_registrationCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_get_product_registrationCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_get_product_registrationCompleted(Me, New SeltevanWS_get_product_registrationCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState; both data arguments go through unchanged.
        ''' </summary>
        Public Sub SeltevanWS_get_product_registrationAsync(ByVal seltevan_key As String, ByVal registration_id As Integer)
            Me.SeltevanWS_get_product_registrationAsync(seltevan_key, registration_id, Nothing)
        End Sub
        
        ''' <summary>
        ''' Delegates are created once per instance before the call is queued.
        ''' </summary>
        Public Sub SeltevanWS_get_product_registrationAsync(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_get_product_registrationDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_get_product_registrationDelegate = AddressOf Me.OnBeginSeltevanWS_get_product_registration
            End If
            If (Me.onEndSeltevanWS_get_product_registrationDelegate Is Nothing) Then
                Me.onEndSeltevanWS_get_product_registrationDelegate = AddressOf Me.OnEndSeltevanWS_get_product_registration
            End If
            If (Me.onSeltevanWS_get_product_registrationCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_get_product_registrationCompletedDelegate = AddressOf Me.OnSeltevanWS_get_product_registrationCompleted
            End If
            ' The order of this array is the contract with
            ' OnBeginSeltevanWS_get_product_registration: index 0 must be seltevan_key and index 1
            ' must be registration_id. Adding or reordering a parameter here without changing that
            ' method shifts the values into the wrong arguments.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_get_product_registrationDelegate, New Object() {seltevan_key, registration_id}, Me.onEndSeltevanWS_get_product_registrationDelegate, Me.onSeltevanWS_get_product_registrationCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns the seltevan_product_registration that the service sends for the given
        ''' seltevan_key, deserialized from the reply.
        ''' </summary>
        Public Function SeltevanWS_placeholder(ByVal seltevan_key As String) As seltevan_product_registration Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_placeholder
            ' Passes seltevan_key through unchanged; a Nothing key is sent as null.
            Return MyBase.Channel.SeltevanWS_placeholder(seltevan_key)
        End Function
        
        ''' <summary>
        ''' Begin form taking the key, then callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_placeholder(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_placeholder
            Return MyBase.Channel.BeginSeltevanWS_placeholder(seltevan_key, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the seltevan_product_registration for the given IAsyncResult, or throws the
        ''' call's error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As seltevan_product_registration Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_placeholder
            Return MyBase.Channel.EndSeltevanWS_placeholder(result)
        End Function
        
        ''' <summary>
        ''' Reads the key back from the single-element array.
        ''' </summary>
        Private Function OnBeginSeltevanWS_placeholder(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_placeholder(seltevan_key, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The seltevan_product_registration reply becomes element 0 of Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As seltevan_product_registration = Me.EndSeltevanWS_placeholder(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Builds typed arguments only when SeltevanWS_placeholderCompleted has a handler.
        ''' </summary>
        Private Sub OnSeltevanWS_placeholderCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_placeholderCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_placeholderCompleted(Me, New SeltevanWS_placeholderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_placeholderAsync(ByVal seltevan_key As String)
            Me.SeltevanWS_placeholderAsync(seltevan_key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy creation of the three delegates as the other operations.
        ''' </summary>
        Public Sub SeltevanWS_placeholderAsync(ByVal seltevan_key As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_placeholderDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_placeholderDelegate = AddressOf Me.OnBeginSeltevanWS_placeholder
            End If
            If (Me.onEndSeltevanWS_placeholderDelegate Is Nothing) Then
                Me.onEndSeltevanWS_placeholderDelegate = AddressOf Me.OnEndSeltevanWS_placeholder
            End If
            If (Me.onSeltevanWS_placeholderCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_placeholderCompletedDelegate = AddressOf Me.OnSeltevanWS_placeholderCompleted
            End If
            ' A single-element array carrying seltevan_key, read back at index 0 by
            ' OnBeginSeltevanWS_placeholder.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_placeholderDelegate, New Object() {seltevan_key}, Me.onEndSeltevanWS_placeholderDelegate, Me.onSeltevanWS_placeholderCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns the MachineProductUsage that the service sends for the given seltevan_key.
        ''' </summary>
        Public Function SeltevanWS_placeholderForMachine(ByVal seltevan_key As String) As MachineProductUsage Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_placeholderForMachine
            ' Passes seltevan_key through unchanged and returns the MachineProductUsage built from
            ' the reply.
            Return MyBase.Channel.SeltevanWS_placeholderForMachine(seltevan_key)
        End Function
        
        ''' <summary>
        ''' Begin form taking the key, then callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_placeholderForMachine(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_placeholderForMachine
            Return MyBase.Channel.BeginSeltevanWS_placeholderForMachine(seltevan_key, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the MachineProductUsage for the given IAsyncResult, or throws the call's error.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As MachineProductUsage Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_placeholderForMachine
            Return MyBase.Channel.EndSeltevanWS_placeholderForMachine(result)
        End Function
        
        ''' <summary>
        ''' Reads the key from index 0, the only slot the Async overload fills.
        ''' </summary>
        Private Function OnBeginSeltevanWS_placeholderForMachine(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_placeholderForMachine(seltevan_key, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the MachineProductUsage reply at index 0 for Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As MachineProductUsage = Me.EndSeltevanWS_placeholderForMachine(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SeltevanWS_placeholderForMachineCompleted through the captured context when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnSeltevanWS_placeholderForMachineCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_placeholderForMachineCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_placeholderForMachineCompleted(Me, New SeltevanWS_placeholderForMachineCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_placeholderForMachineAsync(ByVal seltevan_key As String)
            Me.SeltevanWS_placeholderForMachineAsync(seltevan_key, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fills the three delegate fields on first use before queuing the call.
        ''' </summary>
        Public Sub SeltevanWS_placeholderForMachineAsync(ByVal seltevan_key As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_placeholderForMachineDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_placeholderForMachineDelegate = AddressOf Me.OnBeginSeltevanWS_placeholderForMachine
            End If
            If (Me.onEndSeltevanWS_placeholderForMachineDelegate Is Nothing) Then
                Me.onEndSeltevanWS_placeholderForMachineDelegate = AddressOf Me.OnEndSeltevanWS_placeholderForMachine
            End If
            If (Me.onSeltevanWS_placeholderForMachineCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_placeholderForMachineCompletedDelegate = AddressOf Me.OnSeltevanWS_placeholderForMachineCompleted
            End If
            ' A single-element array carrying seltevan_key, read back at index 0 by
            ' OnBeginSeltevanWS_placeholderForMachine.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_placeholderForMachineDelegate, New Object() {seltevan_key}, Me.onEndSeltevanWS_placeholderForMachineDelegate, Me.onSeltevanWS_placeholderForMachineCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends inreg and product_code together and returns the String reply without interpreting
        ''' it.
        ''' </summary>
        Public Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_register_product
            Return MyBase.Channel.SeltevanWS_register_product(inreg, product_code)
        End Function
        
        ''' <summary>
        ''' Begin form with inreg before product_code, matching the blocking call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_register_product
            Return MyBase.Channel.BeginSeltevanWS_register_product(inreg, product_code, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply, or throws the error, of the matching Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_register_product
            Return MyBase.Channel.EndSeltevanWS_register_product(result)
        End Function
        
        ''' <summary>
        ''' Both values are Strings, so swapping the two reads would pass every cast and send
        ''' product_code in place of inreg without any error.
        ''' </summary>
        Private Function OnBeginSeltevanWS_register_product(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The two reads must stay in the same order as the array built in
            ' SeltevanWS_register_productAsync.
            Dim inreg As String = CType(inValues(0),String)
            Dim product_code As String = CType(inValues(1),String)
            Return Me.BeginSeltevanWS_register_product(inreg, product_code, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The String reply becomes the lone element of Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_register_product(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Builds typed arguments only when SeltevanWS_register_productCompleted has a subscriber.
        ''' </summary>
        Private Sub OnSeltevanWS_register_productCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_register_productCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_register_productCompleted(Me, New SeltevanWS_register_productCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_register_productAsync(ByVal inreg As String, ByVal product_code As String)
            Me.SeltevanWS_register_productAsync(inreg, product_code, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the three delegates on first use and reuses them after that.
        ''' </summary>
        Public Sub SeltevanWS_register_productAsync(ByVal inreg As String, ByVal product_code As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_register_productDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_register_productDelegate = AddressOf Me.OnBeginSeltevanWS_register_product
            End If
            If (Me.onEndSeltevanWS_register_productDelegate Is Nothing) Then
                Me.onEndSeltevanWS_register_productDelegate = AddressOf Me.OnEndSeltevanWS_register_product
            End If
            If (Me.onSeltevanWS_register_productCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_register_productCompletedDelegate = AddressOf Me.OnSeltevanWS_register_productCompleted
            End If
            ' Two-element array: inreg at 0, product_code at 1, read in that order by
            ' OnBeginSeltevanWS_register_product.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_register_productDelegate, New Object() {inreg, product_code}, Me.onEndSeltevanWS_register_productDelegate, Me.onSeltevanWS_register_productCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Same argument shape as SeltevanWS_register_product but sent to a separate operation; the
        ''' String reply is returned unchanged.
        ''' </summary>
        Public Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_deauthorize_product
            Return MyBase.Channel.SeltevanWS_deauthorize_product(inreg, product_code)
        End Function
        
        ''' <summary>
        ''' Begin form with inreg before product_code.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_deauthorize_product
            Return MyBase.Channel.BeginSeltevanWS_deauthorize_product(inreg, product_code, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply, or throws the error, of the matching Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_deauthorize_product
            Return MyBase.Channel.EndSeltevanWS_deauthorize_product(result)
        End Function
        
        ''' <summary>
        ''' Two Strings are read back, inreg then product_code.
        ''' </summary>
        Private Function OnBeginSeltevanWS_deauthorize_product(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The two reads must stay in the same order as the array built in
            ' SeltevanWS_deauthorize_productAsync.
            Dim inreg As String = CType(inValues(0),String)
            Dim product_code As String = CType(inValues(1),String)
            Return Me.BeginSeltevanWS_deauthorize_product(inreg, product_code, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the String reply at index 0.
        ''' </summary>
        Private Function OnEndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_deauthorize_product(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SeltevanWS_deauthorize_productCompleted through the captured context when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnSeltevanWS_deauthorize_productCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_deauthorize_productCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_deauthorize_productCompleted(Me, New SeltevanWS_deauthorize_productCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_deauthorize_productAsync(ByVal inreg As String, ByVal product_code As String)
            Me.SeltevanWS_deauthorize_productAsync(inreg, product_code, Nothing)
        End Sub
        
        ''' <summary>
        ''' Delegates are created once per instance.
        ''' </summary>
        Public Sub SeltevanWS_deauthorize_productAsync(ByVal inreg As String, ByVal product_code As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_deauthorize_productDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_deauthorize_productDelegate = AddressOf Me.OnBeginSeltevanWS_deauthorize_product
            End If
            If (Me.onEndSeltevanWS_deauthorize_productDelegate Is Nothing) Then
                Me.onEndSeltevanWS_deauthorize_productDelegate = AddressOf Me.OnEndSeltevanWS_deauthorize_product
            End If
            If (Me.onSeltevanWS_deauthorize_productCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_deauthorize_productCompletedDelegate = AddressOf Me.OnSeltevanWS_deauthorize_productCompleted
            End If
            ' inreg at index 0 and product_code at index 1, matching the order of the reads in
            ' OnBeginSeltevanWS_deauthorize_product.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_deauthorize_productDelegate, New Object() {inreg, product_code}, Me.onEndSeltevanWS_deauthorize_productDelegate, Me.onSeltevanWS_deauthorize_productCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends inError as a plain String and returns the service's String reply.
        ''' </summary>
        Public Function SeltevanWS_report_error(ByVal inError As String) As String Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_report_error
            Return MyBase.Channel.SeltevanWS_report_error(inError)
        End Function
        
        ''' <summary>
        ''' Begin form taking inError, then callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_report_error(ByVal inError As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_report_error
            Return MyBase.Channel.BeginSeltevanWS_report_error(inError, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply, or throws the error, of the matching Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_report_error
            Return MyBase.Channel.EndSeltevanWS_report_error(result)
        End Function
        
        ''' <summary>
        ''' Unpacks the single String at index 0.
        ''' </summary>
        Private Function OnBeginSeltevanWS_report_error(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inError As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_report_error(inError, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Wraps the String reply at index 0 for Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_report_error(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Builds typed arguments only when SeltevanWS_report_errorCompleted has a handler.
        ''' </summary>
        Private Sub OnSeltevanWS_report_errorCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_report_errorCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_report_errorCompleted(Me, New SeltevanWS_report_errorCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_report_errorAsync(ByVal inError As String)
            Me.SeltevanWS_report_errorAsync(inError, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fills the three delegate fields on first use.
        ''' </summary>
        Public Sub SeltevanWS_report_errorAsync(ByVal inError As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_report_errorDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_report_errorDelegate = AddressOf Me.OnBeginSeltevanWS_report_error
            End If
            If (Me.onEndSeltevanWS_report_errorDelegate Is Nothing) Then
                Me.onEndSeltevanWS_report_errorDelegate = AddressOf Me.OnEndSeltevanWS_report_error
            End If
            If (Me.onSeltevanWS_report_errorCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_report_errorCompletedDelegate = AddressOf Me.OnSeltevanWS_report_errorCompleted
            End If
            ' A single-element array carrying inError, read at index 0 by
            ' OnBeginSeltevanWS_report_error.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_report_errorDelegate, New Object() {inError}, Me.onEndSeltevanWS_report_errorDelegate, Me.onSeltevanWS_report_errorCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes a whole errorTbl object, unlike SeltevanWS_report_error, which takes a string. The
        ''' reply is returned unchanged.
        ''' </summary>
        Public Function SeltevanWS_dummy_error(ByVal inError As errorTbl) As String Implements SeltevanRegistration.ISeltevanRegistration.SeltevanWS_dummy_error
            Return MyBase.Channel.SeltevanWS_dummy_error(inError)
        End Function
        
        ''' <summary>
        ''' Begin form taking an errorTbl, then callback and asyncState.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_dummy_error(ByVal inError As errorTbl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_dummy_error
            Return MyBase.Channel.BeginSeltevanWS_dummy_error(inError, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply, or throws the error, of the matching Begin call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As String Implements SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_dummy_error
            Return MyBase.Channel.EndSeltevanWS_dummy_error(result)
        End Function
        
        ''' <summary>
        ''' Casts index 0 back to errorTbl. SeltevanWS_dummy_errorAsync only accepts that type, so
        ''' the cast sees an errorTbl or Nothing.
        ''' </summary>
        Private Function OnBeginSeltevanWS_dummy_error(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inError As errorTbl = CType(inValues(0),errorTbl)
            Return Me.BeginSeltevanWS_dummy_error(inError, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The String reply becomes the single element of Results.
        ''' </summary>
        Private Function OnEndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_dummy_error(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Raises SeltevanWS_dummy_errorCompleted through the captured context when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnSeltevanWS_dummy_errorCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_dummy_errorCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SeltevanRegistration.ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_dummy_errorCompleted(Me, New SeltevanWS_dummy_errorCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as userState.
        ''' </summary>
        Public Sub SeltevanWS_dummy_errorAsync(ByVal inError As errorTbl)
            Me.SeltevanWS_dummy_errorAsync(inError, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy creation of the three delegates as every other operation, ahead of the
        ''' InvokeAsync call.
        ''' </summary>
        Public Sub SeltevanWS_dummy_errorAsync(ByVal inError As errorTbl, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_dummy_errorDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_dummy_errorDelegate = AddressOf Me.OnBeginSeltevanWS_dummy_error
            End If
            If (Me.onEndSeltevanWS_dummy_errorDelegate Is Nothing) Then
                Me.onEndSeltevanWS_dummy_errorDelegate = AddressOf Me.OnEndSeltevanWS_dummy_error
            End If
            If (Me.onSeltevanWS_dummy_errorCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_dummy_errorCompletedDelegate = AddressOf Me.OnSeltevanWS_dummy_errorCompleted
            End If
            ' The errorTbl reference is stored in the array as passed, not as a snapshot. It is
            ' read at index 0 by OnBeginSeltevanWS_dummy_error.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_dummy_errorDelegate, New Object() {inError}, Me.onEndSeltevanWS_dummy_errorDelegate, Me.onSeltevanWS_dummy_errorCompletedDelegate, userState)
        End Sub
    End Class
End Namespace
