Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization
Imports Mono.Data.Sqlite
Imports Xunit

' The site, started by ./start on a free loopback port over a copy of src/ with a fresh database.
Public Class Site
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID folder per Site keeps each run's database and log separate.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "patientsearch-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Url As String
    Private ReadOnly _server As Process

    Public Sub New()
        ' The repository root is taken as two levels above the test output folder.
        Dim repo As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
        ' Copies the built site and the SQL seed script into the new folder. WaitForExit makes
        ' sure the copy is complete before the server starts.
        Process.Start("bash", $"-c ""mkdir -p {Folder}/App_Data && cd {repo}/src && cp -r bin web.config img Img {Folder}/ && cp App_Data/PatientSearch.sql {Folder}/App_Data/""").WaitForExit()
        ' Port 0 lets the OS choose a free loopback port. The listener is stopped so the server
        ' can bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Url = $"http://127.0.0.1:{port}"
        _server = Process.Start(New ProcessStartInfo("bash", $"{repo}/start {port} {Folder}") With {.UseShellExecute = False})
        Dim client As New HttpClient
        ' Polls the error form every 500 ms, up to 120 times, for about a minute in all. The
        ' AggregateException thrown by .Result while nothing is listening yet is swallowed.
        For i As Integer = 1 To 120
            Try
                If client.GetAsync(Url & "/ErrorForm.aspx").Result.StatusCode = HttpStatusCode.OK Then Return
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(500)
        Next
        Throw New TimeoutException("The site did not start at " & Url)
    End Sub

    Public ReadOnly Property LogFile As String
        Get
            Return Path.Combine(Folder, "App_Data", "PatientSearch.log")
        End Get
    End Property

    ' Runs SQL on the site's database, with the values as @p0, @p1, ...
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        ' Opens its own connection to the site's PatientSearch.db, separate from the server's
        ' connections.
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "App_Data", "PatientSearch.db")), cmd As New SqliteCommand(sql, conn)
            conn.Open()
            For i As Integer = 0 To values.Length - 1
                ' Nothing is passed as DBNull.Value so that it is stored as SQL NULL.
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            ' Returns the first column of the first row, or Nothing when the statement returns no
            ' rows, as an INSERT does.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Adds a row to a table, its values in the table's column order.
    Public Sub Insert(ByVal table As String, ByVal ParamArray values() As Object)
        ' Builds one @p placeholder per value, so the values must cover every column in the
        ' table's order. AddPatient, for example, gives nine.
        Query($"INSERT INTO {table} VALUES ({String.Join(", ", values.Select(Function(v, i) "@p" & i))})", values)
    End Sub

    Public Sub AddPatient(ByVal ptNo As String, ByVal name As String, Optional ByVal dob As String = "1980-05-01", Optional ByVal mobile As String = Nothing)
        ' Fills the patient as male, nationality BRITISH, with the other optional columns left
        ' NULL.
        Insert("PATIENT", ptNo, name, "M", dob, mobile, Nothing, "BRITISH", Nothing, Nothing)
    End Sub

    ' An admission of the patient in hospital H1, paid by customer cuCode.
    Public Sub Admit(ByVal ipNo As String, ByVal ptNo As String, ByVal cuCode As String, Optional ByVal disBillNo As String = Nothing, Optional ByVal approvalDate As String = "2026-01-02")
        ' The admission gets bill type R, approval number AP-ipNo, DMC number DM-ipNo, scheme SC1
        ' and INS_SLNO 1. The last value is left NULL, which the current-IP search treats as still
        ' admitted.
        Insert("IP_ADMISSION", ipNo, ptNo, "H1", "R", cuCode, "AP-" & ipNo, approvalDate, "DM-" & ipNo, "SC1", 1, disBillNo, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ends the start process, waits up to 10 s for it to exit, then deletes the folder and
        ' everything in it.
        Process.Start("kill", _server.Id.ToString).WaitForExit()
        _server.WaitForExit(10000)
        Directory.Delete(Folder, True)
    End Sub

End Class

''' <summary>
''' Ties the collection name "Site" to a single Site, created before the collection's first test and
''' disposed after its last.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

' A browser of its own (cookies, the last page) that signs in, posts back and calls page methods.
Public Class Browser

    Public Const Page As String = "/Insurance/PatientSearch.aspx"
    Private ReadOnly _client As HttpClient
    Private _url As String
    Public Html As String

    Public Sub New(ByVal site As Site)
        ' Each Browser has its own cookie container, so it keeps its own session. Redirects are
        ' not followed, so tests see the 302 response itself.
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(site.Url)}
    End Sub

    Public Function SignIn(Optional ByVal userCode As String = "U1") As Browser
        ' SignIn.ashx copies UserCode, UserName and HoCode from the query into the session.
        Open("/SignIn.ashx?UserCode=" & userCode & "&UserName=Tester&HoCode=H1")
        Return Me
    End Function

    Public Function Open(ByVal url As String) As HttpResponseMessage
        ' Remembers the URL, because PostBack posts to the last page opened.
        _url = url
        Return Keep(_client.GetAsync(url).Result)
    End Function

    ' Posts the form back, as __doPostBack(target) does, with the given fields ("name=value").
    Public Function PostBack(ByVal target As String, ByVal ParamArray fields() As String) As String
        ' Copies only __VIEWSTATE from the last page and sets the event target. A caller's field
        ' of the same name, such as __EVENTARGUMENT=Page$2, overrides these.
        Dim form As New Dictionary(Of String, String) From {
            {"__VIEWSTATE", Regex.Match(Html, "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value}, {"__EVENTTARGET", target}, {"__EVENTARGUMENT", ""}}
        For Each field As String In fields
            ' The name ends at the first "=", so a value may itself contain "=".
            form(field.Split("="c)(0)) = field.Substring(field.IndexOf("="c) + 1)
        Next
        Keep(_client.PostAsync(_url, New FormUrlEncodedContent(form)).Result)
        Return Html
    End Function

    Private Function Keep(ByVal response As HttpResponseMessage) As HttpResponseMessage
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    ' Calls a page method as ASP.NET AJAX does; returns its "d".
    Public Function PageMethod(ByVal name As String, ByVal args As Object) As Object
        Dim answer As String = CallPageMethod(name, args).Content.ReadAsStringAsync().Result
        ' ASP.NET AJAX wraps a page method's result as {"d": ...}, and this returns that d.
        Return CType(New JavaScriptSerializer().DeserializeObject(answer), Dictionary(Of String, Object))("d")
    End Function

    Public Function CallPageMethod(ByVal name As String, ByVal args As Object) As HttpResponseMessage
        Dim content As New StringContent(New JavaScriptSerializer().Serialize(args), Encoding.UTF8, "application/json")
        ' A page method is reached at the page path followed by "/" and the method name.
        Return _client.PostAsync(Page & "/" & name, content).Result
    End Function

    ' The patient numbers in the grid's rows.
    Public ReadOnly Property Rows As String()
        Get
            ' A grid row is found by its left-aligned cell holding a PT number. The rows are
            ' returned in page order.
            Return Regex.Matches(Html, "<td align=""left"">(PT\w+)</td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToArray
        End Get
    End Property

    ' The value of an input, "" when it has none.
    Public Function Value(ByVal id As String) As String
        ' The id must come before the value in the same tag. The lazy [^>]*? keeps the match from
        ' running past the tag.
        Dim m As Match = Regex.Match(Html, "id=""" & id & """[^>]*?value=""([^""]*)""")
        Return If(m.Success, m.Groups(1).Value, "")
    End Function

    Public Function IsDisabled(ByVal id As String) As Boolean
        ' Matches only the disabled="disabled" form, which is how WebForms renders a disabled
        ' control.
        Return Regex.IsMatch(Html, "id=""" & id & """[^>]*disabled=""disabled""")
    End Function

End Class
