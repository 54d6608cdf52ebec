Imports System.Text
Imports System.Web
Imports Cylaza.Sysatro.CAS.Core

''' <summary>Answers the requests of the EMR pages' scripts; a page with no markup.</summary>
Partial Class AjaxRequest
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private _genFun As New GenFunction

    ''' <summary>
    ''' CheckSession runs before anything else; without a user code in the session it redirects to
    ''' sign-in and ends the response, so no list is written. A ReqType other than the one case
    ''' writes nothing.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        _genFun.CheckSession()

        Select Case Request("ReqType")
            Case "EMR-LoadSpecialcareTemplate"
                ' ShowAll counts only when it is exactly the lowercase text true; any other value,
                ' or none, lists only this doctor's templates.
                Response.Write(LoadSpecialcareTemplate(Request("DoCode"), Request("ShowAll") = "true"))
        End Select
    End Sub

    ''' <summary>The doctor's special care templates (every doctor's with bShowAll) as the Templates window's list.</summary>
    Private Function LoadSpecialcareTemplate(ByVal sDoCode As String, ByVal bShowAll As Boolean) As String
        Dim sb As New StringBuilder()
        ' slno numbers the items 1, 2, 3 in row order, which is by description.
        Dim slno As Integer = 1
        Dim _oBLL As New EMRItemBLL

        sb.AppendLine("<ul>")
        For Each dr As DataRow In _oBLL.LoadSpecialcareTemplates(sDoCode, bShowAll).Rows
            ' Code and description are HTML-encoded because they land in attribute values and
            ' element text; the code becomes data-value, and the description is both title and
            ' text.
            sb.AppendLine(" <li class='Item' data-slno='" & slno & "' data-value='" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("SCC_CODE"))) & "'  data-fav='0' title='" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("SCC_DESC"))) & "'>" & HttpUtility.HtmlEncode(Convert.ToString(dr.Item("SCC_DESC"))) & "</li>")
            slno += 1
        Next
        sb.AppendLine("</ul>")
        Return sb.ToString
    End Function

End Class
