Imports System.Net
Imports Xunit

Public Class OpenPageTests

    <Fact>
    Public Sub WithoutSignInThePageSendsTheUserToSignIn()
        ' This client has not signed in and does not follow redirects, so the 302 and its Location
        ' can be checked.
        Dim response = New PageClient().Get(PageClient.PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/Login.aspx", response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub SignedInThePageShowsItsHeaderAndTheItemEntryRow()
        ' The header shows the store, the user and today's date; the date is formatted with the
        ' invariant culture to match the page.
        Dim page = PageClient.SignIn("U002", "S01")
        Assert.Contains(">City General Hospital</div>", page.Html)
        Assert.Contains(">Ravi Kumar</div>", page.Html)
        Assert.Contains(">" & DateTime.Now.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "</div>", page.Html)
        Assert.Contains("id=""RptrAdjustItem_ctl01_txt_Item""", page.Html)
        ' A server fault would render an error page instead of failing the request.
        Assert.DoesNotContain("Server Error", page.Html)
        Assert.DoesNotContain("Exception", page.Html)
    End Sub

End Class
