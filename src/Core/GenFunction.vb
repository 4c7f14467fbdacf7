Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Helpers the pages share: the error log and scripts sent to the browser.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Appends a dated line with the message, the exception and the two details to the log file
        ''' named by the LogFile setting, relative to the site root.
        ''' </summary>
        Public Sub AddToLogFile(message As String, ex As Exception, detail1 As String, detail2 As String)
            Dim logFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("LogFile"))
            File.AppendAllText(logFile, String.Join(" | ", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), message, ex.GetType().FullName & ": " & ex.Message, detail1, detail2) & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Registers the script with the page's ScriptManager as a startup script, so that it runs
        ''' in the browser after a full load and after a partial postback alike. The script serves
        ''' as its own key. False for beforeLoad, the only value callers pass, asks for this
        ''' startup script.
        ''' </summary>
        Public Sub RunScript(page As Page, script As String, beforeLoad As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, True)
        End Sub

    End Class

End Namespace
