<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="price_setup_products.aspx.vb" Inherits="POSBackOfficeSetting.price_setup_products" %>
<!DOCTYPE html>
<html>
<head><title>Price Setup Products</title></head>
<body>
<form id="form1" runat="server">
</form>
</body>
</html>
