Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>General helpers of the pages: client script, dates and the error log.</summary>
    Public Class GenFunction

        ''' <summary>
        ''' Registers the script to run in the browser once the page, or the UpdatePanel update,
        ''' has rendered. Each call gets a key of its own, so no call drops another, and ends its own
        ''' line, so a script without a closing semicolon does not run into the next.
        ''' </summary>
        Public Sub RunScript(page As System.Web.UI.Page, script As String, addScriptTags As Boolean)
            System.Web.UI.ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script & vbCrLf, addScriptTags)
        End Sub

        ''' <summary>
        ''' Parses the text in exactly that format; on bad text it returns False and leaves
        ''' <paramref name="result"/> as it was.
        ''' </summary>
        Public Function ConvertToDate(text As String, ByRef result As Date, format As String) As Boolean
            Dim parsed As Date
            If Not Date.TryParseExact(text, format, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, parsed) Then Return False
            result = parsed
            Return True
        End Function

        Public Function GetDateString(value As Date, format As String) As String
            Return value.ToString(format, System.Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Appends one line to the log file of the "LogFile" setting (relative to the application's
        ''' folder): the time, the message, the exception, and the user and page it came from.
        ''' </summary>
        Public Sub AddToLogFile(message As String, ex As Exception, userCode As String, pageName As String)
            Dim path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, System.Configuration.ConfigurationManager.AppSettings("LogFile"))
            IO.File.AppendAllText(path, String.Join(" | ", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), message, ex.ToString().Replace(Environment.NewLine, " "), userCode, pageName) & Environment.NewLine)
        End Sub

    End Class

End Namespace
