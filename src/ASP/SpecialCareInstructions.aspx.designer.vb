Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class emr_specialcareinstructions_aspx
        Inherits Global.EMR_SpecialCareInstructions

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/SpecialCareInstructions.aspx"
            If (emr_specialcareinstructions_aspx.__initialized = False) Then
                emr_specialcareinstructions_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/SpecialCareInstructions.aspx"
                dependencies(1) = "~/EMR/SpecialCareInstructions.aspx.vb"
                emr_specialcareinstructions_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                emr_specialcareinstructions_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Return title
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = Me.__BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = CType(head, IParserAccessor)
            parser.AddParsedSubObject(title)
            link1 = Me.__BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = Me.__BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = Me.__BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = Me.__BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = Me.__BuildControl__control9()
            parser.AddParsedSubObject(link6)
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return head
        End Function

        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            parameterContainer.Controls(6).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 1316, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("Cmodule")))
            Me.WriteUTF8ResourceString(__w, 1316, 2130, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("Cmodule")))
            Me.WriteUTF8ResourceString(__w, 3446, 469, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 3915, 3946, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("DoCode")))
            __w.Write("' + ""&ShowAll=true"";" & vbCrLf & "                }" & vbCrLf & "                else {" & vbCrLf & "                    RequestUrl = ""../AjaxRequest.aspx?ReqType=EMR-LoadSpecialcareTemplate&DoCode="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 7861, 6229, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("MinLength")))
            __w.Write("'.length != 0) {" & vbCrLf & "                o.style.height = '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("MinLength")))
            Me.WriteUTF8ResourceString(__w, 14090, 4852, True)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnTemplate() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnTemplate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTemplate"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnPageState() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnPageState = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPageState"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlSpecialCareTemplate() As HtmlButton
            Dim ctrl As New HtmlButton()
            Me.SpecialCareTemplate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "SpecialCareTemplate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: right; margin-right: 100px;" & vbCrLf & "                                margin-top: 1px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                SpecialCare Template"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnclosedosage() As ImageButton
            Dim ctrl As New ImageButton()
            Me.btnclosedosage = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/whiteclose.png"
            ctrl.ID = "btnclosedosage"
            ctrl.ToolTip = "Close"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-top: 2px; position: absolute; width: 19px; height: 20px;" & vbCrLf & "                                    right: 1px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlchkShowAll() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkShowAll = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkShowAll"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 8px;" & vbCrLf & "                                    margin-left: 65px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivTemplateItems() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divTemplateItems = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divTemplateItems"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivTemplatecaption() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divTemplatecaption = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "SelectAll")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 8px; background-color: rgb(17, 169, 228);" & vbCrLf & "                                            float: left; cursor: pointer; margin-top: 3px; margin-left: 5px;")
            ctrl.ID = "divTemplatecaption"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            Special Care Templates" & vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivtemplatehorizontal() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divtemplatehorizontal = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divtemplatehorizontal"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block; position: static;" & vbCrLf & "                                            margin-top: -10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlimgtempDown() As HtmlImage
            Dim ctrl As New HtmlImage()
            Me.imgtempDown = ctrl
            ctrl.TemplateControl = Me
            ctrl.Src = "../img/arrow-down.png"
            ctrl.ID = "imgtempDown"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "cursor: pointer;" & vbCrLf & "                                            background-color: transparent; float: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Show More Templates")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivTemplateHide() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divTemplateHide = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divTemplateHide"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; position: static;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18942, 925, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 2%; text-align: center"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return ctrl
        End Function

        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSpcCareCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SCCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSpcCareDesc"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SCDesc"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        <label>" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, "</label>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
            Return ctrl
        End Function

        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("SCDesc"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/AddToList.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px;")
            ctrl.CommandName = "AddItem"
            ctrl.CssClass = "ClsImgadd"
            ctrl.ID = "imgDel"
            ctrl.ToolTip = "Add Item"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(container.DataItem("SCCode"), CultureInfo.CurrentCulture)
            CType(target, IAttributeAccessor).SetAttribute("data-scdesc", Convert.ToString(container.DataItem("SCDesc"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim codeHidden, descHidden As HtmlInputHidden
            Dim descLiteral As DataBoundLiteralControl
            Dim addButton As ImageButton
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowLiteral)
            codeHidden = Me.__BuildControl__control14()
            parser.AddParsedSubObject(codeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            descHidden = Me.__BuildControl__control15()
            parser.AddParsedSubObject(descHidden)
            descLiteral = Me.__BuildControl__control16()
            parser.AddParsedSubObject(descLiteral)
            addButton = Me.__BuildControl__control17()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control18(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>"))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRptrTableSpecialcareList() As Repeater
            Dim ctrl As New Repeater()
            Me.RptrTableSpecialcareList = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
            ctrl.ID = "RptrTableSpecialcareList"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19867, 1929, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 2%; text-align: center"">" & vbCrLf & "                                        " & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return ctrl
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("Slno"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSccSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SccSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSpcCareCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("ScCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSpcCareDesc"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SCItemDesc"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCancel"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("Cancel"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSaved"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IsSaved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnNurseMark"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("NurseMark"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMarkDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("MarkDate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnNurseRemarks"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("NurseRemarks"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 20%"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 26%; vertical-align: top;"" >" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control30
            Return ctrl
        End Function

        Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("SCItemDesc"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control32
            Return ctrl
        End Function

        Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("SCItemSelRemark"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            ctrl.TemplateControl = Me
            ctrl.ID = "txtSCSelRemark"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "2000")
            Dim remarkLiteral As DataBoundLiteralControl = Me.__BuildControl__control32()
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(remarkLiteral)
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlTextArea = CType(sender, HtmlTextArea)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Disabled = CBool(IIf(container.DataItem("NurseMark") = "Y", True, False))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(4, 3)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 8%; vertical-align: top; "">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; white-space: normal; word-wrap: break-word; text-align: left;" & vbCrLf & "                                        vertical-align: top;"" >" & vbCrLf & "                                        ")
            ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 8%; white-space: normal; word-wrap: break-word; text-align: left;" & vbCrLf & "                                        vertical-align: top;display:none;"" >" & vbCrLf & "                                       " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 24%; white-space: normal; word-wrap: break-word; text-align: left;" & vbCrLf & "                                        vertical-align: top;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 2%; vertical-align: top;"">" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control33
            Return ctrl
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(container.DataItem("NurseMark") = "Y", "Yes", "No"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("MarkDate"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("NurseRemarks"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            ctrl.CommandName = "DelRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgDel"
            ctrl.ToolTip = "Delete Item"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Visible = CBool(IIf(container.DataItem("NurseMark") = "Y", False, True))
            target.CommandArgument = Convert.ToString(container.DataItem("ScCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = Me.__BuildControl__control21()
            Dim descLiteral As DataBoundLiteralControl
            Dim remarkTextArea As HtmlTextArea
            Dim statusLiteral As DataBoundLiteralControl
            Dim deleteButton As ImageButton
            Dim slnoHidden, codeHidden, descHidden, cancelHidden, savedHidden, nurseMarkHidden, markDateHidden, nurseRemarksHidden As HtmlInputHidden
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowLiteral)
            slnoHidden = Me.__BuildControl__control22()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            codeHidden = Me.__BuildControl__control23()
            parser.AddParsedSubObject(codeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            descHidden = Me.__BuildControl__control24()
            parser.AddParsedSubObject(descHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            cancelHidden = Me.__BuildControl__control25()
            parser.AddParsedSubObject(cancelHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            savedHidden = Me.__BuildControl__control26()
            parser.AddParsedSubObject(savedHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            nurseMarkHidden = Me.__BuildControl__control27()
            parser.AddParsedSubObject(nurseMarkHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            markDateHidden = Me.__BuildControl__control28()
            parser.AddParsedSubObject(markDateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            nurseRemarksHidden = Me.__BuildControl__control29()
            parser.AddParsedSubObject(nurseRemarksHidden)
            descLiteral = Me.__BuildControl__control30()
            parser.AddParsedSubObject(descLiteral)
            remarkTextArea = Me.__BuildControl__control31()
            parser.AddParsedSubObject(remarkTextArea)
            statusLiteral = Me.__BuildControl__control33()
            parser.AddParsedSubObject(statusLiteral)
            deleteButton = Me.__BuildControl__control34()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody> </table>"))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrptrSCRequestSelected() As Repeater
            Dim ctrl As New Repeater()
            Me.rptrSCRequestSelected = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control35))
            ctrl.ID = "rptrSCRequestSelected"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As New Button()
            Me.btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            CType(ctrl, IAttributeAccessor).SetAttribute("name", "SaveButton")
            ctrl.CssClass = "NewButton"
            ctrl.ID = "btSave"
            ctrl.Text = "Save[Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;width:100px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlCloseButton() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.CloseButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "CloseButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.ID = "CloseButton"
            ctrl.Value = "Close[Alt+O]"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px;width:100px;")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "O")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidInserttemplate() As Button
            Dim ctrl As New Button()
            Me.hidInserttemplate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "hidInserttemplate"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidTemplateSel() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.HidTemplateSel = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "HidTemplateSel"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidSccCode() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidSccCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSccCode"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidSccDesc() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidSccDesc = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSccDesc"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim pageStateHidden As HtmlInputHidden
            Dim careListRepeater, selectedRepeater As Repeater
            Dim saveButton As Button
            Dim closeInput As HtmlInputButton
            Dim insertTemplateButton As Button
            Dim templateSelInput As HtmlInputButton
            Dim sccCodeHidden, sccDescHidden As HtmlInputHidden
            Dim templateButton As HtmlButton
            Dim closeDosageButton As ImageButton
            Dim showAllCheckBox As HtmlInputCheckBox
            Dim templateItemsDiv, templateCaptionDiv, templateHorizontalDiv As HtmlGenericControl
            Dim templateDownImage As HtmlImage
            Dim templateHideDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21796, 293, True))
            pageStateHidden = Me.__BuildControlhdnPageState()
            parser.AddParsedSubObject(pageStateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""div_SpecialCareTypeList"" class=""LGBorder LGShadow"">" & vbCrLf & "                    <div>" & vbCrLf & "                        <div id=""DivSpacialcareTemplate"" style=""display:none;"" >" & vbCrLf & "                            "))
            templateButton = Me.__BuildControlSpecialCareTemplate()
            parser.AddParsedSubObject(templateButton)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                        <div id=""divMangeItems"" style=""display: none;"" class=""LGShadow LGBorder"">" & vbCrLf & "                            <div id=""divHeading"">" & vbCrLf & "                                <strong>Templates</strong>" & vbCrLf & "                                "))
            closeDosageButton = Me.__BuildControlbtnclosedosage()
            parser.AddParsedSubObject(closeDosageButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            showAllCheckBox = Me.__BuildControlchkShowAll()
            parser.AddParsedSubObject(showAllCheckBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22089, 506, True))
            templateItemsDiv = Me.__BuildControldivTemplateItems()
            parser.AddParsedSubObject(templateItemsDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22595, 308, True))
            templateCaptionDiv = Me.__BuildControldivTemplatecaption()
            parser.AddParsedSubObject(templateCaptionDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""left"">" & vbCrLf & "                                        "))
            templateHorizontalDiv = Me.__BuildControldivtemplatehorizontal()
            parser.AddParsedSubObject(templateHorizontalDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <input name=""hdnTemplateValue"" type=""hidden"" id=""hdnTemplateValuehorizontal"" value=""All"" />" & vbCrLf & "                                        "))
            templateDownImage = Me.__BuildControlimgtempDown()
            parser.AddParsedSubObject(templateDownImage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22903, 470, True))
            templateHideDiv = Me.__BuildControldivTemplateHide()
            parser.AddParsedSubObject(templateHideDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23373, 890, True))
            careListRepeater = Me.__BuildControlRptrTableSpecialcareList()
            parser.AddParsedSubObject(careListRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24263, 692, True))
            selectedRepeater = Me.__BuildControlrptrSCRequestSelected()
            parser.AddParsedSubObject(selectedRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24955, 602, True))
            saveButton = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            closeInput = Me.__BuildControlCloseButton()
            parser.AddParsedSubObject(closeInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            insertTemplateButton = Me.__BuildControlhidInserttemplate()
            parser.AddParsedSubObject(insertTemplateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            templateSelInput = Me.__BuildControlHidTemplateSel()
            parser.AddParsedSubObject(templateSelInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </button>" & vbCrLf & "                                "))
            sccCodeHidden = Me.__BuildControlhidSccCode()
            parser.AddParsedSubObject(sccCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            sccDescHidden = Me.__BuildControlhidSccDesc()
            parser.AddParsedSubObject(sccDescHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "HidTemplateSel"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control36(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control37()
            __ctrl.Add(trigger)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control36(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim templateHidden As HtmlInputHidden
            Dim updatePanel As UpdatePanel
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            templateHidden = Me.__BuildControlhdnTemplate()
            parser.AddParsedSubObject(templateHidden)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25557, 257, True))
            updatePanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <div id=""divSaveMessage"" style="""">" & vbCrLf & "        Data saved successfully</div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As emr_specialcareinstructions_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(emr_specialcareinstructions_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(emr_specialcareinstructions_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1070916355
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
