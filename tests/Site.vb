''' <summary>The running site (bash run.sh test) and its database, as src/web.config and src/App_Data/users.xml set them.</summary>
Public Module Site

    Private ReadOnly Source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")
    Private ReadOnly ConnectionString As String = XDocument.Load(Path.Combine(Source, "web.config")).Descendants("connectionStrings").Elements("add").First().@connectionString

    ''' <summary>A client signed in as one of the accounts of the sign-in list; it keeps its session and follows no redirect.</summary>
    Public Function SignedIn(ByVal Account As String) As HttpClient
        Dim Password As String = XDocument.Load(Path.Combine(Source, "App_Data", "users.xml")).Descendants("user").First(Function(U) U.@name = Account).@password
        Dim Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
        Client.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Basic", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Account & ":" & Password)))
        Return Client
    End Function

    Public Function Fetch(ByVal Client As HttpClient, ByVal Address As String) As HttpResponseMessage
        Return Client.GetAsync(Address).Result
    End Function

    ''' <summary>Runs SQL against the site's database, with Values as the parameters @p0, @p1 and so on.</summary>
    Public Sub Execute(ByVal Sql As String, ByVal ParamArray Values() As Object)
        Using Connection As New MySqlConnection(ConnectionString), Command As New MySqlCommand(Sql, Connection)
            For I As Integer = 0 To Values.Length - 1
                Command.Parameters.AddWithValue("@p" & I, Values(I))
            Next
            Connection.Open()
            Command.ExecuteNonQuery()
        End Using
    End Sub

End Module
