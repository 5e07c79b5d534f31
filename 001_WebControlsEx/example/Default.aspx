<%@ Page Language="C#" %>
<%@ Register Assembly="WebControlsEx" Namespace="WebControlsEx" TagPrefix="ex" %>
<!DOCTYPE html>
<html>
<head><title>BackLink example</title></head>
<body>
  <form id="form1" runat="server">
    <p>You came from: <%= Server.HtmlEncode(Convert.ToString(Request.UrlReferrer)) %></p>
    <ex:BackLink ID="BackLink1" runat="server" />
  </form>
</body>
</html>
