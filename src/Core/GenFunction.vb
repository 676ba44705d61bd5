Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction
        ''' <summary>
        ''' Succeeds only when value matches format exactly under the invariant culture, so ISO or
        ''' month-first dates fail against dd/MM/yyyy; on failure, result is set to
        ''' DateTime.MinValue.
        ''' </summary>
        Public Function ConvertToDate(ByVal value As String, ByRef result As DateTime, ByVal format As String) As Boolean
            Return DateTime.TryParseExact(value, format, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, result)
        End Function

        Public Sub RunScript(ByVal page As System.Web.UI.Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ' Each call gets a new GUID key, so every block is emitted even when the script text
            ' repeats.
            System.Web.UI.ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        ''' <summary>
        ''' Appends one line per call to App_Data/ErrorLog.txt under the application folder,
        ''' creating the folder first, with fields joined by |.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal detail As String)
            Dim logFile As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "ErrorLog.txt")
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(logFile))
            System.IO.File.AppendAllText(logFile, String.Join(" | ", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), message, ex.ToString(), source, detail) & Environment.NewLine)
        End Sub
    End Class
End Namespace
