Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>General functions that the pages share: session check, scripts, log file and dates.</summary>
    Public Class GenFunction

        ''' <summary>
        ''' A missing or empty UserCode counts as an expired session, since Len of Nothing is 0. The
        ''' user is redirected to the error form with that message as the query string.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Len(context.Session("UserCode")) <= 0 Then
                context.Response.Redirect("~/ErrorForm.aspx?Message=Session Expired.")
            End If
        End Sub

        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
            ' The script text is also the registration key, so registering the same script twice
            ' on one page emits it only once.
            ScriptManager.RegisterStartupScript(page, page.GetType, script, script, addScriptTags)
        End Sub

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal screen As String)
            ' The LogFile app setting is a site path mapped to disk. Each call appends one line:
            ' the time as dd/MM/yyyy HH:mm:ss, the user code, the screen, the message and the
            ' exception text.
            Dim logFile As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            File.AppendAllText(logFile, DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & userCode & " " & screen & " " & message & " " & ex.ToString & Environment.NewLine)
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            ' The text is trimmed, then must match the format exactly in the invariant culture.
            ' For example, "31/02/1980" against dd/MM/yyyy returns False.
            Return Date.TryParseExact(text.Trim, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            ' The invariant culture keeps the separators in the format, such as "/", as written on
            ' any server culture.
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
