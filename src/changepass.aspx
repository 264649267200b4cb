<%@ Page Inherits="DrameNia.changepass" %>
<form runat="server">
Current password <asp:TextBox id="txtPassword" TextMode="Password" runat="server"/>
<asp:RequiredFieldValidator id="RequiredFieldValidator1" ControlToValidate="txtPassword" Text="*" runat="server"/><br>
New password <asp:TextBox id="txtNewPass" TextMode="Password" runat="server"/>
<asp:RequiredFieldValidator id="RequiredFieldValidator2" ControlToValidate="txtNewPass" Text="*" runat="server"/><br>
Confirmation <asp:TextBox id="txtConfirm" TextMode="Password" runat="server"/>
<asp:RequiredFieldValidator id="RequiredFieldValidator3" ControlToValidate="txtConfirm" Text="*" runat="server"/>
<asp:CompareValidator id="CompareValidator1" ControlToValidate="txtConfirm" ControlToCompare="txtNewPass" Text="*" runat="server"/><br>
<asp:Button id="butSubmit" Text="Change" runat="server"/>
<asp:Literal id="litMessage" runat="server"/>
</form>
