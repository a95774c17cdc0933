' Stand-in for the registration (licence) web service. It hosts the service contract on this
' machine and refuses every call with a fault saying the key is not valid: it never answers with
' a registration, an expiry date or a list. Start: mono LicenseServer.exe [address]
Imports System.ServiceModel

''' <summary>
''' The operations the client calls, in their blocking form, with the client's names and actions.
''' </summary>
<ServiceContract(Name:="ISeltevanRegistration", [Namespace]:="http://tempuri.org/")>
Public Interface IRefusingRegistration
    <OperationContract(Action:="*", ReplyAction:="*")>
    Function Refuse(ByVal request As Channels.Message) As Channels.Message
End Interface

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, AddressFilterMode:=AddressFilterMode.Any)>
Public Class LicenseServer
    Implements IRefusingRegistration

    ''' <summary>Every request, whatever its operation, gets the same refusal.</summary>
    Public Function Refuse(ByVal request As Channels.Message) As Channels.Message Implements IRefusingRegistration.Refuse
        Console.WriteLine("Refused: " & request.Headers.Action)
        Dim fault As Channels.MessageFault = Channels.MessageFault.CreateFault(New FaultCode("Sender"), "The key is not valid.")
        Return Channels.Message.CreateMessage(request.Version, fault, request.Headers.Action & "Response")
    End Function

    Public Shared Sub Main(ByVal args() As String)
        Dim address As String = If(args.Length > 0, args(0), "http://127.0.0.1:8731/SeltevanRegistration")
        Using host As New ServiceHost(New LicenseServer(), New Uri(address))
            host.AddServiceEndpoint(GetType(IRefusingRegistration), New BasicHttpBinding(), "")
            host.Open()
            Console.WriteLine("Licence-server stand-in refusing every call at " & address)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Class
