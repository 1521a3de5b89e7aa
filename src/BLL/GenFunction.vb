Imports System.Globalization
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Page helpers shared by the store pages: the session check, client scripts, the error log
    ''' and dd/MM/yyyy dates.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request with no signed-in user, store or hospital in its session to the sign-in
        ''' page and ends it there.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing OrElse context.Session("StoreCounter") Is Nothing OrElse context.Session("HoCode") Is Nothing Then
                context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        ''' <summary>
        ''' Runs the script in the browser after the page or the partial (UpdatePanel) update has
        ''' loaded. Each call gets its own key, so every script of a request runs, in call order.
        ''' The flag does not change how the script is sent.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            Dim count As Integer = CInt(If(HttpContext.Current.Items("RunScriptCount"), 0)) + 1
            HttpContext.Current.Items("RunScriptCount") = count
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & count, script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to App_Data/error.log. It never throws, because
        ''' it is called from Catch blocks.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal extra1 As String, ByVal extra2 As String)
            Try
                Dim path As String = System.IO.Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "error.log")
                System.IO.File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & extra1 & " " & extra2 & vbLf & Convert.ToString(ex) & vbLf)
            Catch
            End Try
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>True when the text is a date in exactly the given format.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

    End Class

End Namespace
