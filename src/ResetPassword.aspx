<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="ResetPassword.aspx.vb" Inherits="ResetPassword" %>
<form id="form1" runat="server">
<asp:ScriptManager ID="scm1" runat="server" />
<asp:Panel ID="pnlPart1" runat="server">
User name: <asp:TextBox ID="txtUsername" runat="server" />
<asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="txtUsername" Text="Required" /><br />
E-mail: <asp:TextBox ID="txtEmail" runat="server" />
<asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="txtEmail" Text="Required" />
<asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="txtEmail" ValidationExpression="[^@\s]+@[^@\s]+\.\w+" Text="Invalid" /><br />
<asp:Label ID="lblMessage" runat="server" Visible="false" /><br />
<asp:Button ID="btnSubmit" runat="server" Text="Submit" />
<asp:Button ID="btnCancel" runat="server" Text="Cancel" CausesValidation="false" OnClientClick="frameElement.style.display='none';return false" />
</asp:Panel>
<asp:Panel ID="pnlPart2" runat="server" Visible="false">
A new password has been mailed to you.
<asp:Button ID="btnClose" runat="server" Text="Close" OnClientClick="frameElement.style.display='none';return false" />
</asp:Panel>
</form>
