Imports System.IO
Imports System.Web

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Helpers the billing screens share.</summary>
    Public Class GenFunction

        ''' <summary>Sends a user without a session to the host program's sign-in.</summary>
        Public Sub CheckSession()
            If HttpContext.Current.Session("UserCode") Is Nothing Then
                HttpContext.Current.Response.Redirect("~/Login.aspx")
            End If
        End Sub

        ''' <summary>Parses text in exactly that format (invariant culture); False when it does not parse.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, result)
        End Function

        ''' <summary>Runs the script once the page is shown, after a full load and after an UpdatePanel postback;
        ''' onReady waits for the document to be ready.</summary>
        Public Sub RunScript(ByVal page As Web.UI.Page, ByVal script As String, ByVal onReady As Boolean)
            If onReady Then
                script = "$(function () { " & script & " });"
            End If
            Web.UI.ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        End Sub

        ''' <summary>Appends the time, the message and the exception to App_Data/ErrorLog.txt.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal formName As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userCode & " " & formName & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>The first X-Forwarded-For address, else the request's remote address.</summary>
        Public Function GetClientIPAddress() As String
            Dim request As HttpRequest = HttpContext.Current.Request
            Dim forwarded As String = request.ServerVariables("HTTP_X_FORWARDED_FOR")
            If Not String.IsNullOrEmpty(forwarded) Then
                Return forwarded.Split(","c)(0).Trim()
            End If
            Return request.UserHostAddress
        End Function
    End Class
End Namespace
