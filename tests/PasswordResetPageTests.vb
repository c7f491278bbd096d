''' <summary>The administration page through the web server. One class, so that no two tests change the database at once.</summary>
Public Class PasswordResetPageTests

    ''' <summary>
    ''' Maps each span's id to its text, so only spans with plain text inside are read, and two
    ''' spans with the same id would make ToDictionary throw.
    ''' </summary>
    Private Shared Function Labels(ByVal Page As String) As Dictionary(Of String, String)
        Return Regex.Matches(Page, "<span id=""(\w+)"">([^<]*)</span>").Cast(Of Match)().ToDictionary(Function(M) M.Groups(1).Value, Function(M) M.Groups(2).Value)
    End Function

    <Fact>
    Public Sub AdministratorSeesTheStatisticsFromTheDatabase()
        Dim Client As HttpClient = SignedIn("admin")
        Dim Counts() As String = {"UsersLabel", "EnrolledUsers", "PortalUnlocks", "AdminUnlocks", "PortalResets", "AdminResets", "AuditEventsLabel"}
        ' Leaves only the admin and user rows and no audit rows, which gives the first expected
        ' counts of 2 users and 0 for everything else.
        Execute("DELETE FROM Auditing; DELETE FROM Users WHERE UserName NOT IN ('admin', 'user')")

        Dim Page As String = Fetch(Client, "passwordreset.aspx").Content.ReadAsStringAsync().Result
        Assert.Contains("<style type=""text/css"">body { font-family: ", Page)
        Assert.Equal({"2", "0", "0", "0", "0", "0", "0"}, Counts.Select(Function(C) Labels(Page)(C)))

        Execute("INSERT INTO Users (UserName, Enrolled) VALUES (@p0, 1), (@p1, 1), (@p2, 0)", "test-1", "test-2", "test-3")
        Dim MonthStart As New Date(Today.Year, Today.Month, 1)
        For Each Audit In {("Portal Unlock", 1), ("Admin Unlock", 2), ("Portal Reset", 3), ("Admin Reset", 4), ("Enrolment", 1)}
            For I As Integer = 1 To Audit.Item2
                ' Each pass adds one row dated now and one dated a second before this month began,
                ' so only the first row counts toward the monthly totals.
                Execute("INSERT INTO Auditing (Activity, AuditDate) VALUES (@p0, @p1), (@p0, @p2)", Audit.Item1, Date.Now, MonthStart.AddSeconds(-1))
            Next
        Next

        Page = Fetch(Client, "passwordreset.aspx").Content.ReadAsStringAsync().Result
        ' Worked totals: 2 + 3 = 5 users; test-1 and test-2 make 2 enrolled; the monthly counts
        ' are the loop counts 1, 2, 3 and 4; every audit row counts, so 2 × (1+2+3+4+1) = 22.
        Assert.Equal({"5", "2", "1", "2", "3", "4", "22"}, Counts.Select(Function(C) Labels(Page)(C)))
    End Sub

    <Fact>
    Public Sub OthersAreSentToTheErrorPage()
        Execute("DELETE FROM Users WHERE UserName = @p0", "user")
        Dim WithoutRow As HttpResponseMessage = Fetch(SignedIn("user"), "passwordreset.aspx")
        Execute("INSERT INTO Users (UserName, SecurityAdministrator) VALUES (@p0, 0)", "user")
        ' A fresh client starts with no session, so QuerySessionStatus reads the newly inserted
        ' row instead of returning at once because the session already holds the user name.
        Dim Client As HttpClient = SignedIn("user")
        Dim NotAdministrator As HttpResponseMessage = Fetch(Client, "passwordreset.aspx")

        For Each Response In {WithoutRow, NotAdministrator}
            Assert.Equal(HttpStatusCode.Redirect, Response.StatusCode)
            Assert.Equal("/error/nonsecurityadmin.aspx", Response.Headers.Location.OriginalString)
        Next
        Dim ErrorPage As HttpResponseMessage = Fetch(Client, NotAdministrator.Headers.Location.OriginalString)
        Assert.Equal(HttpStatusCode.OK, ErrorPage.StatusCode)
        Assert.Contains("needs a security administrator", ErrorPage.Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub LinksServeTheInstallerAndTheGuide()
        Dim Client As HttpClient = SignedIn("admin")
        Dim Page As String = Fetch(Client, "passwordreset.aspx").Content.ReadAsStringAsync().Result
        For Each Link In {("DownloadButton", "DownloadPortalInstaller"), ("InstallGuideButton", "DownloadInstallGuide")}
            Assert.Matches("id=""" & Link.Item1 & """[^>]* onclick=""" & Link.Item2 & "\(\);""", Page)
            ' Takes the first quoted absolute path in the function's body and fetches it with the
            ' signed-in client, expecting status 200.
            Dim Target As Match = Regex.Match(Page, "function " & Link.Item2 & "\(\) \{[^}]*'(/[^']+)'")
            Assert.True(Target.Success)
            Assert.Equal(HttpStatusCode.OK, Fetch(Client, Target.Groups(1).Value).StatusCode)
        Next
    End Sub

End Class
