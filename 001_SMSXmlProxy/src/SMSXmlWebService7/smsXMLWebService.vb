' Talks to the older service over SOAP through SoapHttpClientProtocol. AddUserCredentials sets the
' endpoint URL and network credentials. Each operation method passes its arguments to Invoke,
' which serializes them, posts the request and returns the reply values as an object array.
' AddUserCredentials has to run before any operation, since nothing in this class sets Url. The
' device-status call also has an event-based form whose result comes back through
' QUARIRIAGetDeviceStatusCompleted.
Imports System.Web.Services
Imports System.Web.Services.Description
Imports System.Web.Services.Protocols

Namespace SMSXmlWebService7

    ''' <summary>
    ''' Client of the access-control server's older SMS XML web service (ASMX, document/literal,
    ''' namespace http://QUARIRIA.com). Holds the calls SMSXmlProxy makes.
    ''' </summary>
    <WebServiceBinding(Name:="smsXMLWebServiceSoap", [Namespace]:="http://QUARIRIA.com")> _
    Public Class smsXMLWebService
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' Built on the first async call and reused by every later one.
        ''' </summary>
        Private QUARIRIAGetDeviceStatusOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' RaiseEvent does nothing without a handler, so an async result or error is then lost.
        ''' </summary>
        Public Event QUARIRIAGetDeviceStatusCompleted As QUARIRIAGetDeviceStatusCompletedEventHandler

        ''' <summary>
        ''' Points the client at the server's .asmx URL; the user and password answer the
        ''' server's HTTP authentication challenge.
        ''' </summary>
        Public Sub AddUserCredentials(ByVal Server As String, ByVal Username As String, ByVal Password As String)
            Me.Url = Server
            ' Calling again replaces both URL and credentials for later calls on this instance.
            Me.Credentials = New System.Net.NetworkCredential(Username, Password)
        End Sub

        ''' <summary>
        ''' In wrapped document style, the request is an element named after the operation, with one
        ''' child per parameter named after the .NET parameter. Renaming a parameter therefore
        ''' changes the XML the server sees.
        ''' </summary>
        <SoapDocumentMethod("http://QUARIRIA.com/QUARIRIALogin", RequestNamespace:="http://QUARIRIA.com", ResponseNamespace:="http://QUARIRIA.com", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function QUARIRIALogin() As Boolean
            ' Invoke looks up this method's SOAP attributes by the name passed, so the string must
            ' equal the method name. New Object(-1) {} is an empty argument array, and element 0
            ' of the result is the return value.
            Return CType(Me.Invoke("QUARIRIALogin", New Object(-1) {})(0), Boolean)
        End Function

        <SoapDocumentMethod("http://QUARIRIA.com/QUARIRIAGetSystemParameters", RequestNamespace:="http://QUARIRIA.com", ResponseNamespace:="http://QUARIRIA.com", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function QUARIRIAGetSystemParameters() As XML_SystemParameters
            Return CType(Me.Invoke("QUARIRIAGetSystemParameters", New Object(-1) {})(0), XML_SystemParameters)
        End Function

        <SoapDocumentMethod("http://QUARIRIA.com/QUARIRIASendDeviceCommand", RequestNamespace:="http://QUARIRIA.com", ResponseNamespace:="http://QUARIRIA.com", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Sub QUARIRIASendDeviceCommand(ByVal SendCommandRequest() As XML_SendDeviceCommandRequest)
            ' The Sub discards Invoke's result, but a server fault still throws SoapException
            ' here.
            Me.Invoke("QUARIRIASendDeviceCommand", New Object() {SendCommandRequest})
        End Sub

        <SoapDocumentMethod("http://QUARIRIA.com/QUARIRIAClearOutstandingAlarm", RequestNamespace:="http://QUARIRIA.com", ResponseNamespace:="http://QUARIRIA.com", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function QUARIRIAClearOutstandingAlarm(ByVal AlarmClearRequest() As XML_AlarmClearRequest) As XML_AlarmStatus()
            Return CType(Me.Invoke("QUARIRIAClearOutstandingAlarm", New Object() {AlarmClearRequest})(0), XML_AlarmStatus())
        End Function

        <SoapDocumentMethod("http://QUARIRIA.com/QUARIRIAGetDeviceStatus", RequestNamespace:="http://QUARIRIA.com", ResponseNamespace:="http://QUARIRIA.com", Use:=SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function QUARIRIAGetDeviceStatus(ByVal DeviceStatusRequest() As XML_DeviceRequest) As XML_DeviceStatus()
            ' The array goes out as one DeviceStatusRequest element with an XML_DeviceRequest
            ' child per item.
            Return CType(Me.Invoke("QUARIRIAGetDeviceStatus", New Object() {DeviceStatusRequest})(0), XML_DeviceStatus())
        End Function

        ''' <summary>
        ''' Starts the call on a worker and raises QUARIRIAGetDeviceStatusCompleted with userState.
        ''' </summary>
        Public Sub QUARIRIAGetDeviceStatusAsync(ByVal DeviceStatusRequest() As XML_DeviceRequest, ByVal userState As Object)
            If (Me.QUARIRIAGetDeviceStatusOperationCompleted Is Nothing) Then
                Me.QUARIRIAGetDeviceStatusOperationCompleted = AddressOf Me.OnQUARIRIAGetDeviceStatusOperationCompleted
            End If
            ' InvokeAsync returns at once and reports failures through Error in the completed
            ' event rather than throwing. A second call with the same non-Nothing userState while
            ' the first is still running throws, so each outstanding call needs its own state
            ' object.
            Me.InvokeAsync("QUARIRIAGetDeviceStatus", New Object() {DeviceStatusRequest}, Me.QUARIRIAGetDeviceStatusOperationCompleted, userState)
        End Sub

        Private Sub OnQUARIRIAGetDeviceStatusOperationCompleted(ByVal arg As Object)
            Dim invokeArgs As InvokeCompletedEventArgs = CType(arg, InvokeCompletedEventArgs)
            ' Results is the array Invoke would have returned, so the status array sits at element
            ' 0. AsyncOperationManager raises this on the context captured when InvokeAsync ran.
            RaiseEvent QUARIRIAGetDeviceStatusCompleted(Me, New QUARIRIAGetDeviceStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub

    End Class

End Namespace
