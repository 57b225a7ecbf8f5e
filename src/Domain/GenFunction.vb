Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>General helpers of the pages: dates in fixed formats and the error log.</summary>
    Public Class GenFunction

        ''' <summary>Parses text exactly in format; text that is not such a date leaves value as it was.</summary>
        Public Sub ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String)
            Dim parsed As DateTime
            If DateTime.TryParseExact(Trim(text), format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
            End If
        End Sub

        Public Function GetDateString(ByVal value As DateTime, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Appends one entry to the day's log file in the folder of the LogFolder setting
        ''' (relative to the application's folder), creating the folder when it is missing.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal s1 As String, ByVal s2 As String)
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "Error_" & DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & ".log"),
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine &
                ex.GetType().FullName & ": " & ex.Message & Environment.NewLine & ex.StackTrace & Environment.NewLine &
                s1 & " " & s2 & Environment.NewLine & Environment.NewLine)
        End Sub

    End Class
End Namespace
