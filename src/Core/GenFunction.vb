Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction

        ' Sends a user without a session to sign in.
        Public Sub CheckSession()
            ' Len of Nothing is 0, so a missing UserCode redirects just as an empty one does. The
            ' one-argument Redirect also ends the response.
            If Len(HttpContext.Current.Session("UserCode")) <= 0 Then
                HttpContext.Current.Response.Redirect("~/Login.aspx")
            End If
        End Sub

        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
            ' The script text doubles as the registration key, so the same script registered twice
            ' in one request is emitted once.
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, addScriptTags)
        End Sub

        Public Function ConvertToDate(ByVal value As String, ByRef result As DateTime, ByVal format As String) As Boolean
            ' Accepts only the exact format under the invariant culture. For example, a yyyy-MM-dd
            ' text checked against dd/MM/yyyy returns False.
            Return DateTime.TryParseExact(value, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal details As String)
            Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(folder)
            ' Each entry is one line holding the timestamp, message, source and details, followed
            ' by ex.ToString() on the next line. ex is dereferenced, so it must be given.
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & source & " " & details & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

        Public Function GetClientIPAddress() As String
            Return HttpContext.Current.Request.UserHostAddress
        End Function
    End Class
End Namespace
