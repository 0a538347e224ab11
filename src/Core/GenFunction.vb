Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction
        Private Shared ReadOnly LogLock As New Object

        ''' <summary>Sends a request with no signed-in user to the sign-in page and ends it there.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(context.Session("UserCode")) Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>Appends a dated entry to the log file named by the "LogFile" setting (relative to the application's root).</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal reserved1 As String, ByVal reserved2 As String)
            Dim logFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("LogFile"))
            SyncLock LogLock
                Directory.CreateDirectory(Path.GetDirectoryName(logFile))
                File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf & ex.ToString() & vbCrLf)
            End SyncLock
        End Sub
    End Class
End Namespace
