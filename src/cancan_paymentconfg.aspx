<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="cancan_paymentconfg.aspx.vb" Inherits="POSBackOfficeSetting.cancan_paymentconfg" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>Cancan Payment Setting</title></head>
<body>
<form id="form1" runat="server">
<h3><asp:Label ID="lblHeader" runat="server" /></h3>
<asp:HiddenField ID="cancanPayTypeID" runat="server" />
<input type="hidden" id="validate_checker_value" runat="server" />
<a id="A1" runat="server" href="Cancan_configsetting.aspx">Back</a>
<table>
<tr id="tr_name" runat="server">
<td><asp:Label ID="lblPaymentName" runat="server" Text="Payment Name" /></td>
<td><asp:TextBox ID="txtPayTypeName" runat="server" /></td>
</tr>
<tr id="tr_group" runat="server">
<td><asp:Label ID="lblPaymentGateway" runat="server" Text="Payment Gateway" /></td>
<td><asp:TextBox ID="txtPaymentGateway" runat="server" /></td>
</tr>
<tr id="tr_vat" runat="server">
<td><asp:Label ID="lblCurrency" runat="server" Text="Currency" /></td>
<td><asp:TextBox ID="txtCurrency" runat="server" /></td>
</tr>
</table>
<asp:Button ID="cmdSubmit" runat="server" Text="Submit" />
</form>
</body>
</html>
