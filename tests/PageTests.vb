Imports System.Net
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Drives the running site through Site as a browser would, then checks the page's html and the
''' rows in SPECIAL_CARE_REQUEST. Each test takes a fresh in-patient number, so rows never mix
''' between tests.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub OpensWithTheItemListAndTheSelectedList()
        ' Open asks for the page, is sent to sign-in and posts the form, so the page ends up
        ' loaded with a session.
        Dim s = Site.Open(Site.NewIpNo())
        Assert.Equal(HttpStatusCode.OK, s.Status)
        ' The redirects end on the page itself, not on the sign-in.
        Assert.Contains("/EMR/SpecialCareInstructions.aspx", s.Address.AbsolutePath)
        Assert.Contains("id=""tblSpecialCareList""", s.Html)
        Assert.Contains("id=""tblSelectedList""", s.Html)
        ' SC01 shows that the item list is filled with no template filter on.
        Assert.Contains("value=""SC01""", s.Html)
    End Sub

    <Fact>
    Public Sub FirstSaveStoresTheSelectionWithTheSessionsUserAndHospital()
        Dim ip = Site.NewIpNo()
        Dim s = Site.Open(ip, "U77", "H09")
        ' Adding only changes the page's selection; nothing reaches the database until Save.
        s.AddItem("SC01", "SC03")
        ' Only SC01 gets a remark, and SC03 is saved with its remark field as it was.
        s.Save("SC01", "Strict bed rest")
        Assert.Contains("ShowSuccess();", s.Html)
        Dim rows = Database.Requests(ip)
        ' Requests orders by SCC_SLNO, so the rows come back in the order the items were added.
        Assert.Equal({"SC01", "SC03"}, rows.Select(Function(r) CStr(r("SCN_CODE"))))
        Assert.Equal("Strict bed rest", CStr(rows(0)("SCC_REMARK")))
        Assert.All(rows, Sub(r)
                             Assert.Equal("U77", CStr(r("USER_CODE")))
                             Assert.Equal("H09", CStr(r("HO_CODE")))
                             ' D001 is PagePath's default doctor. U77 and H09 come from the
                             ' session set at sign-in, not from the page.
                             Assert.Equal("D001", CStr(r("DO_CODE")))
                             Assert.Equal("N", CStr(r("NMARK")))
                             Assert.Equal("N", CStr(r("CANCEL")))
                         End Sub)
    End Sub

    <Fact>
    Public Sub LaterSaveInsertsUpdatesAndCancels()
        Dim ip = Site.NewIpNo()
        Dim s = Site.Open(ip)
        s.AddItem("SC01", "SC02", "SC03")
        ' The first save inserts all three rows, and SC03 has no remark given.
        s.Save("SC01", "one", "SC02", "two")
        Dim first = Database.Requests(ip)

        ' Removing a saved row and adding a new one before the second save leads to one cancel,
        ' one insert and remark updates for the rest.
        s.DeleteRow("SC03")
        s.AddItem("SC04")
        s.Save("SC02", "two, changed")

        Dim rows = Database.Requests(ip)
        Assert.Equal({"SC01", "SC02", "SC03", "SC04"}, rows.Select(Function(r) CStr(r("SCN_CODE"))))
        ' SC02 keeps its SCC_SLNO, which shows the remark was updated in place rather than
        ' inserted again.
        Assert.Equal(CInt(first(1)("SCC_SLNO")), CInt(rows(1)("SCC_SLNO")))
        ' SC01's remark survives because the page posts back the remark it shows.
        Assert.Equal("one", CStr(rows(0)("SCC_REMARK")))
        Assert.Equal("two, changed", CStr(rows(1)("SCC_REMARK")))
        Assert.Equal("Y", CStr(rows(2)("CANCEL")))
        ' The cancel is stamped with the session's user, U01, the default of Site.Open.
        Assert.Equal("U01", CStr(rows(2)("CANCEL_USER")))
        Assert.False(IsDBNull(rows(2)("CANCEL_DATE")))
        Assert.Equal("N", CStr(rows(3)("CANCEL")))

        ' After a reload from the database the cancelled SC03 is gone, and the shown rows are
        ' numbered 1 to 3 in their first cell.
        s.Go(Site.PagePath(ip))
        Dim shown = s.SelectedRows()
        Assert.Equal({"SC01", "SC02", "SC04"}, shown.Keys)
        Assert.Equal({"1", "2", "3"}, shown.Values.Select(Function(r) Site.Cell(r, 0)))
    End Sub

    <Fact>
    Public Sub ARowTheNurseMarkedIsShownReadOnly()
        Dim ip = Site.NewIpNo()
        Dim s = Site.Open(ip)
        s.AddItem("SC02", "SC05")
        s.Save("SC02", "chart hourly")
        ' Stands in for the nursing side by marking SC02 directly in the table; the remark holds
        ' an & to check HTML encoding.
        Database.Query("UPDATE SPECIAL_CARE_REQUEST SET NMARK = 'Y', MARK_DATE = '2026-12-01 10:30:00', NURREMARK = 'Done & charted'" &
                       " WHERE IP_NO = @Ip AND SCN_CODE = 'SC02'", "@Ip", ip)

        s.Go(Site.PagePath(ip))
        Dim marked = s.SelectedRows()("SC02")
        ' Cells 3, 4 and 6 hold the mark as Yes, MARK_DATE in the day/month/year hour:minute form
        ' of GetSpecialCareRequest, and the nurse's remark decoded back from HTML.
        Assert.Equal({"Yes", "01/12/2026 10:30", "Done & charted"}, {Site.Cell(marked, 3), Site.Cell(marked, 4), Site.Cell(marked, 6)})
        ' A marked row cannot be edited or removed: its remark box is disabled and it has no
        ' delete button.
        Assert.Matches("<textarea[^>]*disabled", marked)
        Assert.DoesNotContain("imgDel", marked)
        Dim open = s.SelectedRows()("SC05")
        Assert.Equal("No", Site.Cell(open, 3))
        Assert.DoesNotMatch("<textarea[^>]*disabled", open)
        Assert.Contains("imgDel", open)

        ' Site.Fields leaves out disabled textareas, so this save carries no remark for SC02 and
        ' its stored remark must stay as first saved.
        s.Save("SC05", "twice a day")
        Assert.Equal("chart hourly", CStr(Database.Requests(ip)(0)("SCC_REMARK")))
    End Sub

    <Fact>
    Public Sub TemplatesFilterTheListAndAddTheirItemsOnce()
        Dim s = Site.Open(Site.NewIpNo())
        ' Posting a template code with HidTemplateSel as the event target narrows the item list to
        ' that template's items.
        s.Post("hdnTemplate", "T01", "__EVENTTARGET", "HidTemplateSel")
        ' Collects the codes from the item list's hidden code fields, in page order.
        Dim listed = Regex.Matches(s.Html, "RptrTableSpecialcareList\$ctl\d+\$hdnSpcCareCode""[^>]*value=""(\w+)""").Select(Function(m) m.Groups(1).Value)
        Assert.Equal({"SC01", "SC08", "SC09"}, listed)
        ' An empty template code lifts the filter, and SC12 appearing shows the full list is back.
        s.Post("hdnTemplate", "", "__EVENTTARGET", "HidTemplateSel")
        Assert.Contains("value=""SC12""", s.Html)

        s.AddItem("SC08")
        ' Inserting T01 while SC08 is already selected keeps SC08 first and adds only T01's other
        ' items, SC01 and SC09, in code order. SC08 is not added twice, and the rows are numbered
        ' 1 to 3.
        s.Post("hidSccCode", "T01", "hidSccDesc", "Post-operative care", "hidInserttemplate", "")
        Assert.Equal({"SC08", "SC01", "SC09"}, s.SelectedRows().Keys)
        Assert.Equal({"1", "2", "3"}, s.SelectedRows().Values.Select(Function(r) Site.Cell(r, 0)))

        ' A template code of this test's own: "TE" followed by 8 hex characters taken from a fresh
        ' in-patient number ("IPT" plus 12 hex characters).
        Dim code = "TE" & Site.NewIpNo().Substring(3, 8)
        ' The template gets no items, so inserting it has nothing to add.
        Database.Query("INSERT INTO SPECIAL_CARE_TEMPLATE VALUES (@Code, 'Empty template', 'D009')", "@Code", code)
        ' Finally deletes the template even when an assert fails, so it cannot show up in other
        ' tests' template lists.
        Try
            s.Post("hidSccCode", code, "hidSccDesc", "Empty template", "hidInserttemplate", "")
            Assert.Contains("ShowError('Error','SpecialcareTemplate is Empty')", s.Html)
            ' The failed insert leaves the three rows from before.
            Assert.Equal(3, s.SelectedRows().Count)
        Finally
            Database.Query("DELETE FROM SPECIAL_CARE_TEMPLATE WHERE SCC_CODE = @Code", "@Code", code)
        End Try
    End Sub

    <Fact>
    Public Sub TheTemplatesWindowListsTheDoctorsTemplatesOrAll()
        Dim s = Site.Open(Site.NewIpNo())
        s.Go("AjaxRequest.aspx?ReqType=EMR-LoadSpecialcareTemplate&DoCode=D001")
        ' Pins the exact markup, including the two spaces before data-fav. Numbering starts at 1
        ' and rows are sorted by description, so Bedridden patient (T02) comes first.
        Assert.Contains("<li class='Item' data-slno='1' data-value='T02'  data-fav='0' title='Bedridden patient'>Bedridden patient</li>", s.Html)
        Assert.Contains("data-value='T01'", s.Html)
        ' D001 owns exactly two templates, T02 and T01.
        Assert.Equal(2, Regex.Matches(s.Html, "<li ").Count)
        ' With ShowAll the list also holds templates D001 does not own, such as T03.
        s.Go("AjaxRequest.aspx?ReqType=EMR-LoadSpecialcareTemplate&DoCode=D001&ShowAll=true")
        Assert.Contains("data-value='T01'", s.Html)
        Assert.Contains("data-value='T03'", s.Html)
        ' A doctor with no templates still gets the ul wrapper, only with no items.
        s.Go("AjaxRequest.aspx?ReqType=EMR-LoadSpecialcareTemplate&DoCode=D404")
        Assert.Contains("<ul>", s.Html)
        Assert.DoesNotContain("<li", s.Html)
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyListAndRollsBackAFailedSave()
        Dim ip = Site.NewIpNo()
        Dim s = Site.Open(ip)
        ' A save with no row selected is refused before anything is written.
        s.Save()
        Assert.Contains("ShowError('Error','Please select atleast one request to save')", s.Html)

        s.AddItem("SC01", "SC02")
        ' An over-long remark on the second row makes the save fail. Assert.Empty shows that not
        ' even SC01's row was kept, since UpdateSpecialCareRequest commits only after its last
        ' command.
        s.Save("SC02", New String("x"c, 2001))
        Assert.Contains("ShowError('Error', 'Error, Cannot Save')", s.Html)
        Assert.Empty(Database.Requests(ip))
    End Sub

    <Fact>
    Public Sub TheViewIsWellFormedAroundEveryRange()
        Dim s = Site.Open(Site.NewIpNo())
        s.AddItem("SC01")
        ' The page's script functions must be present in the delivered html.
        For Each name In {"ShowError", "ShowSuccess", "setPageNation", "IpadChanges", "selectedTemplate"}
            Assert.Contains("function " & name & "(", s.Html)
        Next
        ' Scripts and styles are removed so that text inside them is not read as tags.
        Dim markup = Regex.Replace(s.Html, "<(script|style)\b.*?</\1>", "", RegexOptions.Singleline)
        ' No tag may hold a run of 60 whitespace characters.
        Assert.DoesNotMatch("<[^>]*\s{60}", markup)

        ' the open blocks around each element with an id, as "tag#id" from the outside in
        Dim blocks = {"div", "table", "thead", "tbody", "tr", "td", "th"}
        Dim open As New List(Of String)
        Dim around As New Dictionary(Of String, String)
        ' Walks every opening and closing tag in document order, keeping a stack of the block
        ' elements still open.
        For Each m As Match In Regex.Matches(markup, "<(/?)(\w+)\b[^>]*>")
            Dim tag = m.Groups(2).Value.ToLower()
            If m.Groups(1).Value = "/" Then
                If Not blocks.Contains(tag) Then Continue For
                ' A closing block tag must close the innermost open block, so any misnested markup
                ' fails here.
                Assert.Equal(tag, open.Last().Split("#"c)(0))
                open.RemoveAt(open.Count - 1)
            Else
                ' Each id records the chain of blocks around it. A block without an id appears as
                ' "tag#", for example "div#UpdatePanel1 div#" for an element inside an id-less div
                ' in UpdatePanel1.
                If Site.Attr(m.Value, "id") IsNot Nothing Then around(Site.Attr(m.Value, "id")) = String.Join(" ", open)
                If blocks.Contains(tag) Then open.Add(tag & "#" & Site.Attr(m.Value, "id"))
            End If
        Next
        ' Every block that was opened has been closed.
        Assert.Empty(open)
        Assert.Contains("divMessage", around.Keys)
        ' divSaveMessage sits outside every block.
        Assert.Equal("", around("divSaveMessage"))
        Assert.Matches("^div#\w+$", around("UpdatePanel1"))
        Assert.Matches("div#UpdatePanel1 div#\w*$", around("hdnPageState"))
        Assert.Matches("div#divMangeItems div#divHeading$", around("chkShowAll"))
        ' The bare "div#" is an id-less div between div_SpecialCareTypeList and divMangeItems.
        Assert.Matches("div#UpdatePanel1 div#div_SpecialCareTypeList div# div#divMangeItems$", around("divTemplateItems"))
        Assert.Matches("div#div_SpecialCareTypeList div# table#\w* tr# td#$", around("divTemplatecaption"))
        Assert.Matches("div#div_SpecialCareTypeList div# table#\w* tr# td#$", around("divtemplatehorizontal"))
        Assert.Matches("div#div_SpecialCareTypeList div#$", around("divTemplateHide"))
        ' "_ctl01_..._0" is the hidden code field of the first row in the item list's repeater.
        Assert.Matches("div#div_SpecialCareTypeList table#\w* tr# td# table#tblSpecialCareList tr# td#$", around("RptrTableSpecialcareList_ctl01_hdnSpcCareCode_0"))
        Assert.Matches("div#div_SpecialCareTypeList table#\w* tr# td# table#tblSelectedList tbody# tr# td#$", around("rptrSCRequestSelected_ctl01_hdnSpcCareCode_0"))
        Assert.Matches("div#div_SpecialCareTypeList table#\w* tr# td#$", around("btSave"))
        Assert.Matches("div#div_SpecialCareTypeList table#\w* tr# td#$", around("hidSccDesc"))
    End Sub

    <Fact>
    Public Sub RemovingARowNumbersTheRestAndCancelsOnlyTheShownRow()
        Dim ip = Site.NewIpNo()
        Dim s = Site.Open(ip)
        s.AddItem("SC01", "SC02", "SC03")
        ' The first cells read 1 and 3 after SC02's removal, so removing a row does not close up
        ' the numbers.
        s.DeleteRow("SC02")
        Assert.Equal({"1", "3"}, s.SelectedRows().Values.Select(Function(r) Site.Cell(r, 0)))

        s.AddItem("SC02")
        ' Adding and then removing an unsaved item takes it out of the list entirely.
        s.DeleteRow("SC02")
        Assert.DoesNotContain("SC02", s.SelectedRows().Keys)
        s.Save()
        ' SC02 was never saved, so nothing of it, not even a cancelled row, reaches the table.
        Assert.Equal({"SC01", "SC03"}, Database.Requests(ip).Select(Function(r) CStr(r("SCN_CODE"))))
    End Sub
End Class
