Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Helpers the pages share: client scripts, date parsing and the error log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Registers the script to run when the page has loaded, under a key of its own so that
        ''' every call runs.
        ''' </summary>
        Public Sub RunScript(page As Page, script As String, addScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, addScriptTags)
        End Sub

        ''' <summary>
        ''' Parses text in exactly the given format. On success sets result and returns True;
        ''' otherwise returns False and leaves result as it was.
        ''' </summary>
        Public Function ConvertToDate(text As String, ByRef result As Date, format As String) As Boolean
            Dim parsed As Date
            If Not Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                Return False
            End If
            result = parsed
            Return True
        End Function

        ''' <summary>
        ''' Appends one entry to ErrorLog.txt in the folder named by the LogFolder setting (relative
        ''' to the application's folder), creating the folder.
        ''' </summary>
        Public Sub AddToLogFile(message As String, ex As Exception, visitNo As String, callFrom As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"),
                               $"{Date.Now:yyyy-MM-dd HH:mm:ss} {message}{vbCrLf}{ex}{vbCrLf}{visitNo} {callFrom}{vbCrLf}{vbCrLf}")
        End Sub

    End Class

End Namespace
