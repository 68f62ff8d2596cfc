' STAND-IN: sign-in belongs to the wider hospital system, which is not part of this project.
' This plain page only lets the Operation Notes page run: it takes a user code, user name and
' hospital code, puts them in Session (UserCode, UserName, HoCode) and returns to ReturnUrl. It
' checks no password and is not a sign-in service.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "")
        If context.Request.HttpMethod = "POST" AndAlso If(context.Request.Form("UserCode"), "") <> "" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("UserName") = context.Request.Form("UserName")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(If(returnUrl = "", "~/", returnUrl), False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
            "<form method=""post""><p>Sign-in stand-in: the hospital system's sign-in is not part of this project.</p>" &
            "<label>User code <input name=""UserCode"" /></label> <label>User name <input name=""UserName"" /></label> " &
            "<label>Hospital code <input name=""HoCode"" /></label>" &
            "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
            " <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub

End Class
