Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Starts the site in src/ with the stand-in web server on 127.0.0.1, port SECURITY_TEST_PORT
''' (8081 when unset), over a database made anew from the shipped schema.
''' </summary>
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' Goes two directories up from the test binaries' base directory into src, so it only works
    ''' when the tests run from their usual build output folder.
    ''' </summary>
    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "src"))
    ''' <summary>
    ''' The constructor deletes and rebuilds this file, so every Site starts from the schema alone.
    ''' </summary>
    Private Shared ReadOnly Database As String = Path.Combine(Root, "App_Data", "Security.db")
    ''' <summary>
    ''' Browser reads this to build every request URL.
    ''' </summary>
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SECURITY_TEST_PORT"), "8081")
    ''' <summary>
    ''' Belongs to this Site and is killed in Dispose.
    ''' </summary>
    Private ReadOnly _server As Process

    ''' <summary>The 45 role flags in storage order.</summary>
    Public Shared ReadOnly RoleOrder() As String = {
        "PS Account Discovery", "PS Active Directory Domains", "PS Auditing", "PS Auditing Graphs",
        "PS Authorized Web Servers", "PS Backups and Upgrades", "PS Bad Passwords", "PS Browser Extension Settings",
        "PS Email Notification Groups", "PS Email Templates", "PS Emergency Access", "PS Encryption Keys",
        "PS Error Console", "PS Export All Passwords", "PS Host Types & Operating Systems", "PS Images and Account Types",
        "PS License Information", "PS Menu Access", "PS Password Folders", "PS Password Generator Policies",
        "PS Password Lists", "PS Password List Templates", "PS Password Strength Policies", "PS PowerShell Scripts",
        "PS Privileged Account Credentials", "PS Reporting", "PS Security Administrators", "PS Security Groups",
        "PS System Settings", "PS User Accounts", "PS User Account Policies", "RS Site Locations",
        "PR Active Directory Domains", "PR Auditing", "PR Auditing Graphs", "PR Privileged Account Credentials",
        "PR Reporting", "PR Security Groups", "PR System Settings", "PR User Account Management",
        "PR Verification Policies", "PS Remote Sessions", "PR Bad Passwords", "PR Password Policies",
        "PS High Availability Nodes"}

    Public Sub New()
        ' Deleting first makes the schema script run against an empty file.
        File.Delete(Database)
        ' The whole schema goes through Execute as one command with no parameters.
        Execute(File.ReadAllText(Path.Combine(Root, "App_Data", "schema.sql")))
        ' Both paths are quoted so spaces survive. The port is passed bare. UseShellExecute is
        ' False so mono is started directly.
        _server = Process.Start(New ProcessStartInfo("mono", """" + Path.Combine(Root, "bin", "WebServer.exe") + """ """ + Root + """ " + Port) With {.UseShellExecute = False})
        Dim waited As Stopwatch = Stopwatch.StartNew()
        ' Polls the logon page every 250 ms. Request turns HTTP error statuses into normal
        ' responses, so only connection failures reach this handler. After 60 seconds the filter
        ' is false and the exception leaves the constructor.
        Do
            Try
                Call New Browser(Me).Request("/logon.aspx")
                Exit Do
            Catch ex As WebException When waited.Elapsed.TotalSeconds < 60
                Threading.Thread.Sleep(250)
            End Try
        Loop
    End Sub

    Public Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using connection As New SqliteConnection("Data Source=" + Database)
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                ' Parameters are named by position. For example, Execute(sql, 5, "x") binds @p0=5
                ' and @p1="x", so the SQL must use these names.
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" + i.ToString(), values(i))
                Next
                ' Each call opens its own connection and has no surrounding transaction.
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Roles(ByVal securityAdminID As Integer) As String
        Using connection As New SqliteConnection("Data Source=" + Database)
            connection.Open()
            Using command As New SqliteCommand("SELECT Roles FROM SecurityAdmins WHERE SecurityAdminID = @p0", connection)
                command.Parameters.AddWithValue("@p0", securityAdminID)
                ' Returns the stored colon-joined string, in the form Flags builds.
                Return CStr(command.ExecuteScalar())
            End Using
        End Using
    End Function

    Public Sub AddRecord(ByVal id As Integer, ByVal type As String, ByVal sgid As String, ByVal name As String, ByVal roles As String)
        ' The insert names no columns, so it depends on the table's column order matching these
        ' five values.
        Execute("INSERT INTO SecurityAdmins VALUES (@p0, @p1, @p2, @p3, @p4)", id, type, sgid, name, roles)
    End Sub

    ''' <summary>A Roles string with the named roles "1" and all others "0".</summary>
    Public Shared Function Flags(ByVal ParamArray names() As String) As String
        ' Gives one flag per RoleOrder entry. For example, Flags("PS Auditing") gives 45 values
        ' joined by colons, all "0" except the third, which is "1". Names not in RoleOrder are
        ' ignored.
        Return String.Join(":", RoleOrder.Select(Function(role) If(names.Contains(role), "1", "0")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Waiting after the kill lets the process exit before the next Site binds the same port.
        _server.Kill()
        _server.WaitForExit()
    End Sub

End Class

''' <summary>One browser: its own cookies, no automatic redirects, and the last response.</summary>
Public Class Browser

    ''' <summary>
    ''' Open lands here and every Post goes here.
    ''' </summary>
    Public Const EditPath As String = "/admin/securityadmins/edit.aspx"
    Private ReadOnly _site As Site
    Private ReadOnly _cookies As New CookieContainer()
    ''' <summary>
    ''' Status, Location and Body are overwritten by each Request.
    ''' </summary>
    Public Status As Integer
    Public Location As String
    Public Body As String

    Public Sub New(ByVal site As Site)
        _site = site
    End Sub

    Public Sub Request(ByVal path As String, Optional ByVal form As String = Nothing)
        Dim request As HttpWebRequest = CType(WebRequest.Create("http://127.0.0.1:" + _site.Port + path), HttpWebRequest)
        ' Redirects are not followed, so callers can check 3xx statuses and Location.
        request.AllowAutoRedirect = False
        ' The shared container keeps this browser's session cookie across its requests.
        request.CookieContainer = _cookies
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(form)
            Using stream As Stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using response
            Status = CInt(response.StatusCode)
            Location = response.Headers("Location")
            Body = New StreamReader(response.GetResponseStream()).ReadToEnd()
        End Using
    End Sub

    ''' <summary>Signs in through the sign-in stand-in with these session values, then follows it to the page.</summary>
    Public Sub Open(ByVal userID As String, ByVal securityAdminID As Integer, ByVal type As String, ByVal sgid As String, ByVal name As String, Optional ByVal passiveNode As String = Nothing)
        ' The type and passiveNode values are put into the query without escaping.
        Request("/logon.aspx?ReturnUrl=" + Uri.EscapeDataString(EditPath) + "&UserID=" + Uri.EscapeDataString(userID) + "&SecurityAdminID=" + securityAdminID.ToString() +
                "&UserSGType=" + type + "&UserSGID=" + Uri.EscapeDataString(sgid) + "&UserOrSecurityGroupName=" + Uri.EscapeDataString(name) +
                If(passiveNode Is Nothing, "", "&PassiveNode=" + passiveNode))
        ' Follows the sign-in redirect by hand. Location is appended to the host, so it must be a
        ' path.
        Request(Location)
    End Sub

    ''' <summary>Posts the page back as a browser would, with these boxes ticked and the event of target.</summary>
    Public Sub Post(ByVal target As String, ByVal ParamArray ticked() As String)
        Dim fields As New Dictionary(Of String, String)
        ' Matches only hidden inputs whose attributes appear in exactly this order: type, name,
        ' id, value. Values are HTML-decoded so they can be URL-escaped again. A later duplicate
        ' name overwrites an earlier one.
        For Each field As Match In Regex.Matches(Body, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            fields(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        ' Set after scraping so it replaces any scraped value.
        fields("__EVENTTARGET") = target
        Dim form As String = String.Join("&", fields.Select(Function(f) f.Key + "=" + Uri.EscapeDataString(f.Value)).Concat(
                                              ticked.Select(Function(value) "RadTreeView1=" + Uri.EscapeDataString(value))))
        Request(EditPath, form)
    End Sub

    ''' <summary>The values of the ticked boxes.</summary>
    Public Function Ticked() As String()
        ' Counts a box only when its checked attribute comes straight after the value attribute.
        Return Regex.Matches(Body, "<input type=""checkbox"" name=""RadTreeView1"" value=""([^""]*)"" checked").Cast(Of Match)().
            Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
    End Function

    ''' <summary>The label and checkbox tags of the node with that value.</summary>
    Public Function Node(ByVal value As String) As String
        ' The value is HTML-encoded to match the markup, then regex-escaped. Gives an empty string
        ' when no node matches.
        Return Regex.Match(Body, "<label[^>]*><input[^>]*value=""" + Regex.Escape(WebUtility.HtmlEncode(value)) + """[^>]*>").Value
    End Function

    Public Function SaveButton() As String
        ' The alternation lets quoted attribute values contain ">". Gives the opening tag, or an
        ' empty string when there is no match.
        Return Regex.Match(Body, "<a id=""SaveButton""(""[^""]*""|[^>""])*>").Value
    End Function

End Class
