<%@ Page Language="vb" %>
Stand-in for the registrant search, which this part does not hold.
Signed in as <asp:LoginName runat="server" />
