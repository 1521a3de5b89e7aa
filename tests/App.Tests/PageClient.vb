Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A browser session against the started site (SITE_URL, default http://127.0.0.1:8080): cookies,
''' sign-in through the stand-in, and postbacks of the page's own form fields.
''' </summary>
Public Class PageClient
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/PharmacyStore/MultipleItemStockAdjustment.aspx"

    Private ReadOnly _client As HttpClient
    ''' <summary>The page's form fields as the browser would post them, from the last response.</summary>
    Public ReadOnly Fields As New Dictionary(Of String, String)
    Public Property Html As String = ""

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}
    End Sub

    Public Function [Get](ByVal path As String) As HttpResponseMessage
        Return _client.GetAsync(path).Result
    End Function

    ''' <summary>Signs the user into the store and opens the page.</summary>
    Public Shared Function SignIn(Optional ByVal userCode As String = "U002", Optional ByVal store As String = "S01") As PageClient
        Dim client As New PageClient()
        Dim response = client._client.PostAsync("/Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {{"UserCode", userCode}, {"StoreCounter", store}})).Result
        If response.StatusCode <> HttpStatusCode.Found Then Throw New InvalidOperationException("sign-in failed: " & response.StatusCode.ToString())
        client.Open()
        Return client
    End Function

    Public Sub Open()
        Dim response = [Get](PagePath)
        If response.StatusCode <> HttpStatusCode.OK Then Throw New InvalidOperationException("page answered " & response.StatusCode.ToString())
        Load(response.Content.ReadAsStringAsync().Result)
    End Sub

    Private Sub Load(ByVal html As String)
        Me.Html = html
        Fields.Clear()
        For Each input As Match In Regex.Matches(html, "<input\b[^>]*>", RegexOptions.IgnoreCase)
            Dim name = Attr(input.Value, "name")
            Dim type = Attr(input.Value, "type").ToLowerInvariant()
            If name Is Nothing OrElse type = "button" OrElse type = "submit" OrElse type = "image" Then Continue For
            If type = "checkbox" AndAlso Not input.Value.Contains("checked") Then Continue For
            Fields(name) = WebUtility.HtmlDecode(If(Attr(input.Value, "value"), If(type = "checkbox", "on", "")))
        Next
        For Each area As Match In Regex.Matches(html, "<textarea\b[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each sel As Match In Regex.Matches(html, "<select\b[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim chosen = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""|<option[^>]*value=""([^""]*)""[^>]*selected")
            Dim first = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            If chosen.Success Then
                Fields(sel.Groups(1).Value) = chosen.Groups(1).Value & chosen.Groups(2).Value
            ElseIf first.Success AndAlso Not sel.Value.Contains("disabled") Then
                Fields(sel.Groups(1).Value) = first.Groups(1).Value
            End If
        Next
    End Sub

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
