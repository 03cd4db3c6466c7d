Imports System.Configuration
Imports System.IO

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Helpers the screens share: scripts for the browser, the error log and the session check.</summary>
    Public Class GenFunction

        ''' <summary>
        ''' Runs the script in the browser after the full or partial postback that registers it;
        ''' every call's script runs, in the order of the calls. With onPageReady the script waits until the page is ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal onPageReady As Boolean)
            Dim count As Integer = CInt(If(page.Items("RunScriptCount"), 0)) + 1
            page.Items("RunScriptCount") = count
            If onPageReady Then script = "$(function () { " & script & " });"
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & count, script, True)
        End Sub

        ''' <summary>Appends the message and the exception to the error log file that web.config names (ErrorLogPath).</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal remarks As String)
            Dim logPath As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("ErrorLogPath"))
            Directory.CreateDirectory(Path.GetDirectoryName(logPath))
            File.AppendAllText(logPath, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} {3}{4}{5}{4}{4}", Date.Now, userCode, remarks, message, Environment.NewLine, ex))
        End Sub

        ''' <summary>Sends a user who has not signed in to the sign-in page (SignInUrl), which brings them back here.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

    End Class

End Namespace
