Imports System.Net
Imports System.Net.Http
Imports System.Web

''' <summary>Drives the running page as a browser does: keeps cookies and the form's fields and posts them back as an
''' UpdatePanel's async postback, reading the delta ("length|type|id|content|") it answers.</summary>
Public Class Browser
    Public Shared ReadOnly Site As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Public Const Page As String = "/IP/ReceiptEntry.aspx"
    ReadOnly Http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Fields As New Dictionary(Of String, String)
    Public Options As New Dictionary(Of String, List(Of String))
    Public Html As String = "", Scripts As String = "", Url As Uri, Action As Uri

    ''' <summary>Signs in through the stand-in at the hospital and its counter of the same code (the stand-in opens
    ''' the page); query, when given, opens the page again with it, as another screen does.</summary>
    Public Shared Function SignIn(place As String, Optional user As String = "U001", Optional query As String = Nothing) As Browser
        Dim b As New Browser
        b.Open($"/stubs/SignIn.aspx?UserCode={user}&UserName=Cashier&HoCode={place}&IpCounter={place}")
        Return If(query Is Nothing, b, b.Open(Page & query))
    End Function

    Public Function Open(path As String) As Browser
        Return Take(Http.GetAsync(New Uri(If(Url, New Uri(Site)), path)).Result)
    End Function

    ''' <summary>Clicks a server button as its UpdatePanel's async postback does (every button of the page is one's trigger).</summary>
    Public Function Click(button As String, panel As String) As Browser
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = button
        form("__EVENTARGUMENT") = ""
        form("ScriptManager1") = panel & "|" & button
        form("__ASYNCPOST") = "true"
        Dim request As New HttpRequestMessage(HttpMethod.Post, Action)
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        request.Content = New StringContent(String.Join("&", form.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))),
                                            Text.Encoding.UTF8, "application/x-www-form-urlencoded")
        Return Take(Http.SendAsync(request).Result)
    End Function

    ''' <summary>Posts JSON to the page method; answers the body.</summary>
    Public Function CallMethod(name As String, json As String) As String
        Return Http.PostAsync(Site & Page & "/" & name, New StringContent(json, Text.Encoding.UTF8, "application/json")).Result.Content.ReadAsStringAsync().Result
    End Function

    Function Take(response As HttpResponseMessage) As Browser
        Dim body = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, $"{CInt(response.StatusCode)} from {response.RequestMessage.RequestUri}: {body}")
        Url = response.RequestMessage.RequestUri
        If Regex.IsMatch(body, "^\d+\|\w+\|") Then Return Delta(body)
        Html = body
        Scripts = String.Join(vbLf, Regex.Matches(body, "<script[^>]*>(.*?)</script>", RegexOptions.Singleline).Cast(Of Match).Select(Function(m) m.Groups(1).Value))
        Fields.Clear()
        Options.Clear()
        Merge(body)
        Dim act = Regex.Match(body, "<form[^>]*action=""([^""]*)""")
        Action = If(act.Success, New Uri(Url, HttpUtility.HtmlDecode(act.Groups(1).Value)), Url)
        Return Me
    End Function

    Function Delta(body As String) As Browser
        Html = ""
        Scripts = ""
        Dim i = 0
        While i < body.Length
            Dim p1 = body.IndexOf("|"c, i), p2 = body.IndexOf("|"c, p1 + 1), p3 = body.IndexOf("|"c, p2 + 1)
            Dim kind = body.Substring(p1 + 1, p2 - p1 - 1), id = body.Substring(p2 + 1, p3 - p2 - 1)
            Dim content = body.Substring(p3 + 1, CInt(body.Substring(i, p1 - i)))
            i = p3 + content.Length + 2
            Select Case kind
                Case "updatePanel" : Html &= content : Merge(content)
                Case "hiddenField" : Fields(id) = content
                Case "scriptBlock", "scriptStartupBlock" : Scripts &= content & vbLf
                Case "pageRedirect" : Return Open(HttpUtility.UrlDecode(content))
                Case "error" : Throw New Exception("Async postback error: " & content)
            End Select
        End While
        Return Me
    End Function

    Sub Merge(markup As String)
        For Each f In Parse(markup, Options)
            If f.Value Is Nothing Then Fields.Remove(f.Key) Else Fields(f.Key) = f.Value
        Next
    End Sub

    ''' <summary>The inputs, selects and text areas of a piece of markup, as a browser would post them: buttons left
    ''' out, disabled ones Nothing (no longer posted); each select's option values go to options.</summary>
    Shared Function Parse(markup As String, options As Dictionary(Of String, List(Of String))) As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(markup, "<(input|select|textarea)\b([^>]*)>(?:(.*?)</\1>)?", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim a = Attributes(m.Groups(2).Value), name = a("name"), tag = m.Groups(1).Value.ToLower()
            If name Is Nothing OrElse tag = "input" AndAlso {"button", "submit", "image", "reset"}.Contains(a("type")) Then Continue For
            If tag = "input" AndAlso {"checkbox", "radio"}.Contains(a("type")) AndAlso a("checked") Is Nothing Then Continue For
            Dim value = HttpUtility.HtmlDecode(If(tag = "textarea", m.Groups(3).Value, If(a("value"), "")))
            If tag = "select" Then
                Dim opts = Regex.Matches(m.Groups(3).Value, "<option\b([^>]*)>", RegexOptions.Singleline).Cast(Of Match).Select(Function(o) Attributes(o.Groups(1).Value)).ToList()
                options(name) = opts.Select(Function(o) HttpUtility.HtmlDecode(o("value"))).ToList()
                value = HttpUtility.HtmlDecode(If(opts.FirstOrDefault(Function(o) o("selected") IsNot Nothing), opts.FirstOrDefault())?("value"))
            End If
            found(name) = If(a("disabled") Is Nothing, value, Nothing)
        Next
        Return found
    End Function

    ''' <summary>A tag's attributes; a missing one reads Nothing.</summary>
    Shared Function Attributes(text As String) As Specialized.StringDictionary
        Dim d As New Specialized.StringDictionary
        For Each m As Match In Regex.Matches(text, "([\w:-]+)(?:\s*=\s*(?:""([^""]*)""|'([^']*)'))?")
            d(m.Groups(1).Value) = m.Groups(2).Value & m.Groups(3).Value
        Next
        Return d
    End Function

    ''' <summary>The fields of the row of a list (in the last response) whose field has this value, by their own IDs;
    ''' Nothing when no row has it.</summary>
    Public Function Row(list As String, field As String, value As String) As Dictionary(Of String, String)
        Dim all = Parse(Html, New Dictionary(Of String, List(Of String)))
        Dim key = all.FirstOrDefault(Function(f) f.Key.StartsWith(list & "$") AndAlso f.Key.EndsWith("$" & field) AndAlso f.Value = value).Key
        If key Is Nothing Then Return Nothing
        Dim prefix = key.Substring(0, key.Length - field.Length)
        Return all.Where(Function(f) f.Key.StartsWith(prefix)).ToDictionary(Function(f) f.Key.Substring(prefix.Length), Function(f) f.Value)
    End Function

    ''' <summary>A field's value; "" when the page did not send it.</summary>
    Default Public Property Item(name As String) As String
        Get
            Return If(Fields.ContainsKey(name), Fields(name), "")
        End Get
        Set(value As String)
            Fields(name) = value
        End Set
    End Property

    Public Function Amount(name As String) As Decimal
        Return Decimal.Parse(Me(name), System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The opening tag of the element with this id in the last response.</summary>
    Public Function Tag(id As String) As String
        Dim m = Regex.Match(Html, "<\w+[^>]*\bid=""" & id & """[^>]*>")
        Assert.True(m.Success, id & " is not on the page")
        Return m.Value
    End Function
End Class
