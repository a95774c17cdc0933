Option Strict On
Option Explicit On

Imports System

Namespace SeltevanRegistration

    ''' <summary>
    ''' Service contract of the registration web service. Every operation has a blocking form and a
    ''' Begin/End pair; SeltevanRegistrationClient implements both through one channel.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SeltevanRegistration.ISeltevanRegistration")>  _
    Public Interface ISeltevanRegistration

        ''' <summary>
        ''' The blocking form sends one string and waits for one string back. The reply is matched
        ''' to the request by ReplyAction, which here, as in every operation of this contract, is
        ''' the Action with "Response" appended; both values must match the service exactly or the
        ''' call fails.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/test_wcf_service", ReplyAction:="http://tempuri.org/ISeltevanRegistration/test_wcf_serviceResponse")>  _
        Function test_wcf_service(ByVal value As String) As String

        ''' <summary>
        ''' AsyncPattern marks this as the Begin half of the asynchronous pair. It repeats the
        ''' blocking form's Action and ReplyAction, so both forms reach the same service operation.
        ''' The callback runs when the reply arrives, and asyncState comes back unchanged as the
        ''' AsyncState of the returned IAsyncResult.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/test_wcf_service", ReplyAction:="http://tempuri.org/ISeltevanRegistration/test_wcf_serviceResponse")>  _
        Function Begintest_wcf_service(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' Carries no attribute of its own, because WCF pairs it with its Begin method by the End
        ''' prefix and the shared operation name. It must get the IAsyncResult that
        ''' Begintest_wcf_service returned. It blocks until the reply is in, then returns the reply
        ''' string or throws the fault or communication error the call raised.
        ''' </summary>
        Function Endtest_wcf_service(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Same shape as test_wcf_service, one string in and one string out, under its own Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/getLatestVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getLatestVersionResponse")>  _
        Function getLatestVersion(ByVal value As String) As String

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/getLatestVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getLatestVersionResponse")>  _
        Function BegingetLatestVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' Like every End method in this contract, call it once for each Begin call; its return
        ''' type is the blocking form's.
        ''' </summary>
        Function EndgetLatestVersion(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' A third string-in, string-out operation. The three are told apart on the wire only by
        ''' their Action values, since their signatures are identical.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersionResponse")>  _
        Function getMachineExpirationDateAndVersion(ByVal value As String) As String

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersionResponse")>  _
        Function BegingetMachineExpirationDateAndVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Takes and returns CompositeType, not strings. The argument is serialized into the
        ''' request, and the result is a new instance built from the reply, so nothing the service
        ''' does changes the object passed in.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType

        ''' <summary>
        ''' The object is serialized when Begin is called, so changes made to it afterwards are not
        ''' sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContractResponse")>  _
        Function BeginGetDataUsingDataContract(ByVal composite As CompositeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As CompositeType

        ''' <summary>
        ''' Takes no arguments and returns an array built from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_states", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_statesResponse")>  _
        Function SeltevanWS_Get_us_states() As us_state()

        ''' <summary>
        ''' With no operation parameters, the Begin form has only the callback and asyncState.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_states", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_statesResponse")>  _
        Function BeginSeltevanWS_Get_us_states(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As us_state()

        ''' <summary>
        ''' Same shape as SeltevanWS_Get_us_states: no arguments, an array back, with world_country
        ''' as the element type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countries", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countriesResponse")>  _
        Function SeltevanWS_Get_world_countries() As world_country()

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countries", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countriesResponse")>  _
        Function BeginSeltevanWS_Get_world_countries(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As world_country()

        ''' <summary>
        ''' Both parameters travel in one request as elements named after the parameters, so
        ''' renaming either one changes the message the service expects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registration", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registrationResponse")>  _
        Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String

        ''' <summary>
        ''' The operation's own parameters come first, then callback and asyncState. WCF requires
        ''' this order for the Begin half of the pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registration", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registrationResponse")>  _
        Function BeginSeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Sends one key string and gets back a seltevan_product_registration object deserialized
        ''' from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholder", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderResponse")>  _
        Function SeltevanWS_placeholder(ByVal seltevan_key As String) As seltevan_product_registration

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholder", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderResponse")>  _
        Function BeginSeltevanWS_placeholder(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As seltevan_product_registration

        ''' <summary>
        ''' Takes the same single key string as SeltevanWS_placeholder but is a separate operation
        ''' with its own Action, and it returns MachineProductUsage.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachine", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachineResponse")>  _
        Function SeltevanWS_placeholderForMachine(ByVal seltevan_key As String) As MachineProductUsage

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachine", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachineResponse")>  _
        Function BeginSeltevanWS_placeholderForMachine(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As MachineProductUsage

        ''' <summary>
        ''' Two strings in, one string out. The parameter names inreg and product_code are part of
        ''' the message, as in the other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_productResponse")>  _
        Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String

        ''' <summary>
        ''' The Begin form keeps the two strings in the same order as the blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_productResponse")>  _
        Function BeginSeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Has exactly the same parameter list and return type as SeltevanWS_register_product. Only
        ''' the Action separates the two, so copying the wrong Action here would silently call the
        ''' other operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_productResponse")>  _
        Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_productResponse")>  _
        Function BeginSeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Sends the error as a single string and returns the service's string reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_errorResponse")>  _
        Function SeltevanWS_report_error(ByVal inError As String) As String

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_errorResponse")>  _
        Function BeginSeltevanWS_report_error(ByVal inError As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        Function EndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As String

        ''' <summary>
        ''' Takes an errorTbl object where SeltevanWS_report_error takes a string; both reply with a
        ''' string. The object is serialized into the request like CompositeType above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_errorResponse")>  _
        Function SeltevanWS_dummy_error(ByVal inError As errorTbl) As String

        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=True, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_errorResponse")>  _
        Function BeginSeltevanWS_dummy_error(ByVal inError As errorTbl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult

        ''' <summary>
        ''' Ends the last pair. As with the other End methods, it throws if the asynchronous call
        ''' failed, so callers of the asynchronous form must catch errors here rather than in Begin.
        ''' </summary>
        Function EndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As String
    End Interface

End Namespace
