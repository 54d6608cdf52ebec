Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.Page
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class EMR_SpecialCareInstructions
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private _genFun As New GenFunction
    Dim _flag As Integer = 0
    Dim Rcnt As Integer = 0

    ''' <summary>
    ''' Binds the catalogue repeater to the special-care item list from the business layer. Sccode
    ''' filters the list. Page load and the ALL template pass the empty default, and
    ''' HidTemplateSel_ServerClick passes a chosen template code.
    ''' </summary>
    Private Sub Initialize_SR_RptrTableSpecialcareList(Optional Sccode As String = "")
        Dim _Detlist As DataTable
        Dim _ObjScc As New SpecialCareInstructionsBLL

        _Detlist = New DataTable
        _Detlist = _ObjScc.GetDtSpecialCareItemList("", "", Sccode)
        RptrTableSpecialcareList.DataSource = _Detlist
        RptrTableSpecialcareList.DataBind()
    End Sub

    ''' <summary>
    ''' Rebuilds the selected-requests repeater from the requests already stored for the IpNo and
    ''' DoCode in the query string. It also sets hdnPageState, which SavePage later reads to choose
    ''' between insert and update.
    ''' </summary>
    Private Sub Initialize_SR_rptrSCRequestSelected()
        Dim _Detlist As New DataTable
        Dim _ResultList_Det As New DataTable

        Dim _Req As SpecialCareInstructionsDto
        Dim _DetReq As New SpecialCareInstructionsBLL

        ' Display serial number, restarted at 1 on every rebuild, so three stored rows show as 1,
        ' 2, 3 whatever their SccSlno values are.
        Dim _Slno As Integer = 0

        _Req = New SpecialCareInstructionsDto
        _Req.IpNo = Request.QueryString("IpNo")
        _Req.DoCode = Request.QueryString("DoCode")
        _ResultList_Det = _DetReq.GetSpecialCareRequest(_Req)

        ' These column names must match the names that the ItemCommand handlers and template
        ' insert build, because all of them bind the same repeater.
        _Detlist.Columns.Add("Slno")
        _Detlist.Columns.Add("SccSlno")
        _Detlist.Columns.Add("ScCode")
        _Detlist.Columns.Add("SCItemDesc")
        _Detlist.Columns.Add("SCItemSelRemark")
        _Detlist.Columns.Add("IsSaved")
        _Detlist.Columns.Add("Cancel")
        _Detlist.Columns.Add("NurseMark")
        _Detlist.Columns.Add("MarkDate")
        _Detlist.Columns.Add("NurseRemarks")


        Dim _Row As DataRow

        ' Stored rows put the page in state "S" so a later save updates. An empty result puts it
        ' in state "I" so the first save inserts.
        If _ResultList_Det.Rows.Count > 0 Then
            hdnPageState.Value = "S"
            For Each dr As DataRow In _ResultList_Det.Rows

                _Row = _Detlist.NewRow
                _Slno = _Slno + 1
                _Row.Item("Slno") = _Slno
                _Row.Item("SccSlno") = dr.Item("SccSlno")
                ' Database column names (ScnCode, SccDesc, NMARK, NURREMARK) are mapped here onto
                ' the repeater's own column names.
                _Row.Item("ScCode") = dr.Item("ScnCode")
                _Row.Item("SCItemDesc") = dr.Item("SccDesc")
                ' A null database value becomes an empty string, so the hidden fields and text
                ' area bound from these columns always get a string.
                If IsDBNull(dr.Item("SccRemark")) = False Then
                    _Row.Item("SCItemSelRemark") = dr.Item("SccRemark")
                Else
                    _Row.Item("SCItemSelRemark") = ""
                End If
                If IsDBNull(dr.Item("NMARK")) = False Then
                    _Row.Item("NurseMark") = dr.Item("NMARK")
                Else
                    _Row.Item("NurseMark") = ""
                End If
                If IsDBNull(dr.Item("MarkDate")) = False Then
                    _Row.Item("MarkDate") = dr.Item("MarkDate")
                Else
                    _Row.Item("MarkDate") = ""
                End If
                If IsDBNull(dr.Item("NURREMARK")) = False Then
                    _Row.Item("NurseRemarks") = dr.Item("NURREMARK")
                Else
                    _Row.Item("NurseRemarks") = ""
                End If

                ' Every row loaded from the database is flagged as saved. A later cancel of this
                ' row is therefore sent to the update, not dropped.
                _Row.Item("IsSaved") = "Y"
                _Row.Item("Cancel") = ""
                _Detlist.Rows.Add(_Row)

            Next
        Else
            hdnPageState.Value = "I"
        End If

        rptrSCRequestSelected.DataSource = _Detlist
        rptrSCRequestSelected.DataBind()
    End Sub

    Private Function ValidatePage() As Boolean
        Dim _Valid As Boolean = True

        ' With no selected rows nothing can be saved, so an error is shown through the client
        ' ShowError function and validation fails straight away.
        If rptrSCRequestSelected.Items.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Error','Please select atleast one request to save')", False)
            _Valid = False
            Return _Valid
        End If

        With rptrSCRequestSelected
            For i As Integer = 0 To rptrSCRequestSelected.Items.Count - 1
                If DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value = "C" And DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value = "Y" Or String.IsNullOrEmpty(DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value) And String.IsNullOrEmpty(DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value) Then
                    _Valid = True
                End If
            Next
        End With

        Return _Valid
    End Function

    ''' <summary>
    ''' Turns each selected-repeater row into a DTO and reads the hidden and text-area values that
    ''' were posted back. The whole list is then handed to the business layer in one call.
    ''' </summary>
    Private Function SavePage() As Boolean
        Dim _Req As New SpecialCareInstructionsBLL
        Dim _DTO As SpecialCareInstructionsDto
        Dim _Dtolist As New List(Of SpecialCareInstructionsDto)
        Dim _Result As Boolean

        With rptrSCRequestSelected
            For i As Integer = 0 To rptrSCRequestSelected.Items.Count - 1
                _DTO = New SpecialCareInstructionsDto
                ' SccSlno is empty for rows added on this page and not yet saved. It holds the
                ' stored value for rows loaded from the database.
                _DTO.SccSlNo = DirectCast(.Items(i).FindControl("hdnSccSlno"), HtmlInputHidden).Value
                _DTO.ScnCode = DirectCast(.Items(i).FindControl("hdnSpcCareCode"), HtmlInputHidden).Value
                _DTO.SccRemark = DirectCast(.Items(i).FindControl("txtSCSelRemark"), HtmlTextArea).Value
                If DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value = "C" Then
                    _DTO.Cancel = True
                End If
                If DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value = "Y" Then
                    _DTO.IsSaved = True
                End If
                _DTO.IpNo = Request.QueryString("IpNo")
                _DTO.MultiHospitalCode = Session("HoCode")
                _DTO.DoCode = Request("DoCode")
                _DTO.UserCode = Session("UserCode")

                ' A row that was added and cancelled before ever being saved has nothing to undo
                ' in storage, so it is left out. Saved-and-cancelled rows stay in so the update
                ' can record the cancellation.
                If Not (_DTO.Cancel = True And _DTO.IsSaved = False) Then
                    _Dtolist.Add(_DTO)
                End If
            Next
        End With

        ' hdnPageState was set by Initialize_SR_rptrSCRequestSelected. Any value other than "I" or
        ' "S" makes the save report failure without calling the business layer.
        If hdnPageState.Value = "I" Then
            _Result = _Req.InsertSpecialCareRequest(_Dtolist)
        ElseIf hdnPageState.Value = "S" Then
            _Result = _Req.UpdateSpecialCareRequest(_Dtolist)
        Else
            _Result = False
        End If

        Return _Result
    End Function

    ''' <summary>
    ''' Writes sMessage into the divMessage element and shows it. An empty message clears and hides
    ''' the element instead. With bAutoHide the element fades out after a 4000 ms delay.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim script As String

        If sMessage = "" Then
            script = "$('#divMessage').html('').hide();"
        Else
            script = "$('#divMessage').html('" & sMessage & "');" & _
                      "$('#divMessage').show();"

            If bAutoHide Then
                script += "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If

        ' The key combines a seconds timestamp with a Rnd value. Two scripts registered in the
        ' same second therefore get different keys, and ScriptManager does not drop the second as
        ' a duplicate.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(500), script, True)

    End Sub

    ''Function LOad template Start---------------

    Private Sub load_Template()
        ' Builds the template picker as two HTML lists. The first always starts with an ALL item
        ' (data-slno 0, empty data-value) followed by up to six templates. Any further templates
        ' go into the hidden list that the down-arrow image reveals.
        Dim sb As New StringBuilder()
        Dim slno As Integer = 1
        Dim _DoctorTemplateList As New DataTable
        Dim _oBLL As New EMRItemBLL

        ' Templates are loaded for the doctor code taken from the request.
        _DoctorTemplateList = _oBLL.LoadSpecialcareTemplates(Request("docode"), True)
        If _DoctorTemplateList IsNot Nothing AndAlso _DoctorTemplateList.Rows.Count > 0 Then
            divTemplatecaption.Visible = True
            sb.AppendLine("<ul>")
            sb.AppendLine(" <li class='Item' data-slno='" & "0" & "' data-value='" & "" & "' data-fav='0' style=' background-color: rgb(121, 179, 51);color:white;'>ALL</li>")
            ' Example with 9 templates: rows 0 to 5 go in the horizontal list with data-slno 1 to
            ' 6, and rows 6 to 8 go in the hidden list with data-slno 7 to 9. slno keeps counting
            ' across both lists.
            If _DoctorTemplateList.Rows.Count > 6 Then
                For i As Integer = 0 To 5
                    ' Code and description are HTML-encoded because they are concatenated into
                    ' attribute values and element text.
                    sb.AppendLine(" <li class='Item' data-slno='" & slno & "' data-value='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_CODE"))) & "'  data-fav='0' title='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "'>" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "</li>")
                    slno += 1
                Next
            Else

                For i As Integer = 0 To _DoctorTemplateList.Rows.Count - 1
                    sb.AppendLine(" <li class='Item' data-slno='" & slno & "' data-value='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_CODE"))) & "'  data-fav='0' title='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "'>" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "</li>")
                    slno += 1
                Next

            End If
            sb.AppendLine("</ul>")
            divtemplatehorizontal.InnerHtml = sb.ToString
            ' The hidden overflow list and its down-arrow are only used when there are more than
            ' six templates. Otherwise the arrow is hidden.
            If _DoctorTemplateList.Rows.Count > 6 Then
                sb = New StringBuilder
                sb.Append("<ul>")
                For i As Integer = 6 To _DoctorTemplateList.Rows.Count - 1
                    sb.Append(" <li class='Item' data-slno='" & slno & "' data-value='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_CODE"))) & "'  data-fav='0' title='" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "'>" & HttpUtility.HtmlEncode(Convert.ToString(_DoctorTemplateList.Rows(i).Item("SCC_DESC"))) & "</li>")
                    slno += 1
                Next
                sb.AppendLine("</ul>")
                divTemplateHide.InnerHtml = sb.ToString
            Else
                imgtempDown.Visible = False
            End If
        Else
            ' With no templates the caption and the arrow are both hidden, and neither list is
            ' written.
            imgtempDown.Visible = False
            divTemplatecaption.Visible = False
        End If

    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session is checked before any binding or script registration takes place.
        _genFun.CheckSession()

        _genFun.RunScript(Me, "setPageNation()", False)



        ' On first load the catalogue, the stored selection and the templates are bound. Postbacks
        ' do not rebind here, so the command handlers below read the repeater items restored from
        ' the posted page.
        If Not Page.IsPostBack Then

            Initialize_SR_RptrTableSpecialcareList()
            Initialize_SR_rptrSCRequestSelected()

            load_Template()

        Else
            _genFun.RunScript(Me, "IpadChanges();", False)

        End If

    End Sub

    ''' <summary>
    ''' AddItem copies the current selection into a fresh table, including unsaved remarks and
    ''' cancel flags, then appends the chosen item unless it is already active. Finally it rebinds
    ''' the repeater.
    ''' </summary>
    Protected Sub RptrTableSpecialcareList_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrTableSpecialcareList.ItemCommand
        Dim _Slno As Integer = 0
        Select Case e.CommandName
            Case "AddItem"
                Dim _BllSpCare As New SpecialCareInstructionsBLL
                Dim _ScCode As String = e.CommandArgument
                Dim _ScDesc As String

                ' The description is taken from the first row that the catalogue lookup returns
                ' for this code.
                _ScDesc = _BllSpCare.GetDtSpecialCareItemList(_ScCode, "", "").Rows(0).Item("SCDesc")

                Dim _DTSCISlno As DataTable = Nothing

                _DTSCISlno = New DataTable

                _DTSCISlno.Columns.Add("Slno")
                _DTSCISlno.Columns.Add("SccSlno")
                _DTSCISlno.Columns.Add("ScCode")
                _DTSCISlno.Columns.Add("SCItemDesc")
                _DTSCISlno.Columns.Add("SCItemSelRemark")
                _DTSCISlno.Columns.Add("Cancel")
                _DTSCISlno.Columns.Add("IsSaved")
                _DTSCISlno.Columns.Add("NurseMark")
                _DTSCISlno.Columns.Add("MarkDate")
                _DTSCISlno.Columns.Add("NurseRemarks")

                Dim _Row As DataRow

                ' The grid is rebuilt from posted control values rather than from the database, so
                ' edits that are not yet saved survive the rebind.
                _DTSCISlno.Clear()
                With rptrSCRequestSelected

                    For i As Integer = 0 To rptrSCRequestSelected.Items.Count - 1
                        _Slno = _Slno + 1
                        _Row = _DTSCISlno.NewRow
                        ' The lower-case name still resolves to the "Slno" column, because
                        ' DataTable column lookup ignores case when there is no name that differs
                        ' only by case.
                        _Row("slno") = _Slno
                        _Row.Item("SccSlno") = DirectCast(.Items(i).FindControl("hdnSccSlno"), HtmlInputHidden).Value
                        _Row.Item("ScCode") = DirectCast(.Items(i).FindControl("hdnSpcCareCode"), HtmlInputHidden).Value
                        _Row.Item("SCItemDesc") = DirectCast(.Items(i).FindControl("hdnSpcCareDesc"), HtmlInputHidden).Value
                        _Row.Item("SCItemSelRemark") = DirectCast(.Items(i).FindControl("txtSCSelRemark"), HtmlTextArea).Value
                        _Row.Item("Cancel") = DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value
                        _Row.Item("IsSaved") = DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value

                        _Row.Item("NurseMark") = DirectCast(.Items(i).FindControl("hdnNurseMark"), HtmlInputHidden).Value
                        _Row.Item("MarkDate") = DirectCast(.Items(i).FindControl("hdnMarkDate"), HtmlInputHidden).Value
                        _Row.Item("NurseRemarks") = DirectCast(.Items(i).FindControl("hdnNurseRemarks"), HtmlInputHidden).Value

                        _DTSCISlno.Rows.Add(_Row)
                    Next
                End With
                ' Quotes in the code are doubled for the DataTable filter syntax. Only rows whose
                ' Cancel is not "C" count as duplicates, so a cancelled item can be added again as
                ' a new row. The description is HTML-encoded and then JavaScript-string-encoded
                ' before it is placed inside the ShowError call.
                If _DTSCISlno.Select("ScCode='" & _ScCode.Replace("'", "''") & "' AND Cancel <> 'C'", "").Count > 0 Then
                    _genFun.RunScript(Me, "ShowError('Warning','Request " & HttpUtility.JavaScriptStringEncode(HttpUtility.HtmlEncode(_ScDesc)) & ", already added')", False)
                Else
                    'First Time it is inserting to the populating grid
                    _Row = _DTSCISlno.NewRow
                    ' The new row takes the next serial number. With three rows already listed it
                    ' gets Slno 4.
                    _Slno = _Slno + 1
                    _Row.Item("Slno") = _Slno
                    ' An empty SccSlno and IsSaved mark the row as unsaved. SavePage therefore
                    ' drops it if it is cancelled before saving.
                    _Row.Item("SccSlno") = ""
                    _Row.Item("ScCode") = _ScCode
                    _Row.Item("SCItemDesc") = _ScDesc
                    _Row.Item("SCItemSelRemark") = ""
                    _Row.Item("Cancel") = ""
                    _Row.Item("IsSaved") = ""
                    ' New rows start with NurseMark "N", while rows loaded from storage carry
                    ' their stored mark.
                    _Row.Item("NurseMark") = "N"
                    _Row.Item("MarkDate") = ""
                    _Row.Item("NurseRemarks") = ""
                    _DTSCISlno.Rows.Add(_Row)
                End If

                rptrSCRequestSelected.DataSource = _DTSCISlno
                rptrSCRequestSelected.DataBind()
                ' selectedTemplate() is wrapped in document ready, so it runs after the rebound
                ' markup is in the page.
                RunScript("selectedTemplate();", True)
        End Select
    End Sub

    ''' <summary>
    ''' DelRow does not remove the row. It rebuilds the table from the posted controls and sets
    ''' Cancel to "C" on the first active row with the commanded code.
    ''' </summary>
    Protected Sub rptrSCRequestSelected_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptrSCRequestSelected.ItemCommand
        Dim _Slno As Integer = 0
        Select Case e.CommandName
            Case "DelRow"
                Dim _DTSCISlno As DataTable = Nothing

                Dim _Row As DataRow

                'If Cancel Deletion Happened only
                _DTSCISlno = New DataTable

                _DTSCISlno.Columns.Add("Slno")
                _DTSCISlno.Columns.Add("SccSlno")
                _DTSCISlno.Columns.Add("ScCode")
                _DTSCISlno.Columns.Add("SCItemDesc")
                _DTSCISlno.Columns.Add("SCItemSelRemark")
                _DTSCISlno.Columns.Add("Cancel")
                _DTSCISlno.Columns.Add("IsSaved")

                _DTSCISlno.Columns.Add("NurseMark")
                _DTSCISlno.Columns.Add("MarkDate")
                _DTSCISlno.Columns.Add("NurseRemarks")

                With rptrSCRequestSelected
                    _DTSCISlno.Clear()
                    For i As Integer = 0 To rptrSCRequestSelected.Items.Count - 1
                        _Row = _DTSCISlno.NewRow
                        _Slno = _Slno + 1
                        _Row.Item("Slno") = _Slno
                        _Row.Item("SccSlno") = DirectCast(.Items(i).FindControl("hdnSccSlno"), HtmlInputHidden).Value
                        _Row.Item("ScCode") = DirectCast(.Items(i).FindControl("hdnSpcCareCode"), HtmlInputHidden).Value
                        _Row.Item("SCItemDesc") = DirectCast(.Items(i).FindControl("hdnSpcCareDesc"), HtmlInputHidden).Value
                        _Row.Item("SCItemSelRemark") = DirectCast(.Items(i).FindControl("txtSCSelRemark"), HtmlTextArea).Value
                        _Row.Item("Cancel") = DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value
                        _Row.Item("IsSaved") = DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value
                        _Row.Item("NurseMark") = DirectCast(.Items(i).FindControl("hdnNurseMark"), HtmlInputHidden).Value
                        _Row.Item("MarkDate") = DirectCast(.Items(i).FindControl("hdnMarkDate"), HtmlInputHidden).Value
                        _Row.Item("NurseRemarks") = DirectCast(.Items(i).FindControl("hdnNurseRemarks"), HtmlInputHidden).Value
                        _DTSCISlno.Rows.Add(_Row)
                    Next
                End With
                ' Only an active row is matched, so a second delete of the same code after a
                ' re-add cancels the newer row and not the one already cancelled.
                _Row = _DTSCISlno.Select("ScCode='" & e.CommandArgument.ToString.Replace("'", "''") & "' AND Cancel <> 'C'").FirstOrDefault
                ' The cancelled row stays in the bound table. ItemDataBound hides it, and SavePage
                ' either sends it as a cancellation (when it was saved) or skips it.
                _Row("Cancel") = "C"
                _DTSCISlno.AcceptChanges()
                rptrSCRequestSelected.DataSource = _DTSCISlno
                rptrSCRequestSelected.DataBind()

        End Select

    End Sub

    ''' <summary>
    ''' Adds every instruction of the template whose code is in hidSccCode to the current selection,
    ''' skipping codes that are already active. Any exception is logged and swallowed, and the
    ''' repeater keeps its previous binding.
    ''' </summary>
    Protected Sub hidInserttemplate_Click(sender As Object, e As EventArgs) Handles hidInserttemplate.Click
        Try

            Dim _Slno As Integer = 0
            Dim _st As String
            Dim _templates As DataTable
            Dim _BllSpCare As New SpecialCareInstructionsBLL
            Dim _Row As DataRow
            Dim _DTlist As DataTable

            _st = hidSccCode.Value

            ' The template's instructions are fetched by the template code that the client placed
            ' in hidSccCode.
            _templates = _BllSpCare.GettemplateInstructions(_st)
            _DTlist = New DataTable
            _DTlist.Columns.Add("Slno")
            _DTlist.Columns.Add("SccSlno")
            _DTlist.Columns.Add("ScCode")
            _DTlist.Columns.Add("SCItemDesc")
            _DTlist.Columns.Add("SCItemSelRemark")
            _DTlist.Columns.Add("Cancel")
            _DTlist.Columns.Add("IsSaved")
            _DTlist.Columns.Add("NurseMark")
            _DTlist.Columns.Add("MarkDate")
            _DTlist.Columns.Add("NurseRemarks")

            ' As in the other handlers, the current selection is rebuilt from the posted controls
            ' first, so the template rows are appended after the existing ones.
            With rptrSCRequestSelected
                _DTlist.Clear()
                For i As Integer = 0 To rptrSCRequestSelected.Items.Count - 1

                    _Row = _DTlist.NewRow
                    _Slno = _Slno + 1
                    _Row.Item("Slno") = _Slno
                    _Row.Item("SccSlno") = DirectCast(.Items(i).FindControl("hdnSccSlno"), HtmlInputHidden).Value
                    _Row.Item("ScCode") = DirectCast(.Items(i).FindControl("hdnSpcCareCode"), HtmlInputHidden).Value
                    _Row.Item("SCItemDesc") = DirectCast(.Items(i).FindControl("hdnSpcCareDesc"), HtmlInputHidden).Value
                    _Row.Item("SCItemSelRemark") = DirectCast(.Items(i).FindControl("txtSCSelRemark"), HtmlTextArea).Value
                    _Row.Item("Cancel") = DirectCast(.Items(i).FindControl("hdnCancel"), HtmlInputHidden).Value
                    _Row.Item("IsSaved") = DirectCast(.Items(i).FindControl("hdnSaved"), HtmlInputHidden).Value

                    _Row.Item("NurseMark") = DirectCast(.Items(i).FindControl("hdnNurseMark"), HtmlInputHidden).Value
                    _Row.Item("MarkDate") = DirectCast(.Items(i).FindControl("hdnMarkDate"), HtmlInputHidden).Value
                    _Row.Item("NurseRemarks") = DirectCast(.Items(i).FindControl("hdnNurseRemarks"), HtmlInputHidden).Value

                    _DTlist.Rows.Add(_Row)
                Next
            End With
            If _templates.Rows.Count > 0 Then
                For i As Integer = 0 To _templates.Rows.Count - 1
                    ' Example: a template holding A, B and C while B is already active adds only A
                    ' and C, numbered after the existing rows. A cancelled B would be added again.
                    If _DTlist.Select("ScCode='" & _templates.Rows(i).Item("SCN_CODE").ToString.Replace("'", "''") & "' AND Cancel <> 'C'", "").Count < 1 Then
                        _Row = _DTlist.NewRow
                        _Slno = _Slno + 1
                        _Row.Item("Slno") = _Slno
                        _Row.Item("SccSlno") = ""
                        _Row.Item("ScCode") = _templates.Rows(i).Item("SCN_CODE")
                        _Row.Item("SCItemDesc") = _templates.Rows(i).Item("SCC_DESC")
                        _Row.Item("SCItemSelRemark") = ""
                        _Row.Item("Cancel") = ""
                        _Row.Item("IsSaved") = ""
                        _Row.Item("NurseMark") = "N"
                        _Row.Item("MarkDate") = ""
                        _Row.Item("NurseRemarks") = ""
                        _DTlist.Rows.Add(_Row)
                    End If
                Next
            Else
                ' An empty template shows an error, but the repeater is still rebound with the
                ' rebuilt current rows.
                _genFun.RunScript(Me, "ShowError('Error','SpecialcareTemplate is Empty')", False)

            End If

            rptrSCRequestSelected.DataSource = _DTlist
            rptrSCRequestSelected.DataBind()
            RunScript("selectedTemplate();", True)
        Catch ex As Exception
            Dim _Gen As New GenFunction
            _Gen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    Protected Sub RptrTableSpecialcareList_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptrTableSpecialcareList.ItemDataBound

    End Sub

    ''' <summary>
    ''' Save runs only when validation passes. After a successful save the selection is reloaded
    ''' from storage, so new rows now show as saved and the page state becomes "S".
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        If ValidatePage() Then
            If SavePage() Then
                Initialize_SR_rptrSCRequestSelected()
                _genFun.RunScript(Me, "ShowSuccess();", True)

            Else
                _genFun.RunScript(Me, "ShowError('Error', 'Error, Cannot Save')", False)
            End If

        End If
    End Sub


    ''' <summary>
    ''' For data rows, a Cancel value of "C" hides the item so cancelled rows stay in the form
    ''' without being shown.
    ''' </summary>
    Protected Sub rptrSCRequestSelected_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptrSCRequestSelected.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then


                Select Case DirectCast(e.Item.FindControl("hdnCancel"), HtmlInputHidden).Value
                    Case "C"
                        e.Item.Visible = False
                End Select

                ' _flag is set to 1 the first time a bound row has NurseMark "Y". The field starts
                ' at 0 for each request, so it reflects only rows bound in this request.
                If DirectCast(e.Item.FindControl("hdnNurseMark"), HtmlInputHidden).Value = "Y" AndAlso _flag = 0 Then

                    _flag = 1

                End If
            End If
        Catch ex As Exception
            Dim _Gen As New GenFunction
            _Gen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Filters the catalogue by the template code held in hdnTemplate. The ALL item's empty value
    ''' gives the same call as the first page load.
    ''' </summary>
    Protected Sub HidTemplateSel_ServerClick(sender As Object, e As EventArgs) Handles HidTemplateSel.ServerClick

        Initialize_SR_RptrTableSpecialcareList(hdnTemplate.Value)
        RunScript("selectedTemplate();", True)
    End Sub

    ''' <summary>
    ''' Registers a client script under a key made from a timestamp and Rnd so repeated
    ''' registrations are kept. With addScriptTag the script is wrapped in a jQuery document-ready
    ''' handler.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

End Class
