''' <summary>
''' A browser's session with the site that start.sh serves: it signs in through the stand-in, opens
''' the page and posts back through UpdatePanel1 the way the page's buttons do.
''' </summary>
Public Class PageClient
    Public Const Site As String = "http://127.0.0.1:8080"
    Public Const PagePath As String = "/Theatre/PreviouslyCompletedSurgeryList.aspx"
    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()}) With {.BaseAddress = New Uri(Site)}
    Private ReadOnly _fields As New Dictionary(Of String, String)

    ''' <summary>The address that the last answer came from, after its redirects.</summary>
    Public Property LastUri As Uri

    ''' <summary>Signs in to the given hospital, which opens the page; with Nothing, does not.</summary>
    Public Sub New(Optional hoCode As String = "T1")
        If hoCode IsNot Nothing Then SignIn("/Login.aspx", hoCode)
    End Sub

    Public Function SignIn(loginUri As String, hoCode As String) As String
        Return Send(New HttpRequestMessage(HttpMethod.Post, loginUri) With {.Content = New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"HoCode", hoCode}})})
    End Function

    Public Function Open(Optional query As String = "") As String
        Return Send(New HttpRequestMessage(HttpMethod.Get, PagePath & query))
    End Function

    ''' <summary>Clicks the button with the boxes and the mode as given, and returns the panel's delta.</summary>
    Public Function Click(button As String, Optional ptNo As String = "", Optional ptName As String = "", Optional mode As String = "AW") As String
        Dim form As New Dictionary(Of String, String) From {
            {"ScriptManager1", "UpdatePanel1|" & button}, {"__ASYNCPOST", "true"}, {"txtPtNo", ptNo}, {"txtPtName", ptName}, {"cmbSearch", mode}}
        For Each field In _fields
            form(field.Key) = field.Value
        Next
        form("__EVENTTARGET") = button
        Dim request As New HttpRequestMessage(HttpMethod.Post, PagePath) With {.Content = New FormUrlEncodedContent(form)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return Send(request)
    End Function

    ''' <summary>Sends the request and keeps the page state fields of its answer, full page or delta.</summary>
    Private Function Send(request As HttpRequestMessage) As String
        Dim response = _client.Send(request)
        LastUri = response.RequestMessage.RequestUri
        Dim text = response.Content.ReadAsStringAsync().Result
        For Each field As Match In Regex.Matches(text, "id=""(__\w+)"" value=""([^""]*)""|\|hiddenField\|(__\w+)\|([^|]*)\|")
            _fields(field.Groups(1).Value & field.Groups(3).Value) = field.Groups(2).Value & field.Groups(4).Value
        Next
        Return text
    End Function

    ''' <summary>The list's rows, each as the texts of its cells.</summary>
    Public Shared Function Rows(html As String) As List(Of String())
        Return Regex.Matches(html, "<tr id=""\w*TrRow\w*"">(.*?)</tr>", RegexOptions.Singleline).Select(
            Function(row) Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(
                Function(cell) Net.WebUtility.HtmlDecode(Regex.Replace(cell.Groups(1).Value, "<[^>]*>", "").Trim())).ToArray()).ToList()
    End Function

    ''' <summary>The patient numbers that the list shows, in its order.</summary>
    Public Shared Function Numbers(html As String) As String()
        Return Rows(html).Select(Function(cells) cells(1)).ToArray()
    End Function
End Class
