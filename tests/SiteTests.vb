''' <summary>
''' Drives the running site over HTTP through one HttpClient whose cookie container keeps a sign-in
''' for later requests in the same test. Post first fetches the page and gathers its hidden fields,
''' HTML-decoded. It then overrides them with the name/value pairs given, posts the form back and
''' returns the reply's HTML. Reset mails are read from the pickup folder: the constructor, which
''' xUnit runs before each test, empties it, and Mail requires exactly one file there.
''' ResetAndSignIn checks the mail's To line, takes the text after "password is:" and signs in with
''' it. The tests rely on seeded users and on three wrong passwords locking dan.
''' </summary>
Public Class SiteTests
    Private Const Site = "http://127.0.0.1:8085/"
    Private Const MailFolder = "/tmp/polst-mail"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})

    Public Sub New()
        Array.ForEach(Directory.GetFiles(MailFolder), AddressOf File.Delete)
    End Sub

    Private Function Post(page As String, ParamArray fields() As String) As String
        Dim form = Regex.Matches(client.GetStringAsync(Site & page).Result, "type=""hidden"" name=""(\w+)"" id=""\w+"" value=""([^""]*)""").Cast(Of Match).ToDictionary(Function(m) m.Groups(1).Value, Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
        For i = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Return client.PostAsync(Site & page, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Function SignIn(user As String, password As String) As String
        Return Post("Default.aspx", "Login1$UserName", user, "Login1$Password", password, "Login1$LoginButton", "Log In")
    End Function

    Private Function Reset(user As String, email As String) As String
        Return Post("ResetPassword.aspx", "txtUsername", user, "txtEmail", email, "btnSubmit", "Submit")
    End Function

    Private Function Mail() As String
        Return File.ReadAllText(Directory.GetFiles(MailFolder).Single())
    End Function

    Private Function ResetAndSignIn(user As String) As String
        Assert.Contains("has been mailed", Reset(user, user.ToUpper() & "@example.com"))
        Assert.Contains("To: " & user.ToUpper(), Mail())
        Return SignIn(user, Regex.Match(Mail(), "password is: (\S+)").Groups(1).Value)
    End Function

    <Fact>
    Public Sub SignInSendsUserToSearch()
        Assert.Contains("Login1$UserName", client.GetStringAsync(Site & "Apps/Search/SearchRegistrants.aspx").Result)
        Assert.Contains("<span>ann</span>", SignIn("ann", "secret"))
    End Sub

    <Fact>
    Public Sub AccessLevelTwoIsRefused()
        Assert.Contains("does not have access to E-Polst", SignIn("bob", "secret"))
        Assert.Contains("Login1$UserName", client.GetStringAsync(Site & "Apps/Search/SearchRegistrants.aspx").Result)
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsMessage()
        Assert.Contains("not successful", SignIn("ann", "wrong"))
    End Sub

    <Fact>
    Public Sub ResetMailsPasswordThatSignsIn()
        Assert.Contains("<span>cal</span>", ResetAndSignIn("cal"))
    End Sub

    <Fact>
    Public Sub ResetUnlocksLockedUser()
        For i = 1 To 3
            SignIn("dan", "wrong")
        Next
        Assert.Contains("not successful", SignIn("dan", "secret"))
        Assert.Contains("<span>dan</span>", ResetAndSignIn("dan"))
    End Sub

    <Fact>
    Public Sub WrongAddressIsNotFound()
        Assert.Contains("was not found", Reset("ann", "bob@example.com"))
        Assert.Empty(Directory.GetFiles(MailFolder))
    End Sub

    <Fact>
    Public Sub EmptyOrMalformedFieldSendsNothing()
        Assert.DoesNotContain("was not found", Reset("", "ann@example.com"))
        Assert.DoesNotContain("was not found", Reset("ann", "ann.example.com"))
    End Sub

    <Fact>
    Public Sub UserWithNoPolstRecordIsResetButRefused()
        Assert.Contains("does not have access to E-Polst", ResetAndSignIn("eve"))
    End Sub
End Class
