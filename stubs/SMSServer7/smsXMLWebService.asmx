<%@ WebService Language="VB" Class="SMSServer7.smsXMLWebService" %>
