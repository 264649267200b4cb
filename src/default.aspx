<%@ Page Inherits="DrameNia._default" %>
<form runat="server">
Login <asp:TextBox id="txtLoginID" runat="server"/>
<asp:Button id="butLogin" Text="Sign in" runat="server"/>
</form>
