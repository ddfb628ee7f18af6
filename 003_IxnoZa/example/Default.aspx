<%@ Page Language="C#" Inherits="IxnoZaExample.DefaultPage" %>
<!DOCTYPE html>
<html>
<head><title>IxnoZa controls</title></head>
<body>
<form id="Form" runat="server"></form>
</body>
</html>
