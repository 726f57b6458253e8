<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="_Default.aspx.vb" Inherits="POSBackOfficeSetting._Default" %>
<!DOCTYPE html>
<html>
<head><title>Back Office Setting</title></head>
<body>
<form id="form1" runat="server">
<a href="Cancan_configsetting.aspx">Cancan Config Setting</a><br />
<a href="price_setup_products.aspx">Price Setup Products</a>
</form>
</body>
</html>
