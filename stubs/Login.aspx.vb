' Stand-in for the hospital system's sign-in, which is not part of this code: a small form that puts
' the user code and hospital code into the session and sends the browser back to where it came from.
Imports System.Web
Imports System.Web.UI

Namespace ASP

    Public Class login_aspx
        Inherits Page
        Implements System.Web.SessionState.IRequiresSessionState

        Private _Message As String = ""

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Request.HttpMethod = "POST" Then
                If String.IsNullOrWhiteSpace(Request.Form("UserCode")) Then
                    _Message = "Enter your user code."
                Else
                    Session("UserCode") = Request.Form("UserCode").Trim()
                    Session("HoCode") = Request.Form("HoCode")
                    Response.Redirect(If(Request.QueryString("ReturnUrl"), "~/"), True)
                End If
            End If
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            writer.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                         "<p id=""message"">" & HttpUtility.HtmlEncode(_Message) & "</p>" &
                         "<label>User code <input name=""UserCode"" /></label> " &
                         "<label>Hospital code <input name=""HoCode"" value=""H01"" /></label> " &
                         "<input type=""submit"" value=""Sign in"" /></form></body></html>")
        End Sub

    End Class

End Namespace
