Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

'Helpers shared by the pharmacy store pages: session check, logging, dates and client scripts.
Public Class GenFunction

    'Sends a request whose session holds no signed-in user to the sign-in page; the page's work stops there.
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session Is Nothing OrElse Convert.ToString(context.Session("UserCode")).Trim.Length = 0 Then
            context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl"), True)
        End If
    End Sub

    'Appends the time, the message and the exception to the log file named in web.config.
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal details As String)
        Dim path As String = ConfigurationManager.AppSettings("LogFile")
        If HttpContext.Current IsNot Nothing Then path = HttpContext.Current.Server.MapPath(path)
        SyncLock GetType(GenFunction)
            File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & source & " " & details & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        End SyncLock
    End Sub

    'Reads a dd/MM/yyyy text; a text that is no such date leaves the date as it was.
    Public Sub ConvertToDate(ByVal text As String, ByRef result As Date)
        Dim parsed As Date
        If Date.TryParseExact(Convert.ToString(text).Trim, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
            result = parsed
        End If
    End Sub

    'Runs the script in the browser after a full or a partial (UpdatePanel) postback; every call of a request runs.
    'The callers' flag changes nothing: one registration serves both kinds of postback.
    Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal flag As Boolean = True)
        ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
    End Sub

    Public Function GetClientIPAddress() As String
        Return HttpContext.Current.Request.UserHostAddress
    End Function

    Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function
End Class
