Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

' The tests share one site and one database, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the started site as a browser does: keeps cookies, follows redirects, and posts the
''' current page's form back with its hidden fields, the given fields and files. After each page it
''' checks that the site has let go of its database.
''' </summary>
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8080/"
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String
    Public Url As Uri

    Public Function Open(ByVal path As String) As String
        Return Receive(Client.GetAsync(Site & path).Result)
    End Function

    ''' <summary>Fields and files are named by their control's ID (the end of the form field's name) or in full.</summary>
    Public Function Post(ByVal fields As Object(,), Optional ByVal files As Object(,) = Nothing) As String
        Dim values As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input[^>]*type=""hidden""[^>]*>")
            values(Attribute(m.Value, "name")) = Attribute(m.Value, "value")
        Next
        For i As Integer = 0 To fields.GetUpperBound(0)
            values(FieldName(CStr(fields(i, 0)))) = CStr(fields(i, 1))
        Next
        Dim form As New MultipartFormDataContent()
        For Each field As KeyValuePair(Of String, String) In values
            form.Add(New StringContent(field.Value), field.Key)
        Next
        If files IsNot Nothing Then
            For i As Integer = 0 To files.GetUpperBound(0)
                form.Add(New ByteArrayContent(CType(files(i, 1), Byte())), FieldName(CStr(files(i, 0))), CStr(files(i, 2)))
            Next
        End If
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Html, "<form[^>]*action=""([^""]*)""").Groups(1).Value)
        Return Receive(Client.PostAsync(New Uri(Url, action), form).Result)
    End Function

    ''' <summary>Fires a postback link (javascript:__doPostBack) whose target ends with the given ID.</summary>
    Public Function PostBack(ByVal id As String) As String
        Dim target As String = Regex.Match(Html, "__doPostBack\(&#39;([^&]*\$" & id & "[^&]*)&#39;").Groups(1).Value
        Return Post({{"__EVENTTARGET", target}})
    End Function

    ''' <summary>The form field name and value of the check box labelled with the given text.</summary>
    Public Function CheckBox(ByVal label As String) As String()
        Dim m As Match = Regex.Match(Html, "name=""([^""]*)"" value=""([^""]*)"" /><label[^>]*>" & Regex.Escape(label) & "<")
        Assert.True(m.Success, "no check box " & label)
        Return {m.Groups(1).Value, m.Groups(2).Value}
    End Function

    Private Function FieldName(ByVal id As String) As String
        If id.StartsWith("__") OrElse id.Contains("$") Then Return id
        Dim suffix As String = If(id.EndsWith(".x") OrElse id.EndsWith(".y"), id.Substring(id.Length - 2), "")
        Dim m As Match = Regex.Match(Html, "name=""([^""]*\$" & Regex.Escape(id.Substring(0, id.Length - suffix.Length)) & ")""")
        Assert.True(m.Success, "no form field " & id & " on " & Url.ToString())
        Return m.Groups(1).Value & suffix
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\b" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    Private Function Receive(ByVal response As HttpResponseMessage) As String
        Url = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Url.ToString() & " answered " & CInt(response.StatusCode) & ": " & Html)
        Assert.True(DatabaseHandles() = 0, Url.ToString() & " left the database open")
        Return Html
    End Function

    ''' <summary>How many handles the site's server still holds on its database, once a page has answered.</summary>
    Private Shared Function DatabaseHandles() As Integer
        Return Process.GetProcessesByName("mono").Sum(
            Function(server) IO.Directory.GetFiles("/proc/" & server.Id & "/fd").Count(
                Function(fd) If(New IO.FileInfo(fd).LinkTarget, "").EndsWith("/Restaurants.sqlite")))
    End Function

    ''' <summary>Registers a new member, who is then signed in on EditProfile.aspx; returns the name.</summary>
    Public Function SignUp(Optional ByVal password As String = "secret!1") As String
        Dim name As String = "m" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Open("Register.aspx")
        Post({{"UserName", name}, {"Password", password}, {"ConfirmPassword", password}, {"Email", name & "@example.org"},
              {"Question", "Gluten?"}, {"Answer", "No"}, {"StepNextButtonButton", "Create User"}})
        Return name
    End Function

    ''' <summary>The file that the site saved for an upload, read back through the site.</summary>
    Public Function Download(ByVal appPath As String) As Byte()
        Return Client.GetByteArrayAsync(Site & appPath.TrimStart("~"c, "/"c)).Result
    End Function
End Class
