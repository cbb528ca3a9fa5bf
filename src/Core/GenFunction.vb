Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction
        ' A user who has not signed in goes to the sign-in page.
        Public Sub CheckSession()
            If HttpContext.Current.Session("UserCode") Is Nothing Then
                HttpContext.Current.Response.Redirect(ConfigurationManager.AppSettings("SignInPage"))
            End If
        End Sub

        ' Has the browser run the script: after the page's controls when startup is True, else before them.
        ' Each call gets a key of its own, so that no script replaces another.
        Public Sub RunScript(page As Page, script As String, startup As Boolean)
            Dim key As String = Guid.NewGuid().ToString()
            If startup Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), key, script, True)
            End If
        End Sub

        Public Sub AddToLogFile(message As String, ex As Exception, extra1 As String, extra2 As String)
            Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "AppLog.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & If(ex Is Nothing, "", " " & ex.ToString()) & Environment.NewLine)
        End Sub

        Public Function GetClientIPAddress() As String
            Dim request As HttpRequest = HttpContext.Current.Request
            Dim forwarded As String = request.ServerVariables("HTTP_X_FORWARDED_FOR")
            Return If(String.IsNullOrEmpty(forwarded), request.UserHostAddress, forwarded.Split(","c)(0).Trim())
        End Function

        Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function
    End Class
End Namespace
