Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>
''' Helpers shared by the pharmacy screens: the session check, scripts run in the browser after a
''' postback, the log file and the dd/MM/yyyy date conversions.
''' </summary>
Public Class GenFunction
    Private Shared _scriptCount As Integer

    ''' <summary>Sends a request without a signed-in user to the sign-in page, which returns to it.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session Is Nothing OrElse context.Session("UserCode") Is Nothing OrElse context.Session("StoreCounter") Is Nothing Then
            Dim signIn As String = Global.System.Configuration.ConfigurationManager.AppSettings("SignInPage")
            context.Response.Redirect(VirtualPathUtility.ToAbsolute(signIn) & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    ''' <summary>
    ''' Registers a script that the browser runs after this full or partial postback. Each call gets
    ''' its own key, so calls in a row all run. With runOnReady the script waits for the document.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal runOnReady As Boolean)
        Dim key As String = "GenFunctionScript" & Threading.Interlocked.Increment(_scriptCount)
        If runOnReady Then script = "$(function () { " & script & " });"
        ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
    End Sub

    ''' <summary>Appends the message and the exception to the log file that the LogFile setting names.</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal extra As String)
        If TypeOf ex Is Threading.ThreadAbortException Then Return
        Dim path As String = Global.System.Configuration.ConfigurationManager.AppSettings("LogFile")
        If String.IsNullOrEmpty(path) Then Return
        SyncLock GetType(GenFunction)
            File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & userCode & extra & Environment.NewLine & If(ex Is Nothing, "", ex.ToString() & Environment.NewLine))
        End SyncLock
    End Sub

    Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Reads text in the given format into value; False, and value untouched, when it does not fit.</summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Dim parsed As Date
        If Not Date.TryParseExact(If(text, "").Trim(), format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then Return False
        value = parsed
        Return True
    End Function
End Class
