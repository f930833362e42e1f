Namespace Polst.BusinessLogic
    ''' <summary>
    ''' Sends ex.ToString(), stack trace included, to the address in the AdminEmail app setting.
    ''' </summary>
    Public Class ErrorHandler
        Public Sub SendErrorEmail(ex As Exception)
            Polst.Model.User.SendMail(ConfigurationManager.AppSettings("AdminEmail"), "Error: " & ex.Message, ex.ToString())
        End Sub
    End Class
End Namespace
