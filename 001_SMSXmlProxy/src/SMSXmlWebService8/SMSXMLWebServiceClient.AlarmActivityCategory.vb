' Runs the QUARIRIAGetAlarmActivityCategory operation asynchronously and reports its end through
' an event. The Async overloads create begin, end and completed delegates on first use and pass
' them to ClientBase.InvokeAsync. InvokeAsync then calls the completed handler with the results.
' That handler turns the generic completion data into the operation's own event arguments.
Option Strict On
Option Explicit On


Namespace SMSXmlWebService8
    
    Partial Public Class SMSXMLWebServiceClient
        Inherits System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService)
        Implements SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService
        
        Private Sub OnQUARIRIAGetAlarmActivityCategoryCompleted(ByVal state As Object)
            ' With no subscriber, nothing is built or raised, and the results are dropped.
            If (Not (Me.QUARIRIAGetAlarmActivityCategoryCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands the completed callback an InvokeAsyncCompletedEventArgs as its
                ' state.
                Dim e As System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of SMS_Xml_Proxy.SMSXmlWebService8.ISMSXMLWebService).InvokeAsyncCompletedEventArgs)
                RaiseEvent QUARIRIAGetAlarmActivityCategoryCompleted(Me, New QUARIRIAGetAlarmActivityCategoryCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Sub QUARIRIAGetAlarmActivityCategoryAsync()
            ' The completed event will carry Nothing as its UserState.
            Me.QUARIRIAGetAlarmActivityCategoryAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Sub QUARIRIAGetAlarmActivityCategoryAsync(ByVal userState As Object)
            ' Each delegate is created only while its field is Nothing, then reused by later calls
            ' on this client.
            If (Me.onBeginQUARIRIAGetAlarmActivityCategoryDelegate Is Nothing) Then
                Me.onBeginQUARIRIAGetAlarmActivityCategoryDelegate = AddressOf Me.OnBeginQUARIRIAGetAlarmActivityCategory
            End If
            If (Me.onEndQUARIRIAGetAlarmActivityCategoryDelegate Is Nothing) Then
                Me.onEndQUARIRIAGetAlarmActivityCategoryDelegate = AddressOf Me.OnEndQUARIRIAGetAlarmActivityCategory
            End If
            If (Me.onQUARIRIAGetAlarmActivityCategoryCompletedDelegate Is Nothing) Then
                Me.onQUARIRIAGetAlarmActivityCategoryCompletedDelegate = AddressOf Me.OnQUARIRIAGetAlarmActivityCategoryCompleted
            End If
            ' Nothing is passed as the input values, so the begin delegate gets no arguments.
            Me.InvokeAsync(Me.onBeginQUARIRIAGetAlarmActivityCategoryDelegate, Nothing, Me.onEndQUARIRIAGetAlarmActivityCategoryDelegate, Me.onQUARIRIAGetAlarmActivityCategoryCompletedDelegate, userState)
        End Sub
        
    End Class
    
End Namespace
