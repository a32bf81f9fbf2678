Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A browser's part in a test: signs in through the stand-in, opens the screen and posts it back
''' with the form's fields as they stand, as the page's own buttons would.
''' </summary>
Public Class PageClient
    ''' <summary>
    ''' The tests run against a site that is already running, at APP_URL, and a database given by
    ''' APP_DB.
    ''' </summary>
    Public Shared ReadOnly BaseUrl As String = Environment.GetEnvironmentVariable("APP_URL")
    Public Const ScreenPath As String = "/PharmacyStore/StoreToStoreItemIssue.aspx"
    Public ReadOnly Http As HttpClient
    Public Html As String
    Public Fields As New Dictionary(Of String, String)

    Public Sub New()
        ' The cookie container carries the session cookie from one request to the next, so each
        ' PageClient acts as one signed-in browser.
        Http = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .UseProxy = False}) With {.BaseAddress = New Uri(BaseUrl)}
    End Sub

    Public Shared Function SignedIn(ByVal user As String, ByVal store As String, Optional ByVal query As String = "") As PageClient
        Dim client As New PageClient()
        ' HttpClient follows the sign-in redirect by default, and the session cookie is kept. Open
        ' then loads the screen again with the given query.
        client.Send(New HttpRequestMessage(HttpMethod.Post, "/Login.aspx") With {.Content = New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"user", user}, {"store", store}})})
        client.Open(query)
        Return client
    End Function

    Public Function Send(ByVal request As HttpRequestMessage) As HttpResponseMessage
        ' The call blocks on .Result. Html always holds the last response body, even one that is
        ' not HTML.
        Dim response As HttpResponseMessage = Http.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    Public Function Open(Optional ByVal query As String = "") As String
        Send(New HttpRequestMessage(HttpMethod.Get, ScreenPath & query))
        ReadFields()
        Return Html
    End Function

    ''' <summary>A full postback by the named button (an image button posts its click point).</summary>
    Public Function Post(ByVal button As String, Optional ByVal image As Boolean = False) As String
        ' Fields is copied so that the button's key is sent only with this post.
        Dim form As New Dictionary(Of String, String)(Fields)
        If image Then
            ' An image button posts name.x and name.y, which ASP.NET turns into the click.
            form(button & ".x") = "5" : form(button & ".y") = "5"
        Else
            form(button) = "x"
        End If
        ' The post goes to ScreenPath without the query string Open was given.
        Send(New HttpRequestMessage(HttpMethod.Post, ScreenPath) With {.Content = New FormUrlEncodedContent(form)})
        ReadFields()
        Return Html
    End Function

    ''' <summary>The form's fields as a browser would post them: enabled inputs and the selected options.</summary>
    Private Sub ReadFields()
        ' Fields is rebuilt from the new Html, so edits a test makes to Fields last only until the
        ' next post.
        Fields.Clear()
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim name As String = Attribute(tag.Value, "name")
            ' An input with no type counts as text.
            Dim type As String = If(Attribute(tag.Value, "type"), "text").ToLowerInvariant()
            If name Is Nothing OrElse Attribute(tag.Value, "disabled") IsNot Nothing Then Continue For
            If type = "submit" OrElse type = "button" OrElse type = "image" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Attribute(tag.Value, "checked") Is Nothing Then Continue For
            ' A checkbox with no value posts "on", and any other input with no value posts "".
            Fields(name) = If(Attribute(tag.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim name As String = Attribute(sel.Groups(1).Value, "name")
            If name Is Nothing OrElse Attribute(sel.Groups(1).Value, "disabled") IsNot Nothing Then Continue For
            Dim options As MatchCollection = Regex.Matches(sel.Groups(2).Value, "<option\b[^>]*>", RegexOptions.IgnoreCase)
            Dim chosen As Match = options.Cast(Of Match)().FirstOrDefault(Function(o) Attribute(o.Value, "selected") IsNot Nothing)
            ' With no option marked selected, the first option is used; a select with no options
            ' adds no field.
            If chosen Is Nothing AndAlso options.Count > 0 Then chosen = options(0)
            If chosen IsNot Nothing Then Fields(name) = Attribute(chosen.Value, "value")
        Next
    End Sub

    Public Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        ' The pattern matches name="value" or a bare attribute followed by whitespace, / or >. The
        ' leading \s keeps, for example, data-disabled from matching disabled. A bare attribute
        ' gives "", so Nothing means absent and "" means present. Only double-quoted values are
        ' read.
        Dim m As Match = Regex.Match(tag, "\s" & name & "(?:=""([^""]*)""|(?=[\s/>]))", RegexOptions.IgnoreCase)
        If Not m.Success Then Return Nothing
        Return HttpUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    ''' <summary>The opening tag of the element with this id.</summary>
    Public Function Tag(ByVal id As String) As String
        ' This gives the first tag whose id matches exactly, or "" when there is none.
        Return Regex.Match(Html, "<[a-z]+\b[^>]*\sid=""" & Regex.Escape(id) & """[^>]*>", RegexOptions.IgnoreCase).Value
    End Function

    ''' <summary>The text inside the element with this id.</summary>
    Public Function Text(ByVal id As String) As String
        ' \1 ties the closing tag to the opening tag's name. The lazy match stops at the first
        ' closing tag of that name, then inner tags are stripped, entities decoded and the text
        ' trimmed.
        Dim m As Match = Regex.Match(Html, "<([a-z]+)\b[^>]*\sid=""" & Regex.Escape(id) & """[^>]*>(.*?)</\1>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Return HttpUtility.HtmlDecode(Regex.Replace(m.Groups(2).Value, "<[^>]+>", "")).Trim()
    End Function

    ''' <summary>The message the page's scripts show with ShowError, or Nothing.</summary>
    Public Function Message() As String
        ' This takes the first ShowError('kind','text') call; the result reads like "Warning:
        ' Please select batch".
        Dim m As Match = Regex.Match(Html, "ShowError\('(\w+)','((?:[^'\\]|\\.)*)'\)")
        Return If(m.Success, m.Groups(1).Value & ": " & Regex.Unescape(m.Groups(2).Value), Nothing)
    End Function
End Class

''' <summary>The test database: reloaded from db/schema.sql and db/data.sql, and read back.</summary>
Public Class TestDb
    Public Shared ReadOnly ConnectionString As String = Environment.GetEnvironmentVariable("APP_DB")
    ''' <summary>
    ''' The root is three folders above the test binaries, where the db folder is expected.
    ''' </summary>
    Private Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", ".."))

    Public Shared Sub Reset()
        ' The whole public schema is dropped with cascade and rebuilt from schema.sql, then
        ' data.sql, all in one command.
        Dim sql As String = "DROP SCHEMA public CASCADE; CREATE SCHEMA public;" & IO.File.ReadAllText(IO.Path.Combine(Root, "db", "schema.sql")) & IO.File.ReadAllText(IO.Path.Combine(Root, "db", "data.sql"))
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Call New NpgsqlCommand(sql, connection).ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function Value(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        ' This is the first column of the first row; it throws when the query returns no rows.
        Return Table(sql, values).Rows(0)(0)
    End Function

    Public Shared Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Dim cmd As New NpgsqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                ' The parameters are named p0, p1 … in argument order, matching @p0, @p1 in the
                ' SQL.
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Dim result As New DataTable
            ' Load reads every row before the connection is closed at End Using.
            result.Load(cmd.ExecuteReader())
            Return result
        End Using
    End Function

    ''' <summary>The quantity of one batch (by its document) in a store; 0 when the store has none of it.</summary>
    Public Shared Function Stock(ByVal store As String, ByVal item As String, ByVal docNo As String, Optional ByVal docSlno As String = "1") As Decimal
        ' coalesce turns "no row" into 0. docSlno defaults to "1", the first line of the document.
        Return CDec(Value("SELECT coalesce(sum(itn_qty), 0) FROM stock WHERE st_code = @p0 AND it_code = @p1 AND itc_docno = @p2 AND itc_slno = @p3", store, item, docNo, docSlno))
    End Function
End Class
