Imports System.Globalization

Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction
        Public Sub CheckSession()
            If HttpContext.Current.Session("UserCode") Is Nothing Then HttpContext.Current.Response.Redirect("ErrorForm.aspx?Message=Session Expired.")
        End Sub

        Public Function GetDateString(value As Date, format As String) As String
            Return value.ToString(format)
        End Function

        ''' <summary>Parses text in the given format of the current culture, else as any date the culture reads.</summary>
        Public Sub ConvertToDate(text As String, ByRef result As Date, format As String)
            If Not Date.TryParseExact(text, format, CultureInfo.CurrentCulture, DateTimeStyles.None, result) Then Date.TryParse(text, result)
        End Sub

        ''' <summary>Runs the script in the browser after this full or UpdatePanel postback.</summary>
        Public Sub RunScript(page As Page, script As String, flag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Sub AddToLogFile(message As String, ex As Exception, a As String, b As String)
            Call New AppSettings().SaveTextToFile(message, ex, a, b)
        End Sub

        Public Function GetClientIPAddress() As String
            Dim r = HttpContext.Current.Request
            Return If(r.Headers("X-Forwarded-For"), r.UserHostAddress)
        End Function
    End Class
End Namespace
