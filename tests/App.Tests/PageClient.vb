Imports System.Net
Imports System.Net.Http
Imports System.Linq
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
            If type = "checkbox" AndAlso Not input.Value.Contains("checked") OrElse Regex.IsMatch(input.Value, "\sdisabled=") Then Continue For
            Fields(name) = WebUtility.HtmlDecode(If(Attr(input.Value, "value"), If(type = "checkbox", "on", "")))
        Next
        For Each area As Match In Regex.Matches(html, "<textarea\b[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value)
        Next
        For Each sel As Match In Regex.Matches(html, "<select\b[^>]*name=""([^""]+)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            If Regex.IsMatch(sel.Value, "^<select[^>]*disabled") Then Continue For
            Dim chosen = Regex.Match(sel.Groups(2).Value, "<option[^>]*selected[^>]*value=""([^""]*)""|<option[^>]*value=""([^""]*)""[^>]*selected")
            Dim first = Regex.Match(sel.Groups(2).Value, "<option[^>]*value=""([^""]*)""")
            If chosen.Success Then
                Fields(sel.Groups(1).Value) = chosen.Groups(1).Value & chosen.Groups(2).Value
            ElseIf first.Success Then
                Fields(sel.Groups(1).Value) = first.Groups(1).Value
            End If
        Next
    End Sub

    ''' <summary>The name of the last control whose name ends with $suffix (a footer's is last).</summary>
    Public Function Name(ByVal suffix As String) As String
        Dim found = Regex.Matches(Html, "\sname=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).Where(Function(k) k.EndsWith("$" & suffix) OrElse k = suffix).ToList()
        If found.Count = 0 Then Throw New KeyNotFoundException(suffix)
        Return found.Last()
    End Function

    ''' <summary>Sets the field whose name ends with $suffix, as typing or a lookup does.</summary>
    Public Sub [Set](ByVal suffix As String, ByVal value As String)
        Fields(Name(suffix)) = value
    End Sub

    Public Function Value(ByVal suffix As String) As String
        Return Fields(Name(suffix))
    End Function

    ''' <summary>Posts the form as __doPostBack(target) does (buttons with a ServerClick handler).</summary>
    Public Sub PostBack(ByVal target As String)
        Submit(New Dictionary(Of String, String) From {{"__EVENTTARGET", target}, {"__EVENTARGUMENT", ""}})
    End Sub

    ''' <summary>Clicks an image button: the form goes with its name's x and y.</summary>
    Public Sub Click(ByVal imageName As String)
        Submit(New Dictionary(Of String, String) From {{"__EVENTTARGET", ""}, {"__EVENTARGUMENT", ""}, {imageName & ".x", "5"}, {imageName & ".y", "5"}})
    End Sub

    Private Sub Submit(ByVal extra As Dictionary(Of String, String))
        Dim form As New List(Of KeyValuePair(Of String, String))
        For Each field In Fields
            If Not extra.ContainsKey(field.Key) Then form.Add(field)
        Next
        form.AddRange(extra)
        Dim body = String.Join("&", form.Select(Function(f) Web.HttpUtility.UrlEncode(f.Key) & "=" & Web.HttpUtility.UrlEncode(If(f.Value, ""))))
        Dim response = _client.PostAsync(PagePath, New StringContent(body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        If response.StatusCode <> HttpStatusCode.OK Then Throw New InvalidOperationException("postback answered " & response.StatusCode.ToString())
        Load(response.Content.ReadAsStringAsync().Result)
    End Sub

    ''' <summary>True when the response runs ShowError with this type and message.</summary>
    Public Function Shows(ByVal type As String, ByVal message As String) As Boolean
        Return Html.Contains("ShowError('" & type & "','" & message & "')")
    End Function

    ''' <summary>The item grid's item codes, in order.</summary>
    Public Function GridItems() As List(Of String)
        Return Fields.Where(Function(f) Regex.IsMatch(f.Key, "^RptrAdjustItem\$ctl\d+\$hdnItCode$")).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>The batch numbers of the batch dialog's rows, in order (none when it is closed).</summary>
    Public Function DialogBatches() As List(Of String)
        Return Fields.Where(Function(f) Regex.IsMatch(f.Key, "^rptBatchdetails\$ctl\d+\$hdnBatch$")).Select(Function(f) f.Value).ToList()
    End Function

    ''' <summary>Picks an item in the grid's entry row, as the item lookup does, and opens its batches.</summary>
    Public Sub OpenBatches(ByVal itemCode As String, ByVal itemName As String)
        [Set]("hdnFootItCode", itemCode)
        [Set]("txt_Item", itemName)
        Click(Name("btnAddBatch"))
    End Sub

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function
End Class
