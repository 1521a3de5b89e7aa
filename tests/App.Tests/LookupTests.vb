Imports System.Net.Http
Imports System.Text
Imports System.Web.Script.Serialization
Imports Xunit

Public Class LookupTests

    ''' <summary>
    ''' Posts {"searchText": ...} as JSON to a page method. The reply's "d" array becomes the rows,
    ''' each a Dictionary(Of String, Object), and .Result blocks until the call is done.
    ''' </summary>
    Private Shared Function Lookup(ByVal method As String, ByVal searchText As String) As ArrayList
        Dim body = New JavaScriptSerializer().Serialize(New Dictionary(Of String, String) From {{"searchText", searchText}})
        Using client As New HttpClient()
            Dim response = client.PostAsync(PageClient.BaseUrl & PageClient.PagePath & "/" & method, New StringContent(body, Encoding.UTF8, "application/json")).Result
            Dim answer = New JavaScriptSerializer().DeserializeObject(response.Content.ReadAsStringAsync().Result)
            Return New ArrayList(CType(answer("d"), Object()))
        End Using
    End Function

    <Theory>
    <InlineData("GetItems", "para", "IT_CODE", "I001")>
    <InlineData("GetSuppliers", "apex", "SU_CODE", "SU02")>
    <InlineData("GetTaxes", "18", "TX_CODE", "T18")>
    Public Sub EachLookupFindsTheSeededMatchAndNothingForAnUnknownText(ByVal method As String, ByVal searchText As String, ByVal codeField As String, ByVal code As String)
        Dim rows = Lookup(method, searchText)
        ' Each seeded search text matches one record, while "zzqx" matches none and gives an empty
        ' array, not an error.
        Assert.Single(rows)
        Assert.Equal(code, CType(rows(0), Dictionary(Of String, Object))(codeField))
        Assert.Empty(Lookup(method, "zzqx"))
    End Sub

End Class
