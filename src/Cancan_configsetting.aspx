<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="Cancan_configsetting.aspx.vb" Inherits="POSBackOfficeSetting.Cancan_configsetting" %>
<!DOCTYPE html>
<html>
<head id="Head1" runat="server"><title>Cancan Config Setting</title></head>
<body>
<form id="form1" runat="server">
<input type="hidden" id="validate_checker_value" runat="server" />
<a id="A1" runat="server" href="_Default.aspx">Back</a>
<table>
<tr id="tr_name" runat="server">
<td><asp:Label ID="lblPaymentURL" runat="server" Text="Payment URL" /></td>
<td><asp:TextBox ID="txtPaymentURL" runat="server" /></td>
</tr>
<tr id="tr_group" runat="server">
<td><asp:Label ID="lblAPIKey" runat="server" Text="API Key" /></td>
<td><asp:TextBox ID="txtAPIKey" runat="server" /> <asp:Button ID="cmdUpdateConfig" runat="server" Text="Update" /></td>
</tr>
<tr id="tr_vat" runat="server">
<td colspan="2"><span id="spPaymentConfig" runat="server"></span></td>
</tr>
</table>
</form>
</body>
</html>
