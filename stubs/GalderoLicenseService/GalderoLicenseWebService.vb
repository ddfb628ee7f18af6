' STAND-IN for the vendor's licence web service (GalderoLicenseWebService.asmx), which 004 Register
' asks for trial serials and activation codes. It always refuses: it issues no serial and no
' activation code.
Imports System.Web.Services

<WebService(Namespace:="http://tempuri.org/"), WebServiceBinding(Name:="GalderoLicenseWebServiceSoap")>
Public Class GalderoLicenseWebService
    Inherits WebService

    ''' <summary>An empty serial: no trial is issued.</summary>
    <WebMethod()>
    Public Function GetTrialSerialNumber(ProductName As String) As String
        Return ""
    End Function

    <WebMethod()>
    Public Function GetActivationCode(Request As GetActivationCodeRequest) As GetActivationCodeResponse
        Return New GetActivationCodeResponse With {.Success = False,
            .Result = "Activation refused for serial " & Request.SerialNumber & ": this licence service issues no activation codes."}
    End Function
End Class

Public Class GetActivationCodeRequest
    Public SerialNumber As String
End Class

Public Class GetActivationCodeResponse
    Public Success As Boolean
    Public Result As String
End Class
