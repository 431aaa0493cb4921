Imports System
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web.UI
Imports Microsoft.VisualBasic

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Helpers that the pages share: client scripts, date parsing and the error log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Registers a script on the page, as the page's own RunScript does; with addScriptTag the
        ''' script runs inside $(document).ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If (addScriptTag) Then
                Script = "$(document).ready(function() {   " & Script & "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CType(Rnd(1500), String), Script, True)
        End Sub

        ''' <summary>
        ''' Parses text written exactly in format (invariant culture) into result. Returns False, and
        ''' leaves result at Nothing, when the text does not fit the format.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
        End Function

        ''' <summary>
        ''' Appends the message and the exception's details to the log file named by the LogFilePath
        ''' setting (a relative path is taken from the application's folder).
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userId As String, ByVal formName As String)
            Dim logPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFilePath"))
            Directory.CreateDirectory(Path.GetDirectoryName(logPath))
            File.AppendAllText(logPath, DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & " " & userId & " " & formName & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

    End Class

End Namespace
