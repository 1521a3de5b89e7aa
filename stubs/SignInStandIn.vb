Imports System.Data
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' Stand-in for the hospital's sign-in, which is not part of this program. It offers the seeded
''' users and stores, puts the chosen pair into the session keys the store pages read (UserCode,
''' UserName, HoCode, StoreCounter) and goes on to the stock adjustment page. It checks no
''' password. web.config maps it to /Login.aspx, where GenFunction.CheckSession sends users.
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim users As DataTable = StoreDb.Query("User", "SELECT USC_NAME FROM MST_USER WHERE USC_CODE = @user", "@user", context.Request.Form("UserCode"))
            Dim stores As DataTable = StoreDb.Query("Store", "SELECT MH_CODE FROM MST_STORE WHERE ST_CODE = @store", "@store", context.Request.Form("StoreCounter"))
            If users.Rows.Count = 1 AndAlso stores.Rows.Count = 1 Then
                context.Session("UserCode") = context.Request.Form("UserCode")
                context.Session("UserName") = users.Rows(0)("USC_NAME")
                context.Session("HoCode") = stores.Rows(0)("MH_CODE")
                context.Session("StoreCounter") = context.Request.Form("StoreCounter")
                context.Response.Redirect("~/PharmacyStore/MultipleItemStockAdjustment.aspx", False)
                Return
            End If
            message = "<p>Unknown user or store.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in</h1>" & message & "<form method=""post"" action=""Login.aspx"">" &
            Options("UserCode", "User", StoreDb.Query("Users", "SELECT USC_CODE, USC_NAME FROM MST_USER ORDER BY USC_CODE")) &
            Options("StoreCounter", "Store", StoreDb.Query("Stores", "SELECT ST_CODE, STC_DESC FROM MST_STORE ORDER BY ST_CODE")) &
            "<input type=""submit"" id=""btnSignIn"" value=""Sign in"" /></form></body></html>")
    End Sub

    Private Shared Function Options(ByVal name As String, ByVal label As String, ByVal rows As DataTable) As String
        Dim html As New System.Text.StringBuilder("<p><label for=""" & name & """>" & label & "</label> <select id=""" & name & """ name=""" & name & """>")
        For Each row As DataRow In rows.Rows
            html.Append("<option value=""" & HttpUtility.HtmlAttributeEncode(CStr(row(0))) & """>" & HttpUtility.HtmlEncode(CStr(row(1))) & "</option>")
        Next
        Return html.Append("</select></p>").ToString()
    End Function

End Class
