Imports System.Globalization
Imports System.IO

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Helpers every page of the care desk uses: the sign-in gate, client scripts, the error log
    ''' and date text.
    ''' </summary>
    Public Class GenFunction
        ''' <summary>
        ''' Sends a request with no signed-in user to the sign-in page, which comes back to this
        ''' URL.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(CStr(context.Session("UserCode"))) Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" + HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>
        ''' Registers a script block on any page the way the pages' own RunScript does: with
        ''' addScriptTag it waits for the DOM, and each call gets its own key so all of them run.
        ''' </summary>
        Public Sub RunScript(page As Page, script As String, addScriptTag As Boolean)
            If addScriptTag Then script = "$(document).ready(function() {   " + script + "});"
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CStr(Rnd(1500)), script, True)
        End Sub

        ''' <summary>
        ''' Appends the message and the exception to App_Data/Error.log.
        ''' </summary>
        Public Sub AddToLogFile(message As String, ex As Exception, detail1 As String, detail2 As String)
            File.AppendAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "Error.log"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + message + " " + detail1 + " " + detail2 + Environment.NewLine + ex.ToString() + Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Reads text written in the given format, or failing that in the current culture's
        ''' form. Text that is neither leaves value at Date.MinValue.
        ''' </summary>
        Public Sub ConvertToDate(text As String, ByRef value As Date, format As String)
            If Not Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then
                Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, value)
            End If
        End Sub

        Public Function GetDateString(value As Date, format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
