Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.ServiceModel


Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        '''<remarks/>
        Public Event QUARIRIAGetAccessGroupsCompleted As System.EventHandler(Of QUARIRIAGetAccessGroupsCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetTimeCodesCompleted As System.EventHandler(Of QUARIRIAGetTimeCodesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetBadgeFormatsCompleted As System.EventHandler(Of QUARIRIAGetBadgeFormatsCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetPersonalDataTitlesCompleted As System.EventHandler(Of QUARIRIAGetPersonalDataTitlesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetDeviceTypesCompleted As System.EventHandler(Of QUARIRIAGetDeviceTypesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetAdminTypesCompleted As System.EventHandler(Of QUARIRIAGetAdminTypesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetCompaniesCompleted As System.EventHandler(Of QUARIRIAGetCompaniesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetCommandTypesCompleted As System.EventHandler(Of QUARIRIAGetCommandTypesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetOutstandingAlarmsCompleted As System.EventHandler(Of QUARIRIAGetOutstandingAlarmsCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetCardHolderInformationCompleted As System.EventHandler(Of QUARIRIAGetCardHolderInformationCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAClearOutstandingAlarmCompleted As System.EventHandler(Of QUARIRIAClearOutstandingAlarmCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetDevicesCompleted As System.EventHandler(Of QUARIRIAGetDevicesCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetCommandsCompleted As System.EventHandler(Of QUARIRIAGetCommandsCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetVersionInformationCompleted As System.EventHandler(Of QUARIRIAGetVersionInformationCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAAddAlarmsCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAAddAlarmsWithCommandLineCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIAGetDeviceAlarmsCompleted As System.EventHandler(Of QUARIRIAGetDeviceAlarmsCompletedEventArgs)
        
        '''<remarks/>
        Public Event QUARIRIASendDeviceCommandCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
    End Class
    
End Namespace
