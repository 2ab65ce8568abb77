Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>General helpers of the hospital system's pages.</summary>
    Public Class GenFunction

        Private Shared ReadOnly LogLock As New Object

        ''' <summary>Registers the script to run in the browser when the response loads. Every call gets a key of its
        ''' own, so that each script given in one response runs.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTags As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, addScriptTags)
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        Public Function GetGender(ByVal sex As Object) As String
            Select Case Convert.ToString(sex).Trim().ToUpperInvariant()
                Case "M" : Return "Male"
                Case "F" : Return "Female"
                Case Else : Return ""
            End Select
        End Function

        ''' <summary>Parses text written in the exact format; False where it is not.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>Appends the message and the exception to the log file named by the "LogFile" setting.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal moduleName As String, ByVal userCode As String)
            Dim path As String = Hosting.HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            SyncLock LogLock
                Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
                File.AppendAllText(path, String.Join(" | ", Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), moduleName, userCode, message) & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
            End SyncLock
        End Sub

    End Class

End Namespace
