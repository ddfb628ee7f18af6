<%@ WebService Language="VB" Class="SMS_Xml_Proxy.SMSXmlProxy" %>
