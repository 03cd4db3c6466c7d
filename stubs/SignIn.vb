' STAND-IN for the hospital system's sign-in, which is not part of this screen. It is not the real sign-in:
' it takes any user and hospital code typed in, puts them in the session (UserCode, HoCode) that the
' screens read, and returns to the page that was asked for (ReturnUrl). Registered in web.config.
Imports System.Web
Imports System.Web.SessionState

Namespace Stubs

    Public Class SignInHandler
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim returnUrl As String = context.Request("ReturnUrl")
            If context.Request.HttpMethod = "POST" AndAlso context.Request.Form("UserCode") <> "" Then
                context.Session("UserCode") = context.Request.Form("UserCode")
                context.Session("HoCode") = context.Request.Form("HoCode")
                ' Only a path of this site is followed back.
                If returnUrl Is Nothing OrElse Not returnUrl.StartsWith("/") OrElse returnUrl.StartsWith("//") Then returnUrl = "/"
                context.Response.Redirect(returnUrl, False)
                Return
            End If
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
                "<h3>Sign in (stand-in)</h3><form method=""post"" action=""?ReturnUrl=" & HttpUtility.UrlEncode(returnUrl) & """>" &
                "<p><label>User code <input name=""UserCode"" id=""UserCode""></label></p>" &
                "<p><label>Hospital code <input name=""HoCode"" id=""HoCode"" value=""HO1""></label></p>" &
                "<p><input type=""submit"" id=""btnSignIn"" value=""Sign in""></p></form></body></html>")
        End Sub

    End Class

End Namespace
