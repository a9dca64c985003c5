''' <summary>
''' Helpers shared by the laundry pages: session check, client scripts, dates and the error log.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Sends a request with no signed-in user to the sign-in page, with the way back to where it was.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("UserCode") Is Nothing OrElse context.Session("UserCode").ToString() = "" Then
            context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
        End If
    End Sub

    ''' <summary>
    ''' Registers a client script that runs after a full load and after an UpdatePanel postback.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal onLoad As Boolean)
        ' onLoad True: the script waits until the page has loaded; False: it runs where it is written.
        If onLoad Then script = "$(function () { " & script & " });"
        ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
    End Sub

    Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Parses text written exactly in the format; False when it is not a date in it.
    ''' </summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    ''' <summary>
    ''' Appends the message and the exception to App_Data/ErrorLog.txt.
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userCode As String)
        Dim logFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "ErrorLog.txt")
        File.AppendAllText(logFile, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} {3}{4}{5}{4}", Now, formName, userCode, message, vbCrLf, ex))
    End Sub
End Class
