Imports System.Web
Imports System.Web.SessionState

' Stand-in for the hospital system's sign-in (~/Login.aspx): no password check; it puts the user code,
' user name and hospital code into the session and goes to the In-Theatre screen.
Public Class LoginHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim form As Specialized.NameValueCollection = context.Request.Form
        If context.Request.HttpMethod = "POST" AndAlso Len(form("UserCode")) > 0 Then
            context.Session("UserCode") = form("UserCode")
            context.Session("UserName") = form("UserName")
            context.Session("HoCode") = form("HoCode")
            context.Response.Redirect("~/Theatre/InsideTheatreScreen.aspx", False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post""><h3>Sign in</h3>" &
            "<p>User code <input name=""UserCode"" /></p><p>User name <input name=""UserName"" /></p>" &
            "<p>Hospital code <input name=""HoCode"" /></p><input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
