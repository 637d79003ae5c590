Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A browser for the served mobile pages: keeps cookies, follows redirects, and posts the page's
''' form with its hidden fields as a browser does.
''' </summary>
Friend Class MobileBrowser
    Friend Const Site As String = "http://127.0.0.1:8080/EvvaLin/Mobile/"

    Friend ReadOnly Cookies As New CookieContainer
    Friend Url As String = Site
    Friend Html As String
    Friend Data As Byte()
    Friend Headers As WebHeaderCollection

    ''' <summary>A browser that has logged in through the login page.</summary>
    Friend Shared Function LogIn(ByVal User As String, ByVal Password As String) As MobileBrowser
        Dim browser As New MobileBrowser
        browser.Get("Default.aspx")
        browser.Post("txtUser", User, "txtPass", Password, "Command1", "Log in")
        Return browser
    End Function

    Friend Function [Get](ByVal Page As String) As String
        Return Open(New Uri(New Uri(Url), Page), Nothing)
    End Function

    ''' <summary>Posts the page's form: its hidden fields, then Fields as name, value, name, value...</summary>
    Friend Function Post(ParamArray Fields() As String) As String
        Dim form As Specialized.NameValueCollection = HttpUtility.ParseQueryString("")
        For Each m As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form(m.Groups(1).Value) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For n As Integer = 0 To Fields.Length - 1 Step 2
            form(Fields(n)) = Fields(n + 1)
        Next
        Dim action As String = Regex.Match(Html, "<form method=""post"" action=""([^""]*)""").Groups(1).Value
        Return Open(New Uri(New Uri(Url), HttpUtility.HtmlDecode(action)), form.ToString)
    End Function

    ''' <summary>The value a list posts for its first option whose text starts with Text.</summary>
    Friend Function Index(ByVal List As String, ByVal Text As String) As String
        Dim options As String = Regex.Match(Html, "<select name=""" & List & """.*?</select>", RegexOptions.Singleline).Value
        For Each m As Match In Regex.Matches(options, "<option[^>]*value=""(\d+)""[^>]*>\s*(.*?)\s*</option>", RegexOptions.Singleline)
            If HttpUtility.HtmlDecode(m.Groups(2).Value).StartsWith(Text) Then Return m.Groups(1).Value
        Next
        Assert.Fail(List & " has no " & Text & " in " & Url)
        Return Nothing
    End Function

    ''' <summary>Opens the first link whose text holds Text.</summary>
    Friend Function Follow(ByVal Text As String) As String
        For Each m As Match In Regex.Matches(Html, "<a [^>]*href=""([^""]*)""[^>]*>([^<]*)</a>")
            If HttpUtility.HtmlDecode(m.Groups(2).Value).Contains(Text) Then Return [Get](HttpUtility.HtmlDecode(m.Groups(1).Value))
        Next
        Assert.Fail("no link " & Text & " in " & Url)
        Return Nothing
    End Function

    Private Function Open(ByVal Address As Uri, ByVal Body As String) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(Address), HttpWebRequest)
        request.CookieContainer = Cookies
        If Body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes() As Byte = Encoding.ASCII.GetBytes(Body)
            request.GetRequestStream.Write(bytes, 0, bytes.Length)
        End If
        Using response As HttpWebResponse = CType(request.GetResponse, HttpWebResponse), content As New IO.MemoryStream
            response.GetResponseStream.CopyTo(content)
            Url = response.ResponseUri.ToString
            Headers = response.Headers
            Data = content.ToArray
        End Using
        Html = Encoding.UTF8.GetString(Data)
        Return Html
    End Function
End Class
