<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Builds and starts the site with host/start.sh on 127.0.0.1:$TEST_PORT (8180 by default) for
''' the tests of the "Site" collection, and stops it when they are done.
''' </summary>
Public Class Site
    Implements IDisposable

    Public Shared ReadOnly PageUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("TEST_PORT"), "8180") & "/BG/BGAmendment.aspx"
    Private ReadOnly host As Process

    Public Sub New()
        Dim root As String = IO.Path.GetFullPath(IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))
        Dim start As New ProcessStartInfo("bash", IO.Path.Combine(root, "host", "start.sh"))
        start.Environment("PORT") = New Uri(PageUrl).Port.ToString()
        host = Process.Start(start)
        Using client As New HttpClient()
            For attempt As Integer = 1 To 180
                If host.HasExited Then Exit For
                Try
                    If client.GetAsync(PageUrl).Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(1000)
            Next
        End Using
        Dispose()
        Throw New TimeoutException("The site did not answer at " & PageUrl)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Kill(True)
        host.WaitForExit()
    End Sub
End Class

<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

''' <summary>
''' Drives the page as a browser does: keeps the session cookie, posts back every enabled field of
''' the form with the clicked button, and reads what the page shows.
''' </summary>
Public Class Browser
    Private Const Prefix As String = "ctl00$CPH_HelpDesk$"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()})
    Public Property Url As Uri
    Public Property Html As String
    Public Property Response As HttpResponseMessage

    Public Function Open(ByVal query As String) As Browser
        Url = New Uri(Site.PageUrl & query)
        Return Receive(client.GetAsync(Url).Result)
    End Function

    ''' <summary>Clicks a button after typing the given name, value pairs into the form.</summary>
    Public Function Click(ByVal button As String, ByVal ParamArray typed As String()) As Browser
        Dim fields As Dictionary(Of String, String) = Form(typed)
        fields(Prefix & button) = button
        Return Submit(fields)
    End Function

    ''' <summary>Picks a product radio button, which posts back at once.</summary>
    Public Function Pick(ByVal radio As String) As Browser
        Return PostBack(radio, "", "Product", radio)
    End Function

    ''' <summary>Posts back as a control's own script link does, such as a grid's page link.</summary>
    Public Function PostBack(ByVal control As String, ByVal argument As String, ByVal ParamArray typed As String()) As Browser
        Dim fields As Dictionary(Of String, String) = Form(typed)
        fields("__EVENTTARGET") = Prefix & control
        fields("__EVENTARGUMENT") = argument
        Return Submit(fields)
    End Function

    Public Function Alerts() As List(Of String)
        Return Regex.Matches(Html, "alert\('((?:[^'\\]|\\.)*)'\)").Select(Function(m) Regex.Unescape(m.Groups(1).Value)).ToList()
    End Function

    ''' <summary>The tag of the page's element with this id, or Nothing where it is not shown.</summary>
    Public Function Tag(ByVal id As String) As String
        Dim found As Match = Regex.Match(Html, "<[^<>]*\bid=""ctl00_CPH_HelpDesk_" & id & """[^>]*>")
        Return If(found.Success, found.Value, Nothing)
    End Function

    ''' <summary>What the element shows: a box's value, or the text of a label or text area.</summary>
    Public Function Value(ByVal id As String) As String
        Dim found As Match = Regex.Match(Html, "<(\w+)[^<>]*\bid=""ctl00_CPH_HelpDesk_" & id & """[^>]*>\r?\n?([^<]*)")
        If found.Groups(1).Value = "input" Then Return If(Attribute(found.Value, "value"), "")
        Return WebUtility.HtmlDecode(found.Groups(2).Value)
    End Function

    Public Function Enabled(ByVal id As String) As Boolean
        Return Not Tag(id).Contains("disabled=")
    End Function

    Private Function Form(ByVal ParamArray typed As String()) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<(input|textarea)\b([^>]*)>(?:\r?\n?([^<]*)</textarea>)?")
            Dim attributes As String = m.Groups(2).Value
            Dim name As String = Attribute(attributes, "name")
            Dim type As String = Attribute(attributes, "type")
            If name Is Nothing OrElse attributes.Contains("disabled=") OrElse type = "submit" OrElse (type = "radio" AndAlso Not attributes.Contains("checked=")) Then Continue For
            fields(name) = If(m.Groups(1).Value = "textarea", WebUtility.HtmlDecode(m.Groups(3).Value), If(Attribute(attributes, "value"), ""))
        Next
        For i As Integer = 0 To typed.Length - 1 Step 2
            fields(Prefix & typed(i)) = typed(i + 1)
        Next
        Return fields
    End Function

    Private Function Submit(ByVal fields As Dictionary(Of String, String)) As Browser
        Url = New Uri(Url, Attribute(Regex.Match(Html, "<form[^>]*>").Value, "action"))
        Return Receive(client.PostAsync(Url, New FormUrlEncodedContent(fields)).Result)
    End Function

    Private Function Receive(ByVal answer As HttpResponseMessage) As Browser
        Response = answer
        Html = answer.Content.ReadAsStringAsync().Result
        Return Me
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\b" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
