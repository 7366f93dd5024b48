Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class ns_infusiontransfustion_aspx
    Inherits Global.NS_InfusionTransfustion
    Implements System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/NS/InfusionTransfustion.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/NS/InfusionTransfustion.aspx"
            dependencies(1) = "~/NS/InfusionTransfustion.aspx.vb"
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("INFUSION / TRANSFUSION ENTRY "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/NSStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery-DT-pagination.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim ctrl As New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        Dim link1, link2, link3, link4, link5, link6 As HtmlLink
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(title)
        link1 = __BuildControl__control4()
        parser.AddParsedSubObject(link1)
        link2 = __BuildControl__control5()
        parser.AddParsedSubObject(link2)
        link3 = __BuildControl__control6()
        parser.AddParsedSubObject(link3)
        link4 = __BuildControl__control7()
        parser.AddParsedSubObject(link4)
        link5 = __BuildControl__control8()
        parser.AddParsedSubObject(link5)
        link6 = __BuildControl__control9()
        parser.AddParsedSubObject(link6)
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        parameterContainer.Controls(5).RenderControl(__w)
        parameterContainer.Controls(6).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 0, 2443, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        __w.Write("' + '&IpNo=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        __w.Write("' + '&DoCode=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
        __w.Write("' + '&AdmitDate=' + '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        Me.WriteUTF8ResourceString(__w, 2443, 21416, True)
        __w.Write(MsgButton.ClientID)
        Me.WriteUTF8ResourceString(__w, 23859, 1522, True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        divLoadMessage = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnIpNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnIpNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIpNo"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPtNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnPtNo = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPtNo"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnUserName() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnUserName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnUserName"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPassword() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnPassword = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPassword"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_pId() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_pId = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_pId"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_PatientName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_PatientName"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(" "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiv_Doctor() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        div_Doctor = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_Doctor"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("  "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_IpNo = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_IpNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_AdmitDate = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_AdmitDate"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_NursingStation = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_NursingStation"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldiv_RoomType() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        div_RoomType = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "div_RoomType"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Room() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        Div_Room = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div_Room"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        divLbl_BedNo = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divLbl_BedNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnPageState() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnPageState = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnPageState"
        ctrl.Value = "I"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnDBCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDBCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDBCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnItemName() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnItemName = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemName"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnActionState() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnActionState = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnActionState"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_StartTime() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txt_StartTime = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txt_StartTime"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY HH:MM AM/PM")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_EndTime() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txt_EndTime = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txt_EndTime"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "DD/MM/YYYY HH:MM AM/PM")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxt_doc() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txt_doc = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txt_doc"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:90%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnDoCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnDoCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDoCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25381, 1583, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemId"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control14
        Return ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDBSerialNo"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control15
        Return ctrl
    End Function

    Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("DbSerialNo"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemCancel"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
        Return ctrl
    End Function

    Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemCancel"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemOrder"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemOrder"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemCode"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemCode"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
        Return ctrl
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("ItemName"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnQty"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
        Return ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("qty"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnRemark"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Remark"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnVerified"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = System.Convert.ToString(container.DataItem("Verified"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 45%; text-align: left;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: right;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:1%;""></td>" & vbCrLf & "                                    <td style=""width: 30%; text-align: left;white-space: normal;word-break: break-word;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%; text-align: left; white-space: normal;"">" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control23
        Return ctrl
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("slno"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ItemName"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("qty"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Remark"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chkVarify"
        ctrl.Checked = True
        ctrl.Disabled = True
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "ListingimgEdit"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control25
        Return ctrl
    End Function

    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ListingimgDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;" & vbCrLf & "                                            cursor: pointer;")
        ctrl.CssClass = "NewButton"
        ctrl.ImageUrl = "../Img/Clear.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
        Return ctrl
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As Control)
        Dim hdnItemId As HtmlInputHidden
        Dim itemLiteral As DataBoundLiteralControl
        Dim chkVarify As HtmlInputCheckBox
        Dim imgEdit, imgDelete As ImageButton
        Dim hdnDBSerialNo, hdnItemCancel, hdnItemOrder, hdnItemCode, hdnRowItemName, hdnQty, hdnRemark, hdnVerified As HtmlInputHidden
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 4%; text-align: left;"">" & vbCrLf & "                                        "))
        hdnItemId = __BuildControl__control14()
        parser.AddParsedSubObject(hdnItemId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnDBSerialNo = __BuildControl__control15()
        parser.AddParsedSubObject(hdnDBSerialNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnItemCancel = __BuildControl__control16()
        parser.AddParsedSubObject(hdnItemCancel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnItemOrder = __BuildControl__control17()
        parser.AddParsedSubObject(hdnItemOrder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnItemCode = __BuildControl__control18()
        parser.AddParsedSubObject(hdnItemCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnRowItemName = __BuildControl__control19()
        parser.AddParsedSubObject(hdnRowItemName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnQty = __BuildControl__control20()
        parser.AddParsedSubObject(hdnQty)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnRemark = __BuildControl__control21()
        parser.AddParsedSubObject(hdnRemark)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnVerified = __BuildControl__control22()
        parser.AddParsedSubObject(hdnVerified)
        itemLiteral = __BuildControl__control23()
        parser.AddParsedSubObject(itemLiteral)
        chkVarify = __BuildControl__control24()
        parser.AddParsedSubObject(chkVarify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        imgEdit = __BuildControl__control25()
        parser.AddParsedSubObject(imgEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        imgDelete = __BuildControl__control26()
        parser.AddParsedSubObject(imgDelete)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterItemSlno"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterDbSerialNo"
        ctrl.Value = "NIL"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterItemOrder"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterItemCancel"
        ctrl.Value = "I"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterVerify"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txt_FooterItemDesc"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterItemCode"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdn_FooterItemDesc"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txt_FooterQty"
        ctrl.MaxLength = 6
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As HtmlTextArea
        Dim ctrl As New HtmlTextArea()
        ctrl.TemplateControl = Me
        ctrl.ID = "txt_FooterRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;word-wrap:break-word;")
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "1000")
        ctrl.Rows = 1
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As HtmlInputCheckBox
        Dim ctrl As New HtmlInputCheckBox()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        ctrl.ID = "chk_FooterVarify"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/OK.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "AddRow"
        ctrl.CssClass = "NewButton listingBtn"
        ctrl.ID = "ImagebtnAdd"
        ctrl.ToolTip = "Add Item"
        ctrl.TabIndex = CShort(15)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "ClearTxt"
        ctrl.CssClass = "NewButton listingBtn"
        ctrl.ID = "ImagebtnClear"
        ctrl.ToolTip = "Clear"
        ctrl.TabIndex = CShort(16)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control27(ByVal __ctrl As Control)
        Dim hdnFooterItemSlno As HtmlInputHidden
        Dim txtFooterRemarks As HtmlTextArea
        Dim chkFooterVarify As HtmlInputCheckBox
        Dim imgAdd, imgClear As ImageButton
        Dim hdnFooterDbSerialNo, hdnFooterItemOrder, hdnFooterItemCancel, hdnFooterVerify As HtmlInputHidden
        Dim txtFooterItemDesc As HtmlInputText
        Dim hdnFooterItemCode, hdnFooterItemDesc As HtmlInputHidden
        Dim txtFooterQty As HtmlInputText
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 4%;text-align:left;"">" & vbCrLf & "                                        "))
        hdnFooterItemSlno = __BuildControl__control28()
        parser.AddParsedSubObject(hdnFooterItemSlno)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterDbSerialNo = __BuildControl__control29()
        parser.AddParsedSubObject(hdnFooterDbSerialNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterItemOrder = __BuildControl__control30()
        parser.AddParsedSubObject(hdnFooterItemOrder)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterItemCancel = __BuildControl__control31()
        parser.AddParsedSubObject(hdnFooterItemCancel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterVerify = __BuildControl__control32()
        parser.AddParsedSubObject(hdnFooterVerify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 40%;text-align:left;"">" & vbCrLf & "                                        "))
        txtFooterItemDesc = __BuildControl__control33()
        parser.AddParsedSubObject(txtFooterItemDesc)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterItemCode = __BuildControl__control34()
        parser.AddParsedSubObject(hdnFooterItemCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFooterItemDesc = __BuildControl__control35()
        parser.AddParsedSubObject(hdnFooterItemDesc)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                    <td style=""width: 10%;text-align:right;"">" & vbCrLf & "                                        "))
        txtFooterQty = __BuildControl__control36()
        parser.AddParsedSubObject(txtFooterQty)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:1%;"">" & vbCrLf & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 35%;"">" & vbCrLf & "                                        "))
        txtFooterRemarks = __BuildControl__control37()
        parser.AddParsedSubObject(txtFooterRemarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
        chkFooterVarify = __BuildControl__control38()
        parser.AddParsedSubObject(chkFooterVarify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        imgAdd = __BuildControl__control39()
        parser.AddParsedSubObject(imgAdd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        imgClear = __BuildControl__control40()
        parser.AddParsedSubObject(imgClear)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptr_InfusionTransfustionEntry() As Repeater
        Dim ctrl As New Repeater()
        rptr_InfusionTransfustionEntry = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27))
        ctrl.ID = "rptr_InfusionTransfustionEntry"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidMinStartDate() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidMinStartDate = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        ctrl.ID = "hidMinStartDate"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26964, 2289, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As DataBoundLiteralControl
        Dim ctrl As New DataBoundLiteralControl(9, 8)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style="" text-align: left;width:2%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align: left;width:7%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left;white-space:normal;width:30%;word-break: break-word;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align: left;white-space:normal;width:23%;word-break: break-word;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align: left;white-space:normal;width:10%;word-break: break-word;"">" & vbCrLf & "                                        Dr." & vbCrLf & "                                        ")
        ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align: left;white-space:normal;width:12%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(6, vbCrLf & "                                    </td>" & vbCrLf & "                                   " & vbCrLf & "                                    <td style=""text-align: left;white-space:normal;width:12%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(7, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: left;white-space:normal;width:12%;"">" & vbCrLf & "                                        ")
        ctrl.SetStaticString(8, vbCrLf & "                                    </td>" & vbCrLf & "                                   " & vbCrLf & "                                    <td class='' style="" text-align: left;width:2%;"">" & vbCrLf & "                                        ")
        AddHandler ctrl.DataBinding, AddressOf __DataBind__control43
        Return ctrl
    End Function

    Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("RowNo"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Date"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(2, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("ItemList"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(3, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("Remarks"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(4, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("DocName"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(5, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("startdate"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(6, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("enddate"), CultureInfo.CurrentCulture)))
        target.SetDataBoundString(7, HttpUtility.HtmlEncode(System.Convert.ToString(container.DataItem("UserName").ToString(), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "ListingimgEdit"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control44
        Return ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("DbSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As ImageButton
        Dim ctrl As New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ListingimgDelete"
        CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;" & vbCrLf & "                                            cursor: pointer;")
        ctrl.CssClass = "NewButton"
        ctrl.ImageUrl = "../Img/Clear.png"
        ctrl.ToolTip = "Delete Row"
        ctrl.CommandName = "DeleteRow"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control45
        Return ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As ImageButton = CType(sender, ImageButton)
        Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = System.Convert.ToString(container.DataItem("ItemName") + ";" + container.DataItem("DbSlno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control42(ByVal __ctrl As Control)
        Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control43()
        Dim imgEdit, imgDelete As ImageButton
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(rowLiteral)
        imgEdit = __BuildControl__control44()
        parser.AddParsedSubObject(imgEdit)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style="" text-align: left;width:2%;"">" & vbCrLf & "                                        "))
        imgDelete = __BuildControl__control45()
        parser.AddParsedSubObject(imgDelete)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                   " & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRptr_InfusionTransfusionHistory() As Repeater
        Dim ctrl As New Repeater()
        Rptr_InfusionTransfusionHistory = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control41))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control42))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control46))
        ctrl.ID = "Rptr_InfusionTransfusionHistory"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlViewButton() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        ViewButton = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "ViewButton"
        ctrl.Value = "View Previous"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayPreviousEntryView()")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnBack() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnBack = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnBack"
        ctrl.Value = "Back"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayBackView()")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100px;display:none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnClearBack() As Button
        Dim ctrl As New Button()
        btnClearBack = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnClearBack"
        ctrl.Text = "Clear"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;display:none;")
        ctrl.CssClass = "NewButton"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim ctrl As New Button()
        btSave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.Text = "Save[Alt+S]"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                        height: 30px; width: 100px;")
        ctrl.UseSubmitBehavior = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Button
        Dim ctrl As New Button()
        MsgButton = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MsgButton"
        ctrl.Text = ""
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", vbCrLf & "                        height: 30px; width: 100px;display: none")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim ctlHdnIpNo As HtmlInputHidden
        Dim ctlNursingStation, ctlRoomType, ctlRoom, ctlBedNo As HtmlGenericControl
        Dim ctlPageState, ctlDBCode, ctlItemName, ctlActionState As HtmlInputHidden
        Dim ctlStartTime, ctlEndTime As HtmlInputText
        Dim ctlHdnPtNo As HtmlInputHidden
        Dim ctlDoc As HtmlInputText
        Dim ctlDoCode As HtmlInputHidden
        Dim ctlEntryRepeater As Repeater
        Dim ctlMinStartDate As HtmlInputHidden
        Dim ctlHistoryRepeater As Repeater
        Dim ctlView, ctlBack As HtmlInputButton
        Dim ctlClearBack, ctlSave, ctlMsg As Button
        Dim ctlUserName, ctlPassword As HtmlInputHidden
        Dim ctlPId, ctlPatientName, ctlDoctor, ctlIpNo, ctlAdmitDate As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "              " & vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                </div>" & vbCrLf & "                <div id=""PageInfo"">" & vbCrLf & "                    "))
        ctlHdnIpNo = __BuildControlhdnIpNo()
        parser.AddParsedSubObject(ctlHdnIpNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlHdnPtNo = __BuildControlhdnPtNo()
        parser.AddParsedSubObject(ctlHdnPtNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
        ctlUserName = __BuildControlhdnUserName()
        parser.AddParsedSubObject(ctlUserName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
        ctlPassword = __BuildControlhdnPassword()
        parser.AddParsedSubObject(ctlPassword)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29253, 447, True))
        ctlPId = __BuildControldivLbl_pId()
        parser.AddParsedSubObject(ctlPId)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Patient Name" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        ctlPatientName = __BuildControldivLbl_PatientName()
        parser.AddParsedSubObject(ctlPatientName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Doctor" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                 "))
        ctlDoctor = __BuildControldiv_Doctor()
        parser.AddParsedSubObject(ctlDoctor)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29700, 278, True))
        ctlIpNo = __BuildControldivLbl_IpNo()
        parser.AddParsedSubObject(ctlIpNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Admission Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                  "))
        ctlAdmitDate = __BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(ctlAdmitDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Nursing Station" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                 "))
        ctlNursingStation = __BuildControldivLbl_NursingStation()
        parser.AddParsedSubObject(ctlNursingStation)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29978, 280, True))
        ctlRoomType = __BuildControldiv_RoomType()
        parser.AddParsedSubObject(ctlRoomType)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Room" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                 "))
        ctlRoom = __BuildControlDiv_Room()
        parser.AddParsedSubObject(ctlRoom)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Bed" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                    "))
        ctlBedNo = __BuildControldivLbl_BedNo()
        parser.AddParsedSubObject(ctlBedNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & vbCrLf & "                </div>" & vbCrLf & "                " & vbCrLf & "                <div id=""div_pageState"">" & vbCrLf & "                    "))
        ctlPageState = __BuildControlhdnPageState()
        parser.AddParsedSubObject(ctlPageState)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlDBCode = __BuildControlhdnDBCode()
        parser.AddParsedSubObject(ctlDBCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlItemName = __BuildControlhdnItemName()
        parser.AddParsedSubObject(ctlItemName)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        ctlActionState = __BuildControlhdnActionState()
        parser.AddParsedSubObject(ctlActionState)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30258, 626, True))
        ctlStartTime = __BuildControltxt_StartTime()
        parser.AddParsedSubObject(ctlStartTime)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30884, 337, True))
        ctlEndTime = __BuildControltxt_EndTime()
        parser.AddParsedSubObject(ctlEndTime)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31221, 322, True))
        ctlDoc = __BuildControltxt_doc()
        parser.AddParsedSubObject(ctlDoc)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        ctlDoCode = __BuildControlhdnDoCode()
        parser.AddParsedSubObject(ctlDoCode)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31543, 335, True))
        ctlEntryRepeater = __BuildControlrptr_InfusionTransfustionEntry()
        parser.AddParsedSubObject(ctlEntryRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        ctlMinStartDate = __BuildControlhidMinStartDate()
        parser.AddParsedSubObject(ctlMinStartDate)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    <div id=""ListHistory"" style=""display: none;margin-top:7px;box-sizing:border-box;width:100%;"">" & vbCrLf & "                        "))
        ctlHistoryRepeater = __BuildControlRptr_InfusionTransfusionHistory()
        parser.AddParsedSubObject(ctlHistoryRepeater)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31878, 740, True))
        ctlView = __BuildControlViewButton()
        parser.AddParsedSubObject(ctlView)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                              </td>" & vbCrLf & vbCrLf & "                             <td>" & vbCrLf & "                                 "))
        ctlBack = __BuildControlbtnBack()
        parser.AddParsedSubObject(ctlBack)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        ctlClearBack = __BuildControlbtnClearBack()
        parser.AddParsedSubObject(ctlClearBack)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                              </td>" & vbCrLf & vbCrLf & vbCrLf & "                          <td>" & vbCrLf & vbCrLf & "                                "))
        ctlSave = __BuildControlbtSave()
        parser.AddParsedSubObject(ctlSave)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32618, 365, True))
        ctlMsg = __BuildControlMsgButton()
        parser.AddParsedSubObject(ctlMsg)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32983, 301, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnVerify"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = __BuildControl__control48()
        __ctrl.Add(trigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctrl.ID = "UpdatePanel1"
        __BuildControl__control47(ctrl.Triggers)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtUserId() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        txtUserId = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtUserId"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtPassword() As HtmlInputPassword
        Dim ctrl As New HtmlInputPassword()
        txtPassword = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "password")
        ctrl.ID = "txtPassword"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidHasUser() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidHasUser = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidHasUser"
        ctrl.Value = "0"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnVerify() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        btnVerify = ctrl
        ctrl.ID = "btnVerify"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display :none ;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlInfusionTransfusionForm() As HtmlForm
        Dim ctrl As New HtmlForm()
        InfusionTransfusionForm = ctrl
        ctrl.ID = "InfusionTransfusionForm"
        Dim ctlScriptManager As ScriptManager
        Dim ctlLoadMessage As UpdateProgress
        Dim ctlUpdatePanel As UpdatePanel
        Dim ctlUserId As HtmlInputText
        Dim ctlPassword As HtmlInputPassword
        Dim ctlHasUser As HtmlInputHidden
        Dim ctlVerify As HtmlInputButton
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ctlScriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(ctlScriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        " & vbCrLf & "        "))
        ctlLoadMessage = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(ctlLoadMessage)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33284, 600, True))
        ctlUpdatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(ctlUpdatePanel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33884, 608, True))
        ctlUserId = __BuildControltxtUserId()
        parser.AddParsedSubObject(ctlUserId)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34492, 418, True))
        ctlPassword = __BuildControltxtPassword()
        parser.AddParsedSubObject(ctlPassword)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        ctlHasUser = __BuildControlhidHasUser()
        parser.AddParsedSubObject(ctlHasUser)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                    </tr>" & vbCrLf & "                              " & vbCrLf & "                            </table>" & vbCrLf & "                        </div>" & vbCrLf & "                         "))
        ctlVerify = __BuildControlbtnVerify()
        parser.AddParsedSubObject(ctlVerify)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_infusiontransfustion_aspx)
        InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""overflow:hidden;"">" & vbCrLf & "    "))
        form = __BuildControlInfusionTransfusionForm()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2133125110
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
