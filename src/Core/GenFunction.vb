Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ' Each script gets a key of its own, so that several scripts can run in one request. Registered
        ' with the page, ScriptManager sends it after a full postback and after a partial one alike. After a
        ' full one the scripts stand in one block, so each ends its own line: some have no semicolon.
        Public Sub RunScript(ByVal page As Page, ByVal sScript As String, ByVal bOnLoad As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString("N"), sScript & vbCrLf, True)
        End Sub

        Public Function ConvertToDate(ByVal sText As String, ByRef dValue As Date, ByVal sFormat As String) As Boolean
            Return Date.TryParseExact(sText, sFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, dValue)
        End Function

        Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sUser As String, ByVal sModule As String)
            File.AppendAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "ErrorLog.txt"),
                               Date.Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & sUser & " " & sModule & " " & sMessage & vbCrLf & ex.ToString() & vbCrLf)
        End Sub

    End Class

End Namespace
