Imports System.IO
Imports System.Web.Hosting

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        ''' <summary>Appends the message and the exception to the log file that the LogFile setting names.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
            Dim path As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & detail1 & " " & detail2 &
                               Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub
    End Class
End Namespace
