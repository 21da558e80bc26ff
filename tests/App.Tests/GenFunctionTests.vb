''' <summary>
''' Checks ConvertToDate and AddToLogFile. ConvertToDate must take only the exact format and must
''' leave the ByRef result unchanged on failure. For AddToLogFile, the test finds its own entry by a
''' fresh GUID marker, since the log accumulates across runs. It expects LogFolder to name Logs.
''' </summary>
Public Class GenFunctionTests

    Private ReadOnly _genFun As New GenFunction

    <Fact>
    Public Sub ConvertToDateTakesOnlyTheGivenFormat()
        Dim result As Date = #1/2/2000#

        Assert.False(_genFun.ConvertToDate("2026-12-15", result, "dd/MM/yyyy"))
        Assert.Equal(#1/2/2000#, result)
        Assert.True(_genFun.ConvertToDate("15/12/2026", result, "dd/MM/yyyy"))
        Assert.Equal(#12/15/2026#, result)
    End Sub

    <Fact>
    Public Sub AddToLogFileAppendsAnEntryNamingTheException()
        Dim marker As String = Guid.NewGuid().ToString()

        _genFun.AddToLogFile("Method : Save , Exception: " & marker, New FormatException("not a number"), "V1", "ER")

        Dim log As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs", "ErrorLog.txt"))
        Dim entry As String = log.Substring(log.IndexOf(marker))
        Assert.Contains("System.FormatException: not a number", entry)
        Assert.Contains("V1 ER", entry)
    End Sub

End Class
