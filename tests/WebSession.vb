Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.Script.Serialization

' A browser's session on the running host (WEB_PORT, default 8080): its cookies, and the page's form as a browser posts it.
Public Class WebSession
    ''' <summary>
    ''' The port comes from WEB_PORT, or 8080 when it is unset, and the trailing slash lets callers
    ''' pass relative paths.
    ''' </summary>
    Private Shared ReadOnly BaseUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("WEB_PORT"), "8080") & "/"
    Public Const PagePath As String = "Collection/CashCollection.aspx"
    ''' <summary>
    ''' The cookie container keeps the ASP.NET session cookie across this object's requests, so a
    ''' sign-in lasts for later calls.
    ''' </summary>
    Private ReadOnly cookies As New CookieContainer
    ''' <summary>
    ''' Html, Status and Location always describe the last response received.
    ''' </summary>
    Public Property Html As String
    Public Property Status As HttpStatusCode
    Public Property Location As String

    Public Shared Function SignedIn(Optional user As String = "CASH1") As WebSession
        Dim session As New WebSession
        session.Request("Login.aspx?user=" & user)
        Return session
    End Function

    ' Signed in, with the page opened.
    Public Shared Function OnPage() As WebSession
        Dim session = SignedIn()
        session.Request(PagePath)
        Return session
    End Function

    Public Function Request(path As String, Optional body As String = Nothing, Optional contentType As String = "application/x-www-form-urlencoded") As String
        Dim req = CType(WebRequest.Create(BaseUrl & path), HttpWebRequest)
        req.CookieContainer = cookies
        ' Redirects are left unfollowed so that tests can assert a 302 and its Location.
        req.AllowAutoRedirect = False
        ' A body makes the request a POST; without one it is a GET.
        If body IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = contentType
            Dim bytes = Encoding.UTF8.GetBytes(body)
            Using stream = req.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim resp As HttpWebResponse
        Try
            ' Error status codes throw, and the exception's response is used so that their status
            ' and body are still recorded. A failure with no response at all propagates.
            resp = req.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            resp = ex.Response
        End Try
        Using reader As New StreamReader(resp.GetResponseStream())
            Status = resp.StatusCode
            ' Location is Nothing when the response has no such header.
            Location = resp.Headers("Location")
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function

    ' The fields a browser posts from the page: enabled inputs, textareas and each select's chosen option.
    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        ' Reads each input tag, with its attributes, from the last response.
        For Each tag As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim attrs = Attributes(tag.Value)
            ' Named inputs that are disabled are left out, and so are buttons and submits, because
            ' PostBack names the clicked control through __EVENTTARGET.
            If attrs.ContainsKey("name") AndAlso Not attrs.ContainsKey("disabled") AndAlso attrs("type") <> "button" AndAlso attrs("type") <> "submit" Then
                fields(attrs("name")) = If(attrs.ContainsKey("value"), attrs("value"), "")
            End If
        Next
        ' Matches only select tags whose first attribute is name.
        For Each sel As Match In Regex.Matches(Html, "<select name=""([^""]+)""[\s\S]*?</select>")
            Dim chosen = Regex.Match(sel.Value, "<option selected=""selected"" value=""([^""]*)""")
            ' With no selected option, the first option is used, as a browser would do.
            If Not chosen.Success Then chosen = Regex.Match(sel.Value, "<option value=""([^""]*)""")
            fields(sel.Groups(1).Value) = WebUtility.HtmlDecode(chosen.Groups(1).Value)
        Next
        ' Only textareas holding plain text, with no tags, are matched.
        For Each area As Match In Regex.Matches(Html, "<textarea name=""([^""]+)""[^>]*>([^<]*)</textarea>")
            fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        Return fields
    End Function

    ' WebUtility, not System.Web's HttpUtility: under Mono that turns this process to the web configuration,
    ' and the data layer's tests lose the connection string of Tests.dll.config.
    Public Shared Function Attributes(tag As String) As Dictionary(Of String, String)
        Dim attrs As New Dictionary(Of String, String)
        For Each attr As Match In Regex.Matches(tag, "([\w-]+)=""([^""]*)""")
            ' When an attribute repeats, the first value is kept.
            If Not attrs.ContainsKey(attr.Groups(1).Value) Then attrs(attr.Groups(1).Value) = WebUtility.HtmlDecode(attr.Groups(2).Value)
        Next
        Return attrs
    End Function

    ' Posts the page back as __doPostBack(target) does, with the given fields.
    Public Function PostBack(target As String, fields As Dictionary(Of String, String)) As String
        ' The event target names the control whose server event the page raises.
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = ""
        ' Sends the fields as a URL-encoded form body.
        Return Request(PagePath, String.Join("&", fields.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    Public Function PageMethod(method As String, args As Object) As Object
        Dim serializer As New JavaScriptSerializer
        ' Page methods take a JSON POST at Page.aspx/Method, and their result comes back wrapped
        ' in "d".
        Return serializer.DeserializeObject(Request(PagePath & "/" & method, serializer.Serialize(args), "application/json; charset=utf-8"))("d")
    End Function

    Public Function Value(id As String) As String
        ' The input must be in the last response and carry a value attribute; otherwise the lookup
        ' throws.
        Return Attributes(Regex.Match(Html, "<input [^>]*id=""" & id & """[^>]*>").Value)("value")
    End Function

    ' The bill numbers the page lists.
    Public Function BillNos() As String
        ' Bill numbers are the six-digit cells with this exact padding style, and they are joined
        ' in page order.
        Return String.Join(",", Regex.Matches(Html, "<td style=""padding-right: 7px;"">\s*(\d{6})\s*</td>").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
    End Function

    Public Function ShownMessage() As String
        ' Returns the message of the first ShowError call in the page, or "" when there is none.
        Return Regex.Match(Html, "ShowError\('\w+','([^']*)'\)").Groups(1).Value
    End Function
End Class
