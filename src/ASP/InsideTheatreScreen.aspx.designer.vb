Option Strict Off
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope>
Public Class theatre_insidetheatrescreen_aspx
    Inherits Global.InsideTheatreScreen

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/Theatre/InsideTheatreScreen.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(7) As String
            dependencies(0) = "~/Theatre/InsideTheatreScreen.aspx"
            dependencies(1) = "~/Theatre/TheatreMaster.master"
            dependencies(2) = "~/Theatre/TheatreMaster.master.vb"
            dependencies(3) = "~/UIComponents/Alerts.ascx"
            dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
            dependencies(5) = "~/UIComponents/ToolBar.ascx"
            dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
            dependencies(7) = "~/Theatre/InsideTheatreScreen.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode>
    Private Sub __BuildControlContent1(ByVal __ctrl As Control)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
    End Sub

    Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 0, 492, True)
        __w.Write(btnshow.ClientID)
        Me.WriteUTF8ResourceString(__w, 492, 36341, True)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""width: 61%; margin-top: -3%;"" class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim progress As New UpdateProgress()
        UpdateProgress1 = progress
        progress.TemplateControl = Me
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
        progress.ID = "UpdateProgress1"
        progress.AssociatedUpdatePanelID = "UpdHome"
        Return progress
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlBtnLoadHome() As HtmlInputButton
        Dim button As New HtmlInputButton()
        BtnLoadHome = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "BtnLoadHome"
        button.Value = "robin"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidLabBackDays() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidLabBackDays = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidLabBackDays"
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnshow() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnshow = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnshow"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtFdate() As HtmlInputText
        Dim text As New HtmlInputText()
        txtFdate = text
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtFdate"
        text.Name = "txtFDate"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "1")
        CType(text, IAttributeAccessor).SetAttribute("class", "")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return text
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtTdate() As HtmlInputText
        Dim text As New HtmlInputText()
        txtTdate = text
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtTdate"
        text.Name = "txtTDate"
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 70px;" & vbCrLf & "                    margin-left: 5px;")
        CType(text, IAttributeAccessor).SetAttribute("tabindex", "2")
        CType(text, IAttributeAccessor).SetAttribute("class", "")
        CType(text, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return text
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnSearchDate() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnSearchDate = button
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnSearchDate"
        CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
        button.Value = "Show"
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDivResultEntry() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        DivResultEntry = div
        div.TemplateControl = Me
        div.ID = "DivResultEntry"
        CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: -29px; top: 10.2%; margin-left: 25%;" & vbCrLf & "                width: 38%;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: #187DDB;"">From</span>" & vbCrLf & "                "))
        Dim fromText As HtmlInputText = __BuildControltxtFdate()
        parser.AddParsedSubObject(fromText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span id="""" class=""UserName"" style=""cursor: default; margin-left: 10px; font-size: 12px;" & vbCrLf & "                    padding-right: 30px; font-weight: bold; color: #187DDB;"">To</span>" & vbCrLf & "                "))
        Dim toText As HtmlInputText = __BuildControltxtTdate()
        parser.AddParsedSubObject(toText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim searchButton As HtmlInputButton = __BuildControlbtnSearchDate()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return div
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control4() As ListItem
        Dim item As New ListItem()
        item.Value = "PW"
        item.Text = "Patient# "
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control5() As ListItem
        Dim item As New ListItem()
        item.Value = "IP"
        item.Text = "IP #"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlcmbWiseSelection() As HtmlSelect
        Dim selectBox As New HtmlSelect()
        cmbWiseSelection = selectBox
        selectBox.TemplateControl = Me
        selectBox.ID = "cmbWiseSelection"
        CType(selectBox, IAttributeAccessor).SetAttribute("class", "Search")
        CType(selectBox, IAttributeAccessor).SetAttribute("style", "width: 12%;")
        Dim patientItem As ListItem = __BuildControl__control4()
        Dim parser As IParserAccessor = selectBox
        parser.AddParsedSubObject(patientItem)
        Dim ipItem As ListItem = __BuildControl__control5()
        parser.AddParsedSubObject(ipItem)
        Return selectBox
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtID() As HtmlInputText
        Dim text As New HtmlInputText()
        txtID = text
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtID"
        CType(text, IAttributeAccessor).SetAttribute("class", "Search")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 14%;")
        CType(text, IAttributeAccessor).SetAttribute("placeholder", "Patient #")
        Return text
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidID() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidID = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidID"
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtPtName() As HtmlInputText
        Dim text As New HtmlInputText()
        txtPtName = text
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtPtName"
        CType(text, IAttributeAccessor).SetAttribute("class", "Search")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 29%;")
        CType(text, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
        Return text
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtSurgon() As HtmlInputText
        Dim text As New HtmlInputText()
        txtSurgon = text
        text.TemplateControl = Me
        CType(text, IAttributeAccessor).SetAttribute("type", "text")
        text.ID = "txtSurgon"
        CType(text, IAttributeAccessor).SetAttribute("class", "Search")
        CType(text, IAttributeAccessor).SetAttribute("style", "width: 14%;")
        CType(text, IAttributeAccessor).SetAttribute("placeholder", "Doctor")
        Return text
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhiddocode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hiddocode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hiddocode"
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control6(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36833, 1718, True))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control8() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                            <tr>" & vbCrLf & "                                <td style=""width: 2%;"" class=""Showbookingmenu"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control8
        Return literal
    End Function

    Public Sub __DataBind__control8(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control9() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidSlno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control9
        Return hidden
    End Function

    Public Sub __DataBinding__control9(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control10() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 15%;"" class=""Showbookingmenu"">" & vbCrLf & "                                    ")
        literal.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control10
        Return literal
    End Function

    Public Sub __DataBind__control10(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.TrimString(Container.DataItem("pt_no"), 15), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control11() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidPtno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control11
        Return hidden
    End Function

    Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("pt_no"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control12() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidTBSLNO"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control12
        Return hidden
    End Function

    Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TB_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(4, 3)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""Showbookingmenu"" style=""width: 35%;"" title='")
        literal.SetStaticString(1, "'>" & vbCrLf & "                                    ")
        literal.SetStaticString(2, vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""Showbookingmenu"" style=""width: 25%;"">" & vbCrLf & "                                    ")
        literal.SetStaticString(3, vbCrLf & "                                    ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control13
        Return literal
    End Function

    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PTC_PTNAME"), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.TrimString(Container.DataItem("PTC_PTNAME"), 15), System.Globalization.CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("SHORTNAME"), System.Globalization.CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidIPNO"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control14
        Return hidden
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ip_no"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidTdcDesc"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
        Return hidden
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TDC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control16() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(6, 5)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                    <input type=""button"" id=""btnPreOP"" onclick=""ConfirmApprovalPreOP(this);"" class=""BTN""" & vbCrLf & "                                        value=""Pre-OP"" style='")
        literal.SetStaticString(1, "' />" & vbCrLf & "                                    <input type=""button"" id=""btnAnesthesiaStart"" onclick=""ConfirmApprovalAnesthesiaStart(this);""" & vbCrLf & "                                        class=""BTN"" value=""Anesthesia Start"" style='")
        literal.SetStaticString(2, "' />" & vbCrLf & "                                    <input type=""button"" id=""btnSurgeryStart"" onclick=""ConfirmApprovalSurgeryStart(this);""" & vbCrLf & "                                        class=""BTN"" value=""Surgery-Start"" style='")
        literal.SetStaticString(3, "' />" & vbCrLf & "                                    <input type=""button"" id=""btnSurgeryEnd"" onclick=""ConfirmApprovalSurgeryEnd(this);""" & vbCrLf & "                                        class=""BTN"" value=""Surgery-End"" style='")
        literal.SetStaticString(4, "' />" & vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""Showbookingmenu"" style=""width: 10%; text-align: center;"">" & vbCrLf & "                                    <input type=""button"" onclick=""ConfirmRevert(this);"" class=""DivCancel Legend LGShadow""" & vbCrLf & "                                        id=""btnRevertStatus"" value=""Revert"" style='")
        literal.SetStaticString(5, "' />" & vbCrLf & "                                    " & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
        AddHandler literal.DataBinding, AddressOf __DataBind__control16
        Return literal
    End Function

    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = DirectCast(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(If(Container.DataItem("TDC_DESC") = "IN", "width:100%;", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(If(Container.DataItem("TDC_DESC") = "PREOP", "width:100%;", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(If(Container.DataItem("TDC_DESC") = "ANESTHESIASTART", "width:100%;", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(If(Container.DataItem("TDC_DESC") = "SURGERYSTART", "width:100%;", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, Convert.ToString(If(hdnRevertRight.Value = "Y", "", "display:none;"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control7(ByVal __ctrl As Control)
        Dim slnoLiteral As DataBoundLiteralControl = __BuildControl__control8()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(slnoLiteral)
        Dim slnoHidden As HtmlInputHidden = __BuildControl__control9()
        parser.AddParsedSubObject(slnoHidden)
        Dim ptnoLiteral As DataBoundLiteralControl = __BuildControl__control10()
        parser.AddParsedSubObject(ptnoLiteral)
        Dim ptnoHidden As HtmlInputHidden = __BuildControl__control11()
        parser.AddParsedSubObject(ptnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim tbSlnoHidden As HtmlInputHidden = __BuildControl__control12()
        parser.AddParsedSubObject(tbSlnoHidden)
        Dim nameLiteral As DataBoundLiteralControl = __BuildControl__control13()
        parser.AddParsedSubObject(nameLiteral)
        Dim ipnoHidden As HtmlInputHidden = __BuildControl__control14()
        parser.AddParsedSubObject(ipnoHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td class=""Showbookingmenu"" style=""width: 10%; text-align: center;"">" & vbCrLf & "                                    "))
        Dim tdcDescHidden As HtmlInputHidden = __BuildControl__control15()
        parser.AddParsedSubObject(tdcDescHidden)
        Dim buttonsLiteral As DataBoundLiteralControl = __BuildControl__control16()
        parser.AddParsedSubObject(buttonsLiteral)
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlrptTheatreStatusList() As Repeater
        Dim list As New Repeater()
        rptTheatreStatusList = list
        list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6))
        list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
        list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17))
        list.ID = "rptTheatreStatusList"
        Return list
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControltxtRevertReason() As HtmlTextArea
        Dim textArea As New HtmlTextArea()
        txtRevertReason = textArea
        textArea.ID = "txtRevertReason"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "500")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 97%;" & vbCrLf & "                                margin-top: 1%;")
        Return textArea
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhdnRevertRemarks() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnRevertRemarks = hidden
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnRevertRemarks"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhdnRevertRight() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnRevertRight = hidden
        hidden.ID = "hdnRevertRight"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDivRevert() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        DivRevert = div
        div.ID = "DivRevert"
        CType(div, IAttributeAccessor).SetAttribute("title", "Confirmation")
        CType(div, IAttributeAccessor).SetAttribute("style", "display: none;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div>" & vbCrLf & "                            <lable id=""lblreverthead"">Reason</lable>" & vbCrLf & "                            "))
        Dim reasonArea As HtmlTextArea = __BuildControltxtRevertReason()
        parser.AddParsedSubObject(reasonArea)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim remarksHidden As HtmlInputHidden = __BuildControlhdnRevertRemarks()
        parser.AddParsedSubObject(remarksHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        "))
        Dim rightHidden As HtmlInputHidden = __BuildControlhdnRevertRight()
        parser.AddParsedSubObject(rightHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDivRepeater() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        DivRepeater = div
        div.TemplateControl = Me
        div.ID = "DivRepeater"
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim statusList As Repeater = __BuildControlrptTheatreStatusList()
        parser.AddParsedSubObject(statusList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim revertDiv As HtmlGenericControl = __BuildControlDivRevert()
        parser.AddParsedSubObject(revertDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return div
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlDivNoData() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        DivNoData = div
        div.TemplateControl = Me
        div.ID = "DivNoData"
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(38551, 1551, True))
        Return div
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSpnVip() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        SpnVip = span
        span.TemplateControl = Me
        span.ID = "SpnVip"
        CType(span, IAttributeAccessor).SetAttribute("style", "")
        CType(span, IAttributeAccessor).SetAttribute("class", "Datacount")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl("10"))
        Return span
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSpnVVip() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        SpnVVip = span
        span.TemplateControl = Me
        span.ID = "SpnVVip"
        CType(span, IAttributeAccessor).SetAttribute("style", "")
        CType(span, IAttributeAccessor).SetAttribute("class", "Datacount")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl("10"))
        Return span
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSpnOp() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        SpnOp = span
        span.TemplateControl = Me
        span.ID = "SpnOp"
        CType(span, IAttributeAccessor).SetAttribute("style", "margin-top: -19px; margin-left: 8px;")
        CType(span, IAttributeAccessor).SetAttribute("class", "Datacount")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl("10"))
        Return span
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSpnIp() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        SpnIp = span
        span.TemplateControl = Me
        span.ID = "SpnIp"
        CType(span, IAttributeAccessor).SetAttribute("style", "")
        CType(span, IAttributeAccessor).SetAttribute("class", "Datacount")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl("10"))
        Return span
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlimgEmergency() As HtmlImage
        Dim image As New HtmlImage()
        imgEmergency = image
        image.TemplateControl = Me
        image.Alt = ""
        image.Src = "../Img/Emergency.png"
        CType(image, IAttributeAccessor).SetAttribute("title", "Emergency")
        image.ID = "imgEmergency"
        CType(image, IAttributeAccessor).SetAttribute("style", "float: left; cursor: default;")
        Return image
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSpnEmerg() As HtmlGenericControl
        Dim span As New HtmlGenericControl("span")
        SpnEmerg = span
        span.TemplateControl = Me
        span.ID = "SpnEmerg"
        CType(span, IAttributeAccessor).SetAttribute("class", "Datacount")
        CType(span, IAttributeAccessor).SetAttribute("style", "margin-left: -5px; margin-top: -11px;" & vbCrLf & "                        cursor: default;")
        Dim parser As IParserAccessor = span
        parser.AddParsedSubObject(New LiteralControl("10"))
        Return span
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidEmail() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidEmail = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidEmail"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidDesigCode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidDesigCode = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidDesigCode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidDesigDesc() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidDesigDesc = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidDesigDesc"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidFRMdt() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidFRMdt = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidFRMdt"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidTOdt() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidTOdt = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidTOdt"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlhidfilter() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidfilter = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidfilter"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Mail Sending .... Wait" & vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlupdMailProgress() As UpdateProgress
        Dim progress As New UpdateProgress()
        updMailProgress = progress
        progress.TemplateControl = Me
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control18))
        progress.ID = "updMailProgress"
        progress.AssociatedUpdatePanelID = "updMail"
        Return progress
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control21() As ListItem
        Dim item As New ListItem()
        item.Text = "Doctor"
        item.Value = "D"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control22() As ListItem
        Dim item As New ListItem()
        item.Text = "Nurse"
        item.Value = "N"
        Return item
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control20(ByVal __ctrl As ListItemCollection)
        Dim doctorItem As ListItem = __BuildControl__control21()
        __ctrl.Add(doctorItem)
        Dim nurseItem As ListItem = __BuildControl__control22()
        __ctrl.Add(nurseItem)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlDRPdesig() As DropDownList
        Dim dropDown As New DropDownList()
        DRPdesig = dropDown
        dropDown.TemplateControl = Me
        dropDown.ApplyStyleSheetSkin(Me)
        CType(dropDown, IAttributeAccessor).SetAttribute("Style", "")
        dropDown.ID = "DRPdesig"
        __BuildControl__control20(dropDown.Items)
        Return dropDown
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Label1 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        CType(lbl, IAttributeAccessor).SetAttribute("Style", "")
        Dim parser As IParserAccessor = lbl
        parser.AddParsedSubObject(New LiteralControl("E-mail"))
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLBLerrEmail() As Label
        Dim lbl As New Label()
        LBLerrEmail = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "LBLerrEmail"
        lbl.CssClass = "UserName"
        CType(lbl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; font-size: 8pt;" & vbCrLf & "                            color: #000;")
        Dim parser As IParserAccessor = lbl
        parser.AddParsedSubObject(New LiteralControl("Note : Those who have E-Mails are only available in drop down"))
        Return lbl
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control19(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <table style=""margin-bottom: 10px;"">" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim desigList As DropDownList = __BuildControlDRPdesig()
        parser.AddParsedSubObject(desigList)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40102, 394, True))
        Dim emailLabel As Label = __BuildControlLabel1()
        parser.AddParsedSubObject(emailLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40496, 484, True))
        Dim errorLabel As Label = __BuildControlLBLerrEmail()
        parser.AddParsedSubObject(errorLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControl__control24() As PostBackTrigger
        Dim trigger As New PostBackTrigger()
        trigger.ControlID = "btnMail"
        Return trigger
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control23(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As PostBackTrigger = __BuildControl__control24()
        __ctrl.Add(trigger)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlupdMail() As UpdatePanel
        Dim panel As New UpdatePanel()
        updMail = panel
        panel.TemplateControl = Me
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
        panel.ID = "updMail"
        __BuildControl__control23(panel.Triggers)
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnMail() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnMail = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnMail"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnPrint() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnPrint = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnPrint"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlprintcontent() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        printcontent = div
        div.TemplateControl = Me
        div.ID = "printcontent"
        CType(div, IAttributeAccessor).SetAttribute("style", "position: fixed; margin-left: -27.5%; margin-top: 34px;" & vbCrLf & "                    width: 500px")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return div
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlbtnRefreshs() As HtmlInputButton
        Dim button As New HtmlInputButton()
        btnRefreshs = button
        button.TemplateControl = Me
        CType(button, IAttributeAccessor).SetAttribute("type", "button")
        button.ID = "btnRefreshs"
        CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
        button.Value = "Refresh"
        button.ClientIDMode = ClientIDMode.Static
        Return button
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none;"">" & vbCrLf & "                Refreshing...." & vbCrLf & "            </div>" & vbCrLf & "            "))
        Dim loadHomeButton As HtmlInputButton = __BuildControlBtnLoadHome()
        parser.AddParsedSubObject(loadHomeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim labBackDaysHidden As HtmlInputHidden = __BuildControlhidLabBackDays()
        parser.AddParsedSubObject(labBackDaysHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim showButton As HtmlInputButton = __BuildControlbtnshow()
        parser.AddParsedSubObject(showButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim resultEntryDiv As HtmlGenericControl = __BuildControlDivResultEntry()
        parser.AddParsedSubObject(resultEntryDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""DivDashBoardOP"" class=""LGShadow"" style=""width: 81%; height: 0px;"">" & vbCrLf & "                <h1 style=""height: 37px; width: 120%;"">" & vbCrLf & "                    <div style=""margin-top: -4px; float: left;"">" & vbCrLf & "                        "))
        Dim wiseSelection As HtmlSelect = __BuildControlcmbWiseSelection()
        parser.AddParsedSubObject(wiseSelection)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim idText As HtmlInputText = __BuildControltxtID()
        parser.AddParsedSubObject(idText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim idHidden As HtmlInputHidden = __BuildControlhidID()
        parser.AddParsedSubObject(idHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim ptNameText As HtmlInputText = __BuildControltxtPtName()
        parser.AddParsedSubObject(ptNameText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim surgeonText As HtmlInputText = __BuildControltxtSurgon()
        parser.AddParsedSubObject(surgeonText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Dim doctorCodeHidden As HtmlInputHidden = __BuildControlhiddocode()
        parser.AddParsedSubObject(doctorCodeHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(40980, 1156, True))
        Dim repeaterDiv As HtmlGenericControl = __BuildControlDivRepeater()
        parser.AddParsedSubObject(repeaterDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim noDataDiv As HtmlGenericControl = __BuildControlDivNoData()
        parser.AddParsedSubObject(noDataDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42136, 560, True))
        Dim vipSpan As HtmlGenericControl = __BuildControlSpnVip()
        parser.AddParsedSubObject(vipSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div style=""cursor: default;"" id=""DivVvip"" class=""vvipStyle Legend LGShadow"">" & vbCrLf & "                    VVIP"))
        Dim vvipSpan As HtmlGenericControl = __BuildControlSpnVVip()
        parser.AddParsedSubObject(vvipSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div style=""cursor: default;"" id=""DivOP"" class=""OP Legend LGShadow"">" & vbCrLf & "                    OP"))
        Dim opSpan As HtmlGenericControl = __BuildControlSpnOp()
        parser.AddParsedSubObject(opSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div style=""cursor: default;"" id=""DivIP"" class=""IP Legend LGShadow"">" & vbCrLf & "                    IP"))
        Dim ipSpan As HtmlGenericControl = __BuildControlSpnIp()
        parser.AddParsedSubObject(ipSpan)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""DivEmrgency"" style=""padding-top: 4px; cursor: default;"">" & vbCrLf & "                    "))
        Dim emergencyImage As HtmlImage = __BuildControlimgEmergency()
        parser.AddParsedSubObject(emergencyImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim emergencySpan As HtmlGenericControl = __BuildControlSpnEmerg()
        parser.AddParsedSubObject(emergencySpan)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(42696, 2508, True))
        Dim emailHidden As HtmlInputHidden = __BuildControlhidEmail()
        parser.AddParsedSubObject(emailHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim desigCodeHidden As HtmlInputHidden = __BuildControlhidDesigCode()
        parser.AddParsedSubObject(desigCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim desigDescHidden As HtmlInputHidden = __BuildControlhidDesigDesc()
        parser.AddParsedSubObject(desigDescHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "            <iframe id=""PrintFrameForEntryPage"" style=""width: 100%; display: none""></iframe>" & vbCrLf & "            "))
        Dim fromDateHidden As HtmlInputHidden = __BuildControlhidFRMdt()
        parser.AddParsedSubObject(fromDateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim toDateHidden As HtmlInputHidden = __BuildControlhidTOdt()
        parser.AddParsedSubObject(toDateHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim filterHidden As HtmlInputHidden = __BuildControlhidfilter()
        parser.AddParsedSubObject(filterHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""MailDiv"" style=""height: 200px; width: 395px; /*top: 228px; left: 400px;" & vbCrLf & "                */ display: none;"">" & vbCrLf & "                "))
        Dim mailProgress As UpdateProgress = __BuildControlupdMailProgress()
        parser.AddParsedSubObject(mailProgress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim mailPanel As UpdatePanel = __BuildControlupdMail()
        parser.AddParsedSubObject(mailPanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45204, 595, True))
        Dim mailButton As HtmlInputButton = __BuildControlbtnMail()
        parser.AddParsedSubObject(mailButton)
        Dim printButton As HtmlInputButton = __BuildControlbtnPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "            <div id=""printFrameDiv"" style=""width: 800px; top: 228px; left: 400px; display: none;"">" & vbCrLf & "                "))
        Dim printContentDiv As HtmlGenericControl = __BuildControlprintcontent()
        parser.AddParsedSubObject(printContentDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            "))
        Dim refreshButton As HtmlInputButton = __BuildControlbtnRefreshs()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(45799, 664, True))
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlUpdHome() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdHome = panel
        panel.TemplateControl = Me
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
        panel.ID = "UpdHome"
        Return panel
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControlContent2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim progress As UpdateProgress = __BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim homePanel As UpdatePanel = __BuildControlUpdHome()
        parser.AddParsedSubObject(homePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Private Sub __BuildControlTree(ByVal __ctrl As theatre_insidetheatrescreen_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/Theatre/TheatreMaster.master"
        InitializeCulture()
        AddContentTemplate("head", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
        AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 300943643
    End Function

    <DebuggerNonUserCode>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
