Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ''' <summary>Sends a request with no signed-in user to the hospital system's sign-in, to come back here.</summary>
        Public Sub CheckSession()
            Dim _Context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(Convert.ToString(_Context.Session("UserCode"))) Then
                _Context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(_Context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>Runs the script once the page's elements exist, on a full load and after a partial postback.</summary>
        Public Sub RunScript(ByVal oPage As Page, ByVal sScript As String, ByVal bOnReady As Boolean)
            If Not sScript.TrimEnd().EndsWith(";") Then
                sScript &= ";"
            End If
            If bOnReady Then
                sScript = "$(document).ready(function() {   " & sScript & "});"
            End If
            ScriptManager.RegisterStartupScript(oPage, oPage.GetType, sScript, sScript, True)
        End Sub

        ''' <summary>Appends the time, the message and the exception to the day's log file in App_Data.</summary>
        Public Sub AddToLogFile(ByVal sMessage As String, ByVal oException As Exception, ByVal sSource As String, ByVal sDetail As String)
            Dim _Folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(_Folder)
            File.AppendAllText(Path.Combine(_Folder, "Log_" & DateTime.Now.ToString("yyyyMMdd") & ".txt"),
                               DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sMessage & " " & sSource & " " & sDetail & Environment.NewLine &
                               Convert.ToString(oException) & Environment.NewLine)
        End Sub

    End Class

End Namespace
