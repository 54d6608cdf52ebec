Imports Xunit
Imports System.Data
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports MySqlConnector

''' <summary>One browser on the running site: it keeps its cookies, and posts the form's fields back as a browser does.</summary>
Public Class Site
    Public Shared ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/")
    Private ReadOnly _Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {.BaseAddress = New Uri(Url)}
    Public Html As String
    Public Address As Uri
    Public Status As HttpStatusCode

    ''' <summary>A new in-patient number, so that each test has its own rows.</summary>
    Public Shared Function NewIpNo() As String
        Return "IPT" & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    Public Shared Function PagePath(ipNo As String, Optional doCode As String = "D001") As String
        Return "EMR/SpecialCareInstructions.aspx?IpNo=" & ipNo & "&DoCode=" & doCode
    End Function

    ''' <summary>A browser that has opened the page of the in-patient, signing in on the way.</summary>
    Public Shared Function Open(ipNo As String, Optional user As String = "U01", Optional hoCode As String = "H01") As Site
        Dim s As New Site
        s.Go(PagePath(ipNo))
        s.Post("UserCode", user, "HoCode", hoCode)
        Return s
    End Function

    Public Sub Go(path As String)
        Load(_Client.GetAsync(path).Result)
    End Sub

    ''' <summary>Posts the form with its fields, the given name, value pairs added or replaced.</summary>
    Public Sub Post(ParamArray nameValues() As String)
        Dim form = Fields()
        For i = 0 To nameValues.Length - 1 Step 2
            form(nameValues(i)) = nameValues(i + 1)
        Next
        Dim action = WebUtility.HtmlDecode(Regex.Match(Html, "<form[^>]*?action=""([^""]*)""").Groups(1).Value)
        Load(_Client.PostAsync(New Uri(Address, action), New FormUrlEncodedContent(form)).Result)
    End Sub

    Private Sub Load(response As HttpResponseMessage)
        Status = response.StatusCode
        Address = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
    End Sub

    Public Shared Function Attr(tag As String, name As String) As String
        Dim m = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ''' <summary>What a browser sends of the form: its enabled fields, without the buttons.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type = If(Attr(m.Value, "type"), "text")
            If Attr(m.Value, "name") Is Nothing OrElse Attr(m.Value, "disabled") IsNot Nothing OrElse {"submit", "image", "button"}.Contains(type) Then Continue For
            If type = "checkbox" AndAlso Attr(m.Value, "checked") Is Nothing Then Continue For
            form(Attr(m.Value, "name")) = If(Attr(m.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each m As Match In Regex.Matches(Html, "(<textarea\b[^>]*>)(.*?)</textarea>", RegexOptions.Singleline)
            If Attr(m.Groups(1).Value, "disabled") Is Nothing Then form(Attr(m.Groups(1).Value, "name")) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return form
    End Function

    ''' <summary>The name prefix (e.g. rptrSCRequestSelected$ctl02) of the shown repeater row that holds the code.</summary>
    Public Function RowOf(repeater As String, code As String) As String
        Dim m = Regex.Match(Html, "name=""(" & repeater & "\$ctl\d+)\$hdnSpcCareCode""[^>]*value=""" & code & """")
        Assert.True(m.Success, code & " is not in " & repeater)
        Return m.Groups(1).Value
    End Function

    ''' <summary>Clicks the add button of each item in turn.</summary>
    Public Sub AddItem(ParamArray codes() As String)
        For Each code In codes
            ClickImage("RptrTableSpecialcareList", code)
        Next
    End Sub

    Public Sub DeleteRow(code As String)
        ClickImage("rptrSCRequestSelected", code)
    End Sub

    ''' <summary>Clicks the image button (imgDel) of the repeater's row that holds the code.</summary>
    Private Sub ClickImage(repeater As String, code As String)
        Dim row = RowOf(repeater, code)
        Post(row & "$imgDel.x", "4", row & "$imgDel.y", "4")
    End Sub

    ''' <summary>Saves, with the remarks given as code, remark pairs.</summary>
    Public Sub Save(ParamArray codeRemarks() As String)
        Dim fields As New List(Of String) From {"btSave", "Save[Alt+S]"}
        For i = 0 To codeRemarks.Length - 1 Step 2
            fields.AddRange({RowOf("rptrSCRequestSelected", codeRemarks(i)) & "$txtSCSelRemark", codeRemarks(i + 1)})
        Next
        Post(fields.ToArray())
    End Sub

    ''' <summary>The shown rows of the selected list: the html of each row, by its code.</summary>
    Public Function SelectedRows() As Dictionary(Of String, String)
        Dim rows As New Dictionary(Of String, String)
        Dim table = Regex.Match(Html, "id=""tblSelectedList"".*?</tbody> </table>", RegexOptions.Singleline).Value
        For Each m As Match In Regex.Matches(table, "<tr>(?:(?!</tr>).)*?hdnSpcCareCode""[^>]*value=""([^""]*)"".*?</tr>", RegexOptions.Singleline)
            rows.Add(m.Groups(1).Value, m.Value)
        Next
        Return rows
    End Function

    ''' <summary>The text of a row's cell.</summary>
    Public Shared Function Cell(row As String, index As Integer) As String
        Dim td = Regex.Matches(row, "<td\b[^>]*>(.*?)</td>", RegexOptions.Singleline)(index).Groups(1).Value
        Return WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(td, "<[^>]*>", ""), "\s+", " ").Trim())
    End Function
End Class

''' <summary>The site's database, for what the nursing side writes and for checking what was saved.</summary>
Public Module Database
    Public ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("EMR_DB"), "Server=localhost;Database=emr;User ID=emr;Password=emr")

    Public Function Query(sql As String, ParamArray nameValues() As Object) As DataTable
        Dim table As New DataTable
        Using con As New MySqlConnection(ConnectionString), cmd As New MySqlCommand(sql, con)
            con.Open()
            For i = 0 To nameValues.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            table.Load(cmd.ExecuteReader())
        End Using
        Return table
    End Function

    ''' <summary>The requests of the in-patient by doctor D001, oldest first.</summary>
    Public Function Requests(ipNo As String) As DataRow()
        Return Query("SELECT * FROM SPECIAL_CARE_REQUEST WHERE IP_NO = @Ip ORDER BY SCC_SLNO", "@Ip", ipNo).Select()
    End Function
End Module
