Imports System.Net
Imports Xunit

Public Class SignInTests

    <Fact>
    Public Sub ThePageSendsAVisitorWithoutASessionToTheSignInAndBack()
        ' A new Site starts with no cookies and therefore no session.
        Dim s As New Site
        Dim page = Site.PagePath("IP1001")
        s.Go(page)
        Assert.Equal("/Login.aspx", s.Address.AbsolutePath)
        ' ReturnUrl holds the page's path and query as encoded by CheckSession, and decoding it
        ' gives back the page that was asked for.
        Assert.Equal("/" & page, WebUtility.UrlDecode(s.Address.Query.Substring("?ReturnUrl=".Length)))

        ' A blank user code keeps the visitor on the sign-in form and shows its message.
        s.Post("UserCode", "", "HoCode", "H01")
        Assert.Equal("/Login.aspx", s.Address.AbsolutePath)
        Assert.Contains("Enter your user code.", s.Html)

        s.Post("UserCode", "U01", "HoCode", "H01")
        Assert.Equal(HttpStatusCode.OK, s.Status)
        ' Sign-in returns to the exact page, query included.
        Assert.Equal("/" & page, s.Address.PathAndQuery)
        Assert.Contains("id=""tblSelectedList""", s.Html)
    End Sub

    <Fact>
    Public Sub TheTemplatesListNeedsASession()
        Dim s As New Site
        ' The Ajax handler also runs CheckSession, so the templates list is not served without a
        ' session.
        s.Go("AjaxRequest.aspx?ReqType=EMR-LoadSpecialcareTemplate&DoCode=D001")
        Assert.Equal("/Login.aspx", s.Address.AbsolutePath)
    End Sub
End Class
