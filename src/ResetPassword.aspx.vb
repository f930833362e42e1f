Imports System.Web.UI

Public Partial Class ResetPassword
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs only if the page validators pass; a missing account and a wrong email show the same
    ''' text.
    ''' </summary>
    Protected Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        If Page.IsValid Then
            Try
                Dim user As System.Web.Security.MembershipUser = System.Web.Security.Membership.GetUser(txtUsername.Text)
                If (user Is Nothing) Then
                    lblMessage.Text = "The combination of email address and username was not found."
                    lblMessage.Visible = True
                    Exit Sub
                End If
                ' The match ignores case, and only the entered email is trimmed.
                If (user.Email.ToLower() <> txtEmail.Text.ToLower().Trim()) Then
                    lblMessage.Text = "The combination of email address and username was not found."
                    lblMessage.Visible = True
                    Exit Sub
                End If
                Dim userProvider As Polst.BusinessLogic.UserProvider
                Dim polstUser As Polst.Model.User
                userProvider = New Polst.BusinessLogic.UserProvider
                ' With no application user for the trimmed name, a new one built from the
                ' membership user name is used instead, so the lock check still runs.
                polstUser = If(userProvider.GetUser(txtUsername.Text.Trim), New Polst.Model.User With {.UserName = user.UserName})
                If (polstUser.IsLocked) Then
                    polstUser.UnlockUser()
                End If
                ' The generated password is emailed to the entered address, which already matched
                ' the stored one; the panels switch only after sending succeeds.
                Dim password As String = user.ResetPassword()
                Polst.Model.User.SendUserResetPassword(txtEmail.Text.Trim, password)
                pnlPart1.Visible = False
                pnlPart2.Visible = True

            Catch ex As Exception
                ' Any failure is reported by email and its message is shown to the user.
                Dim err As Polst.BusinessLogic.ErrorHandler = New Polst.BusinessLogic.ErrorHandler()
                err.SendErrorEmail(ex)
                lblMessage.Text = "ERROR: " & ex.Message
                lblMessage.Visible = True
            End Try
        End If

    End Sub

End Class
