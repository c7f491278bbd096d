Namespace Passwordstate

    ''' <summary>The portal's session, styling and statistics queries, against its MariaDB database.</summary>
    Public Module Common

        Private Function OpenConnection() As MySqlConnection
            Dim Connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("PasswordResetPortal").ConnectionString)
            Connection.Open()
            Return Connection
        End Function

        ''' <summary>
        ''' Looks the signed-in account up when the session does not yet hold it, and stores whether
        ''' it is a security administrator in Session("UserIsAdministrator"); an account with no
        ''' user row is none.
        ''' </summary>
        Public Sub QuerySessionStatus(ByVal PagePath As String)

            Dim Context As HttpContext = HttpContext.Current
            Dim UserName As String = Context.User.Identity.Name

            If CStr(Context.Session("UserName")) = UserName Then Exit Sub

            Using Connection As MySqlConnection = OpenConnection(),
                  Command As New MySqlCommand("SELECT SecurityAdministrator FROM Users WHERE UserName = @UserName", Connection)
                Command.Parameters.AddWithValue("@UserName", UserName)
                Dim Result As Object = Command.ExecuteScalar()
                Context.Session("UserIsAdministrator") = Result IsNot Nothing AndAlso CBool(Result)
            End Using

            Context.Session("UserName") = UserName

        End Sub

        ''' <summary>A style element setting the body's font from the FontFamily and FontSize settings.</summary>
        Public Function ReturnCSSStyling() As String

            Return "<style type=""text/css"">body { font-family: " & ConfigurationManager.AppSettings("FontFamily") &
                "; font-size: " & ConfigurationManager.AppSettings("FontSize") & "; }</style>"

        End Function

        ''' <summary>
        ''' One row: the user counts, this calendar month's unlocks and resets by kind, and all audit
        ''' events. A sum over no rows stays NULL.
        ''' </summary>
        Public Function QueryPasswordResetStatistics() As DataTable

            Dim MonthStart As New Date(Today.Year, Today.Month, 1)
            Dim Data As New DataTable

            Using Connection As MySqlConnection = OpenConnection(),
                  Command As New MySqlCommand(
                "SELECT (SELECT COUNT(*) FROM Users) AS Users, (SELECT SUM(Enrolled) FROM Users) AS EnrolledUsers, " &
                "SUM(ThisMonth AND Activity = 'Portal Unlock') AS PortalUnlocks, SUM(ThisMonth AND Activity = 'Admin Unlock') AS AdminUnlocks, " &
                "SUM(ThisMonth AND Activity = 'Portal Reset') AS PortalResets, SUM(ThisMonth AND Activity = 'Admin Reset') AS AdminResets, " &
                "COUNT(*) AS AuditEvents " &
                "FROM (SELECT Activity, AuditDate >= @MonthStart AND AuditDate < @NextMonthStart AS ThisMonth FROM Auditing) AS A", Connection)
                Command.Parameters.AddWithValue("@MonthStart", MonthStart)
                Command.Parameters.AddWithValue("@NextMonthStart", MonthStart.AddMonths(1))
                Using Reader As MySqlDataReader = Command.ExecuteReader()
                    Data.Load(Reader)
                End Using
            End Using

            Return Data

        End Function

    End Module

End Namespace
