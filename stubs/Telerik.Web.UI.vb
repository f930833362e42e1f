' Stand-in for Telerik.Web.UI, which no registry serves: a RadWindow is a frame over the page that its opener element shows.
Namespace Telerik.Web.UI
    Public Class RadWindowManager
        Inherits System.Web.UI.Control
    End Class

    Public Class RadWindow
        Inherits System.Web.UI.Control
        Public Property NavigateUrl As String
        Public Property OpenerElementID As String

        Protected Overrides Sub Render(writer As System.Web.UI.HtmlTextWriter)
            writer.Write("<iframe id=""{0}"" src=""{1}"" style=""display:none;position:fixed;top:20%;background:#fff""></iframe><script>{2}.onclick=function(){{{0}.style.display='block'}}</script>", ClientID, ResolveUrl(NavigateUrl), OpenerElementID)
        End Sub
    End Class
End Namespace
