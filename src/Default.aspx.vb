Imports System.Web.UI

Partial Class _Default
    Inherits System.Web.UI.Page
    Protected Sub Login1_LoggedIn(sender As Object, e As System.EventArgs) Handles Login1.LoggedIn
        Response.Redirect("~/Apps/Search/SearchRegistrants.aspx")
    End Sub

    ''' <summary>
    ''' Looks up the trimmed name in the application's own user store first; an unknown user or an
    ''' access level other than 1 or 3 (for example 2) cancels the login and shows the no-access
    ''' text.
    ''' </summary>
    Protected Sub Login1_LoggingIn(sender As Object, e As System.Web.UI.WebControls.LoginCancelEventArgs) Handles Login1.LoggingIn

        Dim userProvider As Polst.BusinessLogic.UserProvider = New Polst.BusinessLogic.UserProvider
        Dim user As Polst.Model.User = userProvider.GetUser(Login1.UserName.Trim)
        If (IsNothing(user) OrElse (user.AccessLevel <> 3 AndAlso user.AccessLevel <> 1)) Then
            e.Cancel = True
            lblMsg.Text = "Your account does not have access to E-Polst"
            lblMsg.Visible = True
            Exit Sub
        End If
        ' Validation and the cookie use the untrimmed name; the redirect ends the request, so the
        ' cancel below is reached only on failure.
        If System.Web.Security.Membership.ValidateUser(Login1.UserName, Login1.Password) Then
            System.Web.Security.FormsAuthentication.SetAuthCookie(Login1.UserName, False)
            Response.Redirect("~/Apps/Search/SearchRegistrants.aspx")
        Else
            lblMsg.Visible = True
        End If


        e.Cancel = True

    End Sub
End Class
