' Declares the completion events that callers subscribe to on this service client for reader
' transaction queries, access edits, antipassback changes, login, system parameters and card
' holder import. Events with plain AsyncCompletedEventArgs carry only the error, cancellation flag
' and user state, while the others use operation-specific argument types. Option Strict forbids
' implicit narrowing and late binding across the file.
Option Strict On
Option Explicit On


Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        ''' <summary>
        ''' Each event uses the generic EventHandler(Of T), so a handler's second parameter must
        ''' match the declared argument type exactly.
        ''' </summary>
        Public Event QUARIRIAGetLastCardTransactionsForAReaderCompleted As System.EventHandler(Of QUARIRIAGetLastCardTransactionsForAReaderCompletedEventArgs)
        
        Public Event QUARIRIAGetLastCardTransactionsForAReaderGroupCompleted As System.EventHandler(Of QUARIRIAGetLastCardTransactionsForAReaderGroupCompletedEventArgs)
        
        ''' <summary>
        ''' With AsyncCompletedEventArgs, as on the other plain-typed events below, a handler can
        ''' read Error and Cancelled but receives no returned value through the arguments.
        ''' </summary>
        Public Event QUARIRIASendPCDoorControlAccessCommandCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIAAddExtendedAlarmsCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIAEditReaderGroupCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIAEditFloorGroupCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIAEditAccessCodeCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIARenameCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIASetCardHoldersAntipassbackZoneCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event QUARIRIAGetCurrentAntiPassbackZoneCompleted As System.EventHandler(Of QUARIRIAGetCurrentAntiPassbackZoneCompletedEventArgs)
        
        Public Event QUARIRIASetCardHoldersAntipassbackToNeutralCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        Public Event GetDataCompleted As System.EventHandler(Of GetDataCompletedEventArgs)
        
        Public Event QUARIRIALoginCompleted As System.EventHandler(Of QUARIRIALoginCompletedEventArgs)
        
        Public Event QUARIRIAGetSystemParametersCompleted As System.EventHandler(Of QUARIRIAGetSystemParametersCompletedEventArgs)
        
        ''' <summary>
        ''' The three import events are separate, so a caller following an import must subscribe to
        ''' each one it needs; handling one delivers nothing for the others.
        ''' </summary>
        Public Event QUARIRIAGetImportRecordRequestsCompleted As System.EventHandler(Of QUARIRIAGetImportRecordRequestsCompletedEventArgs)
        
        Public Event QUARIRIAGetImportCardHolderDataStatusCompleted As System.EventHandler(Of QUARIRIAGetImportCardHolderDataStatusCompletedEventArgs)
        
        Public Event QUARIRIAImportCardHolderDataCompleted As System.EventHandler(Of QUARIRIAImportCardHolderDataCompletedEventArgs)
        
    End Class
    
End Namespace
