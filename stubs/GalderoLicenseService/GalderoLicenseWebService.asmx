<%@ WebService Class="GalderoLicenseService.GalderoLicenseWebService" %>
