''' <summary>
''' The site as the README's start command serves it, on port 18080, with its database. Started
''' once for the tests and stopped after them.
''' </summary>
Public Class Site
    Implements IDisposable

    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private Const PageUrl As String = "http://127.0.0.1:18080/passwords/shared/clonefolder.aspx"
    Private ReadOnly server As Process
    Private ReadOnly database As DbConnection

    Public Sub New()
        Dim start As New ProcessStartInfo("bash", Path.Combine(Root, "start.sh")) With {.UseShellExecute = False}
        start.EnvironmentVariables("PORT") = "18080"
        server = Process.Start(start)
        Dim deadline = DateTime.Now.AddMinutes(5)
        Do
            Threading.Thread.Sleep(1000)
            Assert.False(server.HasExited, "start.sh stopped")
            Try
                If Open().StatusCode = HttpStatusCode.OK Then Exit Do
            Catch ex As AggregateException
            End Try
        Loop While DateTime.Now < deadline
        database = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
        database.ConnectionString = "Data Source=" & Path.Combine(Root, "src/App_Data/passwords.db")
        database.Open()
    End Sub

    ''' <summary>Runs sql with values as @p0, @p1, ... and returns the first column of each row.</summary>
    Public Function Query(sql As String, ParamArray values As Object()) As List(Of Object)
        Using command = database.CreateCommand()
            command.CommandText = sql
            For index = 0 To values.Length - 1
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = "@p" & index
                parameter.Value = If(values(index), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            Dim rows As New List(Of Object)
            Using reader = command.ExecuteReader()
                While reader.Read()
                    rows.Add(reader(0))
                End While
            End Using
            Return rows
        End Using
    End Function

    ''' <summary>Runs an INSERT and returns the new row's id.</summary>
    Public Function Insert(sql As String, ParamArray values As Object()) As Long
        Query(sql, values)
        Return CLng(Query("SELECT last_insert_rowid()")(0))
    End Function

    ''' <summary>GET of the page for a folder, with a client that keeps the session cookie.</summary>
    Public Function Open(Optional folderID As Object = Nothing, Optional client As HttpClient = Nothing) As HttpResponseMessage
        client = If(client, NewClient())
        Return client.GetAsync(PageUrl & If(folderID Is Nothing, "", "?FolderID=" & folderID.ToString())).Result
    End Function

    ''' <summary>
    ''' Opens the page for a folder, then posts its form back as a browser would after a click on
    ''' eventTarget, with the fields given as "name=value" in place of the rendered ones.
    ''' </summary>
    Public Function PostBack(folderID As Object, eventTarget As String, ParamArray changes As String()) As HttpResponseMessage
        Dim client = NewClient()
        Dim html = Open(folderID, client).Content.ReadAsStringAsync().Result
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(html, "<input[^>]*>")
            Dim name = Regex.Match(input.Value, "name=""([^""]*)""").Groups(1).Value
            If input.Value.Contains("disabled") OrElse (input.Value.Contains("type=""radio""") AndAlso Not input.Value.Contains("checked")) Then Continue For
            fields(name) = WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
        Next
        fields("Sites") = Regex.Match(html, "<option selected=""selected"" value=""([^""]*)""").Groups(1).Value
        fields("__EVENTTARGET") = eventTarget
        For Each change In changes
            fields(change.Split("="c)(0)) = change.Substring(change.IndexOf("="c) + 1)
        Next
        Return client.PostAsync(PageUrl & "?FolderID=" & folderID.ToString(), New FormUrlEncodedContent(fields)).Result
    End Function

    Private Shared Function NewClient() As HttpClient
        Return New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()})
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        database.Dispose()
        Process.Start("kill", "-TERM " & server.Id).WaitForExit()
        server.WaitForExit(30000)
    End Sub

End Class
