Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Has no fields, so callers such as the item lookup handler simply create an instance where
    ''' they need one.
    ''' </summary>
    Public Class GenFunction

        'Sends a visitor who is not signed in to the sign-in page
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' A missing value under either key counts as signed out. Passing True ends the
            ' response, so nothing after this call runs for that request.
            If IsNothing(context.Session("UserCode")) OrElse IsNothing(context.Session("HoCode")) Then
                context.Response.Redirect("~/Login.aspx", True)
            End If
        End Sub

        Public Function GetDateString(ByVal DateValue As Date, ByVal Format As String) As String
            ' The invariant culture keeps "/" and ":" in Format literal, so "dd/MM/yyyy" yields
            ' slashes whatever the server's culture is.
            Return DateValue.ToString(Format, CultureInfo.InvariantCulture)
        End Function

        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                Script = "$(document).ready(function() {   " + Script + "});"
            End If
            ' The key joins the current second with Rnd(1500), a value in [0, 1), so two scripts
            ' registered in the same second rarely share a key. The final True makes the script
            ' manager add the script tags, whatever addScriptTag says.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
        End Sub

        'Appends the message and the exception to App_Data/ErrorLog.txt under the web root
        Public Sub AddToLogFile(ByVal Message As String, ByVal ex As Exception, ByVal UserCode As String, ByVal ModuleName As String)
            Dim logFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "ErrorLog.txt")
            ' Convert.ToString gives "" when no exception is passed, and otherwise the full
            ' exception text with its stack trace. AppendAllText creates the file but not the
            ' App_Data folder.
            File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & UserCode & " " & ModuleName & " " & Message & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        End Sub

        'Parses DateText in exactly the given format; says whether it could
        Public Function ConvertToDate(ByVal DateText As String, ByRef Result As Date, ByVal Format As String) As Boolean
            ' On failure Result is Date.MinValue, which LaundryBLL.DateBound reads as no bound.
            Return Date.TryParseExact(DateText, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
        End Function
    End Class
End Namespace
