Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

' Shared helpers of the pharmacy store pages.
Public Class GenFunction

    ' Sends a browser whose session holds no store counter to the sign-in, which brings it back here.
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("StoreCounter") Is Nothing Then
            context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
        End If
    End Sub

    ' Runs the script in the browser after a full load and after each async postback; every call gets a key of its own.
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
        ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, addScriptTags)
    End Sub

    ' Appends the time, the message and the exception to the site's log in App_Data.
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal detail As String)
        Dim path As String = HttpContext.Current.Server.MapPath("~/App_Data/ErrorLog.log")
        File.AppendAllText(path, Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
    End Sub

    Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
    End Function

    Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function
End Class
