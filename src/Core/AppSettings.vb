Imports System.Configuration
Imports System.IO

Namespace Cylaza.Mediware.CAS.Core
    Public Class AppSettings
        ''' <summary>Appends a line (and the exception, if any) to the day's log in the folder of appSettings "LogFolder".</summary>
        Public Sub SaveTextToFile(text As String, ex As Exception, a As String, b As String)
            File.AppendAllText(Path.Combine(ConfigurationManager.AppSettings("LogFolder"), "CAS_" & Date.Now.ToString("yyyyMMdd") & ".log"),
                               Date.Now.ToString("yyyy-MM-dd HH:mm:ss ") & text & If(ex Is Nothing, "", " " & ex.ToString()) & Environment.NewLine)
        End Sub
    End Class
End Namespace
