Imports System.Net.Mail

Namespace Polst.Model
    Public Class User
        Public Property UserName As String
        Public Property AccessLevel As Integer

        ''' <summary>
        ''' Asks the membership provider on every read instead of holding a stored flag. For a name
        ''' the provider does not know, Membership.GetUser gives Nothing and this throws
        ''' NullReferenceException.
        ''' </summary>
        Public ReadOnly Property IsLocked As Boolean
            Get
                Return Membership.GetUser(UserName).IsLockedOut
            End Get
        End Property

        Public Sub UnlockUser()
            Membership.GetUser(UserName).UnlockUser()
        End Sub

        ''' <summary>
        ''' The new password travels in plain text in the mail body.
        ''' </summary>
        Public Shared Sub SendUserResetPassword(email As String, password As String)
            SendMail(email, "Your new password", "Your new password is: " & password)
        End Sub

        Friend Shared Sub SendMail(address As String, subject As String, body As String)
            Dim message As New MailMessage() With {.Subject = subject, .Body = body}
            message.To.Add(address)
            ' Delivery comes from the system.net/mailSettings/smtp section. When that section
            ' names a pickup directory, each message is written there as a file instead of being
            ' sent, and that folder is what the site tests read.
            Dim settings As Net.Configuration.SmtpSection = ConfigurationManager.GetSection("system.net/mailSettings/smtp")
            Using client As New SmtpClient() With {.DeliveryMethod = settings.DeliveryMethod, .PickupDirectoryLocation = settings.SpecifiedPickupDirectory.PickupDirectoryLocation}
                client.Send(message)
            End Using
        End Sub
    End Class
End Namespace
