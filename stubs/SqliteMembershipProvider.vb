' Stand-in for SqlMembershipProvider's SQL Server tables: the Memberships table of the site's SQLite database, passwords as SHA-256 hex.
Imports System.Security.Cryptography
Imports Polst.BusinessLogic.UserProvider

Public Class SqliteMembershipProvider
    Inherits SqlMembershipProvider

    Public Overrides Function ValidateUser(username As String, password As String) As Boolean
        Dim rows = Query("SELECT Password FROM Memberships WHERE UserName = @p0 AND IsLockedOut = 0", username).Rows
        If rows.Count = 0 Then Return False
        If rows(0)("Password") = Hash(password) Then
            Query("UPDATE Memberships SET FailedAttempts = 0 WHERE UserName = @p0", username)
            Return True
        End If
        Query("UPDATE Memberships SET FailedAttempts = FailedAttempts + 1, IsLockedOut = FailedAttempts + 1 >= @p1 WHERE UserName = @p0", username, MaxInvalidPasswordAttempts)
        Return False
    End Function

    ''' <summary>
    ''' userIsOnline is ignored and every date is Now, unlike SqlMembershipProvider, which reads
    ''' stored dates and can update last activity.
    ''' </summary>
    Public Overrides Function GetUser(username As String, userIsOnline As Boolean) As MembershipUser
        Dim rows = Query("SELECT UserName, Email, IsLockedOut FROM Memberships WHERE UserName = @p0", username).Rows
        If rows.Count = 0 Then Return Nothing
        Return New MembershipUser(Name, rows(0)("UserName"), Nothing, rows(0)("Email"), Nothing, Nothing, True, rows(0)("IsLockedOut") <> 0, Now, Now, Now, Now, Now)
    End Function

    ''' <summary>
    ''' answer is ignored here, unlike SqlMembershipProvider, which checks it when
    ''' RequiresQuestionAndAnswer is set.
    ''' </summary>
    Public Overrides Function ResetPassword(username As String, answer As String) As String
        Dim password As String
        Do
            password = Membership.GeneratePassword(MinRequiredPasswordLength, MinRequiredNonAlphanumericCharacters)
        Loop While password.IndexOfAny("<&".ToCharArray()) >= 0
        If Query("UPDATE Memberships SET Password = @p1 WHERE UserName = @p0 AND IsLockedOut = 0; SELECT changes()", username, Hash(password)).Rows(0)(0) = 0 Then
            Throw New MembershipPasswordException("The user is locked out or unknown.")
        End If
        Return password
    End Function

    Public Overrides Function UnlockUser(userName As String) As Boolean
        Return Query("UPDATE Memberships SET FailedAttempts = 0, IsLockedOut = 0 WHERE UserName = @p0; SELECT changes()", userName).Rows(0)(0) > 0
    End Function

    Private Shared Function Hash(password As String) As String
        Using sha = SHA256.Create()
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(password))).Replace("-", "").ToLower()
        End Using
    End Function
End Class
