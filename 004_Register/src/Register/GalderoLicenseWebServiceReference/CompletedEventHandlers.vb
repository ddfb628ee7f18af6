' Declares one completion-callback delegate per license web service operation, each passing the
' sender as Object and an event-args object typed for that operation. With Option Strict Off,
' implicit narrowing conversions and late binding compile in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Register.GalderoLicenseWebServiceReference
    
    ''' <summary>
    ''' Every delegate below has this same two-parameter form, so one handler style works for all
    ''' six operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GenerateSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateSerialNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GetActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetActivationCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GetProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GetProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GetTrialSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GetTrialSerialNumberCompletedEventArgs)
    
    ''' <summary>
    ''' Under Visual Basic relaxed delegate conversion, a handler may declare a wider type for e,
    ''' such as Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1085.0")>  _
    Public Delegate Sub GetTrialSerialNumbersCompletedEventHandler(ByVal sender As Object, ByVal e As GetTrialSerialNumbersCompletedEventArgs)
    
End Namespace
