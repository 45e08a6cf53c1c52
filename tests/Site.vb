' The started site as the tests use it: a browser that keeps the session cookie, sees redirects and posts
' the page back with its own hidden fields, as __doPostBack does; and the database and mail folder that
' the site writes, read and seeded with the sqlite3 CLI.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Holds one session: the cookie container keeps the session cookie across requests. Page, Status
''' and Location describe the last response, which PostBack and the helpers below read.
''' </summary>
Public Class Browser
    Public Const PagePath As String = "/admin/securitygroups/viewmembers.aspx"
    Private ReadOnly Cookies As New CookieContainer
    Public Page As String
    Public Status As HttpStatusCode
    Public Location As String

    Public Function Open(Optional path As String = PagePath) As String
        Return Request(path, Nothing)
    End Function

    ''' <summary>
    ''' Rebuilds the form from every hidden input of the last page, such as __VIEWSTATE, then sets
    ''' the event target and argument and, when given, one more field. The regex needs the
    ''' attributes in the order type, name, id, value, and the form always posts to PagePath.
    ''' </summary>
    Public Function PostBack(target As String, Optional argument As String = "", Optional field As String = Nothing, Optional value As String = Nothing) As String
        Dim fields As New Dictionary(Of String, String)
        For Each hidden As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]+"" value=""([^""]*)""")
            ' Values are HTML-decoded from the markup and then escaped for the form body, so
            ' '&amp;' in the page posts as '%26'.
            fields(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = argument
        If field IsNot Nothing Then fields(field) = value
        Return Request(PagePath, String.Join("&", fields.Select(Function(f) f.Key & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    ' The postback of the Delete item in the row of this user.
    Public Function Delete(userID As String) As String
        ' Splits the page at each <tr> and takes the first piece that has a cell holding only this
        ' user ID. First throws when no row matches.
        Dim row As String = Regex.Split(Page, "<tr>").First(Function(r) Regex.IsMatch(r, "<td>\s*" & userID & "\s*</td>"))
        ' Takes the first __doPostBack target in that row, whose quotes the page encodes as &#39;.
        ' It posts with argument "1", which the RadMenu stub reads as the second item of its
        ' flattened item list.
        Return PostBack(Regex.Match(row, "__doPostBack\(&#39;([^&]+)&#39;").Groups(1).Value, "1")
    End Function

    ' The UserID column of the grid's rows, in order.
    Public Function Rows() As List(Of String)
        ' Takes each cell that is followed at once by another cell. The cell's text may contain no
        ' space and no '<', so a value such as 'ab cd' is missed.
        Return Regex.Matches(Page, "<td>\s*([^<\s]+)\s*</td><td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ''' <summary>
    ''' Redirects are not followed, so a 302 stays in Status and its target stays in Location. Error
    ''' statuses arrive as a WebException carrying a response and are read like any other response;
    ''' an exception with no response, such as a refused connection, propagates.
    ''' </summary>
    Private Function Request(path As String, form As String) As String
        ' The port comes from the PORT variable, or 8080 when it is unset.
        Dim web As HttpWebRequest = WebRequest.Create("http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & path)
        web.CookieContainer = Cookies
        web.AllowAutoRedirect = False
        If form IsNot Nothing Then
            web.Method = "POST"
            web.ContentType = "application/x-www-form-urlencoded"
            Using body As New IO.StreamWriter(web.GetRequestStream())
                body.Write(form)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = web.GetResponse()
        Catch e As WebException When e.Response IsNot Nothing
            response = e.Response
        End Try
        Status = response.StatusCode
        Location = response.Headers("Location")
        Using reader As New IO.StreamReader(response.GetResponseStream())
            Page = reader.ReadToEnd()
        End Using
        response.Close()
        Return Page
    End Function
End Class

' One test's own users, group and password lists, named with a tag of its own.
Public Class Scenario
    Public Shared ReadOnly Root As String = FindRoot(AppDomain.CurrentDomain.BaseDirectory)
    ''' <summary>
    ''' The tag prefixes the names of this scenario's users and password lists, keeping each test's
    ''' rows apart in the one shared database; it is the first eight hex digits of a new GUID.
    ''' </summary>
    Public ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Abs is taken after the Mod, whose result can be negative, so the ID falls from 0 to
    ''' 999,999,999.
    ''' </summary>
    Public ReadOnly GroupID As Integer = Math.Abs(Guid.NewGuid().GetHashCode() Mod 1000000000)
    Public ReadOnly Admin As String = Tag & "admin"

    Private Shared Function FindRoot(folder As String) As String
        Return If(IO.File.Exists(IO.Path.Combine(folder, "src", "App.vbproj")), folder, FindRoot(IO.Path.GetDirectoryName(folder.TrimEnd("/"c))))
    End Function

    Public Shared Function Sql(statements As String) As String
        ' Runs the sqlite3 shell on the site's own database, with a 10-second busy timeout so that
        ' it waits while the site holds a lock. Statements go in on standard input, which is
        ' closed so that the shell exits.
        Dim cli As Process = Process.Start(New ProcessStartInfo("sqlite3", "-cmd "".timeout 10000"" " & IO.Path.Combine(Root, "src", "App_Data", "viewmembers.db")) With {
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .UseShellExecute = False})
        cli.StandardInput.Write(statements)
        cli.StandardInput.Close()
        ' Output is read to its end before WaitForExit, so a large result cannot fill the pipe and
        ' stall the shell.
        Dim output As String = cli.StandardOutput.ReadToEnd()
        cli.WaitForExit()
        Return output.Trim()
    End Function

    Public Sub New(Optional adminEmail As String = "@example.com")
        Sql($"INSERT INTO UserAccounts VALUES ('{Admin}', 'Ad', 'Min', {If(adminEmail = "", "NULL", $"'{Admin}{adminEmail}'")});")
    End Sub

    Public Sub AddMember(name As String, firstName As String, surname As String, Optional email As String = Nothing)
        ' The member's ID is the tag plus the name, and it goes both into the account row and into
        ' this scenario's group.
        Sql($"INSERT INTO UserAccounts VALUES ('{Tag}{name}', '{firstName}', '{surname}', {If(email Is Nothing, "NULL", $"'{email}'")});
              INSERT INTO SecurityGroupsMembership VALUES ({GroupID}, '{Tag}{name}');")
    End Sub

    Public Sub AddPasswordList(name As String)
        ' The count covers every test's lists in the table, not just this scenario's, so a second
        ' list here gets a higher ID than the first.
        Dim id As Integer = GroupID + Sql("SELECT COUNT(*) FROM PasswordLists;")
        Sql($"INSERT INTO PasswordLists VALUES ({id}, '{Tag}{name}'); INSERT INTO PasswordListsACL VALUES ({id}, {GroupID});")
    End Sub

    Public Sub SaveGridSetting(pageSize As String)
        ' Uses resolution '1920x1080', the same value SignIn puts in the session.
        Sql($"INSERT INTO GridSettings VALUES ('{Admin}', 'ViewMembers', '1920x1080', '{pageSize}');")
    End Sub

    Public Function SavedGridSetting() As String
        Return Sql($"SELECT PageSize FROM GridSettings WHERE UserID = '{Admin}';")
    End Function

    ' Signs in as this scenario's administrator with its group chosen, and opens the page.
    Public Function SignIn(Optional query As String = "") As Browser
        Dim browser As New Browser()
        ' The sign-in handler stores the query values in the session and answers with a redirect,
        ' which is not followed here. The query is appended as it stands, so it must begin with
        ' '&'.
        browser.Open($"/signin.aspx?UserID={Admin}&SecurityGroupID={GroupID}&SecurityGroupName=Ops{Tag}&ScreenResolution=1920x1080{query}")
        browser.Open()
        Return browser
    End Function

    ' The subjects of the messages sent to this scenario's administrator.
    Public Function Mail() As List(Of String)
        ' Keeps only messages whose To line has this admin's ID followed by '@'. Trim drops the
        ' carriage return that '.*' keeps at the line end, and the subjects are sorted so that
        ' their order does not depend on file names.
        Dim folder As String = IO.Path.Combine(Root, "src", "App_Data", "mail")
        Return IO.Directory.GetFiles(folder).Select(Function(f) IO.File.ReadAllText(f)).Where(Function(m) m.Contains("To: " & Admin & "@")).
            Select(Function(m) Regex.Match(m, "Subject: (.*)").Groups(1).Value.Trim()).OrderBy(Function(s) s).ToList()
    End Function
End Class
