Imports System.Net
Imports System.Net.Http
Imports System.Web

''' <summary>Drives the running page as a browser does: keeps cookies, the form's fields, and posts them back, in full or
''' as an UpdatePanel's async postback, reading the delta ("length|type|id|content|") it answers.</summary>
Public Class Browser
    Public Shared ReadOnly Site As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Public Const Page As String = "/IP/ReceiptEntry.aspx"
    ReadOnly Http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Fields As New Dictionary(Of String, String)
    Public Options As New Dictionary(Of String, List(Of String))
    Public Html As String = "", Scripts As String = "", Url As Uri, Action As Uri

    ''' <summary>Signs in through the stand-in (which opens the page); query, when given, opens the page again with it.</summary>
    Public Shared Function SignIn(Optional user As String = "U001", Optional hospital As String = "H01",
                                  Optional counter As String = "C01", Optional query As String = Nothing) As Browser
        Dim b As New Browser
        b.Open($"/stubs/SignIn.aspx?UserCode={user}&UserName=Cashier&HoCode={hospital}&IpCounter={counter}")
        If query IsNot Nothing Then b.Open(Page & query)
        Return b
    End Function

    Public Function Open(path As String) As Browser
        Return Take(Http.GetAsync(New Uri(If(Url, New Uri(Site)), path)).Result)
    End Function

    ''' <summary>Clicks a server button: a full postback, or with panel the UpdatePanel's async postback.</summary>
    Public Function Click(button As String, Optional panel As String = Nothing) As Browser
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = button
        form("__EVENTARGUMENT") = ""
        Dim request As New HttpRequestMessage(HttpMethod.Post, Action)
        If panel IsNot Nothing Then
            form("ScriptManager1") = panel & "|" & button
            form("__ASYNCPOST") = "true"
            request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        End If
        request.Content = New StringContent(String.Join("&", form.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))),
                                            Text.Encoding.UTF8, "application/x-www-form-urlencoded")
        Return Take(Http.SendAsync(request).Result)
    End Function

    ''' <summary>Posts JSON to the page method and answers the raw body.</summary>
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

    ''' <summary>Reads the inputs, selects and text areas of a piece of markup into Fields, as a browser would post
    ''' them: buttons and disabled ones left out (a field that became disabled is dropped).</summary>
    Sub Merge(markup As String)
        For Each m As Match In Regex.Matches(markup, "<(input|select|textarea)\b([^>]*)>(?:(.*?)</\1>)?", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim a = Attributes(m.Groups(2).Value), name = a("name"), tag = m.Groups(1).Value.ToLower()
            If name Is Nothing OrElse tag = "input" AndAlso {"button", "submit", "image", "reset"}.Contains(a("type")) Then Continue For
            If tag = "input" AndAlso {"checkbox", "radio"}.Contains(a("type")) AndAlso a("checked") Is Nothing Then Continue For
            Dim value = HttpUtility.HtmlDecode(If(a("value"), ""))
            If tag = "textarea" Then value = HttpUtility.HtmlDecode(m.Groups(3).Value)
            If tag = "select" Then
                Dim opts = Regex.Matches(m.Groups(3).Value, "<option\b([^>]*)>(.*?)</option>", RegexOptions.Singleline).Cast(Of Match).
                    Select(Function(o) New With {.Value = HttpUtility.HtmlDecode(If(Attributes(o.Groups(1).Value)("value"), o.Groups(2).Value)),
                                                 .Selected = Attributes(o.Groups(1).Value)("selected") IsNot Nothing}).ToList()
                Options(name) = opts.Select(Function(o) o.Value).ToList()
                value = If(opts.FirstOrDefault(Function(o) o.Selected), opts.FirstOrDefault())?.Value
            End If
            If a("disabled") IsNot Nothing OrElse value Is Nothing Then Fields.Remove(name) Else Fields(name) = value
        Next
    End Sub

    Shared Function Attributes(text As String) As Specialized.StringDictionary
        Dim d As New Specialized.StringDictionary
        For Each m As Match In Regex.Matches(text, "([\w:-]+)(?:\s*=\s*(?:""([^""]*)""|'([^']*)'))?")
            d(m.Groups(1).Value) = m.Groups(2).Value & m.Groups(3).Value
        Next
        Return d
    End Function

    ''' <summary>The value of a field; "" when the page did not send it.</summary>
    Default Public Property Item(name As String) As String
        Get
            Return If(Fields.ContainsKey(name), Fields(name), "")
        End Get
        Set(value As String)
            Fields(name) = value
        End Set
    End Property

    ''' <summary>The markup of the element with this id in the last response.</summary>
    Public Function Tag(id As String) As String
        Return Regex.Match(Html, "<\w+[^>]*\bid=""" & id & """[^>]*>").Value
    End Function
End Class
