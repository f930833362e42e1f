<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="_Default" %>
<%@ Register Assembly="App" Namespace="Telerik.Web.UI" TagPrefix="telerik" %>
<form id="form1" runat="server">
<asp:ScriptManager ID="scm1" runat="server" />
<asp:Image ID="imgLogin" runat="server" ImageUrl="~/Images/login.png" />
<asp:Login ID="Login1" runat="server" />
<asp:Label ID="lblMsg" runat="server" Visible="false" Text="Your login attempt was not successful." />
<a id="lnkResetPassword" href="#">Forgot your password?</a>
<telerik:RadWindowManager ID="RadWindowManager1" runat="server">
<telerik:RadWindow ID="rwResetPassword" runat="server" NavigateUrl="~/ResetPassword.aspx" OpenerElementID="lnkResetPassword" />
</telerik:RadWindowManager>
</form>
