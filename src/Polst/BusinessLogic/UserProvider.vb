Imports System.Data.Common

Namespace Polst.BusinessLogic
    Public Class UserProvider
        ''' <summary>
        ''' Returns Nothing when no Users row matches the name. Otherwise it builds the User from
        ''' the first row returned only.
        ''' </summary>
        Public Function GetUser(userName As String) As Polst.Model.User
            Dim rows = Query("SELECT UserName, AccessLevel FROM Users WHERE UserName = @p0", userName).Rows
            If rows.Count = 0 Then Return Nothing
            Return New Polst.Model.User With {.UserName = rows(0)("UserName"), .AccessLevel = rows(0)("AccessLevel")}
        End Function

        Friend Shared Function Query(sql As String, ParamArray values() As Object) As DataTable
            Dim settings = ConfigurationManager.ConnectionStrings("Polst")
            Using connection = DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
                connection.ConnectionString = settings.ConnectionString
                connection.Open()
                Dim command = connection.CreateCommand()
                command.CommandText = sql
                For i = 0 To values.Length - 1
                    Dim parameter = command.CreateParameter()
                    parameter.ParameterName = "@p" & i
                    parameter.Value = values(i)
                    command.Parameters.Add(parameter)
                Next
                Dim table As New DataTable
                ' The reader is loaded into the DataTable before the Using block closes the
                ' connection, so callers can read the rows afterwards.
                table.Load(command.ExecuteReader())
                Return table
            End Using
        End Function
    End Class
End Namespace
