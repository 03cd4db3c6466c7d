Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class theatre_resourcesassignments_aspx
    Inherits Global.Theatre_ResourcesAssignments

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Theatre/ResourcesAssignments.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/Theatre/ResourcesAssignments.aspx"
            dependencies(1) = "~/Theatre/ResourcesAssignments.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As HtmlTitle = New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Theatre Resource Assignments"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../css/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../css/NSStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../css/EMRStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim ctrl As HtmlLink = New HtmlLink()
        ctrl.Href = "../CSS/jquery-DT-pagination.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim ctrl As HtmlHead = New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(title)
        Dim link1 As HtmlLink = __BuildControl__control4()
        parser.AddParsedSubObject(link1)
        Dim link2 As HtmlLink = __BuildControl__control5()
        parser.AddParsedSubObject(link2)
        Dim link3 As HtmlLink = __BuildControl__control6()
        parser.AddParsedSubObject(link3)
        Dim link4 As HtmlLink = __BuildControl__control7()
        parser.AddParsedSubObject(link4)
        Dim link5 As HtmlLink = __BuildControl__control8()
        parser.AddParsedSubObject(link5)
        Dim link6 As HtmlLink = __BuildControl__control9()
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
        Me.WriteUTF8ResourceString(__w, 0, 457, True)
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "    ")
        parameterContainer.Controls(6).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 457, 3105, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Tbslno")))
        Me.WriteUTF8ResourceString(__w, 3562, 377, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Tbslno")))
        __w.Write("')) {" & vbCrLf & "            //                $(""#rptAnesthesiologist_imgAddAns"").click();" & vbCrLf & "            //            }     " & vbCrLf & "            PopupAvailabilityCheck(pCode, '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Tbslno")))
        Me.WriteUTF8ResourceString(__w, 3939, 337, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Tbslno")))
        Me.WriteUTF8ResourceString(__w, 4276, 338, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("Tbslno")))
        Me.WriteUTF8ResourceString(__w, 4614, 18685, True)
        __w.Write(btnSave.ClientID)
        Me.WriteUTF8ResourceString(__w, 23299, 345, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlEntryDate() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        EntryDate = ctrl
        ctrl.ID = "EntryDate"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As ScriptManager = New ScriptManager()
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ctrl.ScriptMode = ScriptMode.Release
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divNormalMessage"">" & vbCrLf & "                        Processing.. Please Wait...</div>" & vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgess1() As UpdateProgress
        Dim ctrl As UpdateProgress = New UpdateProgress()
        UpdateProgess1 = ctrl
        ctrl.ProgressTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10)), ITemplate)
        ctrl.ID = "UpdateProgess1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtSurgeon"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 89%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Surgeons")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSurCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSurSpeciality"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/add.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "AddButton")
        ctrl.ID = "imgAddSurgeon"
        ctrl.CommandName = "AddSurgeon"
        ctrl.ToolTip = "Add"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23644, 531, True))
        Dim textBox As TextBox = __BuildControl__control13()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenCode As HtmlInputHidden = __BuildControl__control14()
        parser.AddParsedSubObject(hiddenCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenSpeciality As HtmlInputHidden = __BuildControl__control15()
        parser.AddParsedSubObject(hiddenSpeciality)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                             "))
        Dim addButton As ImageButton = __BuildControl__control16()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnSurDocCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSurRemoved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control19
        Return ctrl
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSurSaved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
        Return ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSurgeonName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSurSpeciality"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
        Return ctrl
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("SPECIALITY"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "None"
        item.Value = "NONE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Chief Surgeon"
        item.Value = "CHEIFSURG"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Assistant Surgeon01"
        item.Value = "ASTSURG01"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Assistant Surgeon02"
        item.Value = "ASTSURG02"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Assistant Surgeon03"
        item.Value = "ASTSURG03"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Guest Surgeon"
        item.Value = "GUSTSURG"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control24(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control25()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control26()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control27()
        __ctrl.Add(item3)
        Dim item4 As ListItem = __BuildControl__control28()
        __ctrl.Add(item4)
        Dim item5 As ListItem = __BuildControl__control29()
        __ctrl.Add(item5)
        Dim item6 As ListItem = __BuildControl__control30()
        __ctrl.Add(item6)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DdlSurPriority"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%; font-size: 11px")
        __BuildControl__control24(ctrl.Items)
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control23
        Return ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DropDownList = CType(sender, DropDownList)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("ResourcePriority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As HiddenField
        Dim ctrl As HiddenField = New HiddenField()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnSurPriority"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control31
        Return ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HiddenField = CType(sender, HiddenField)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Priority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding:0px;margin-top:1px")
        ctrl.ID = "imgCloseSurgeon"
        ctrl.CommandName = "Delete"
        ctrl.ToolTip = "Delete"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control32
        Return ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 30%;white-space:initial"" >" & vbCrLf & "                                            "))
        Dim hiddenDocCode As HtmlInputHidden = __BuildControl__control18()
        parser.AddParsedSubObject(hiddenDocCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenRemoved As HtmlInputHidden = __BuildControl__control19()
        parser.AddParsedSubObject(hiddenRemoved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenSaved As HtmlInputHidden = __BuildControl__control20()
        parser.AddParsedSubObject(hiddenSaved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim nameLabel As Label = __BuildControl__control21()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 30%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim specialityLabel As Label = __BuildControl__control22()
        parser.AddParsedSubObject(specialityLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim priorityList As DropDownList = __BuildControl__control23()
        parser.AddParsedSubObject(priorityList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenPriority As HiddenField = __BuildControl__control31()
        parser.AddParsedSubObject(hiddenPriority)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim deleteButton As ImageButton = __BuildControl__control32()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control33(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptResourceSurgeon() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptResourceSurgeon = ctrl
        ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12)), ITemplate)
        ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17)), ITemplate)
        ctrl.FooterTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33)), ITemplate)
        ctrl.ID = "rptResourceSurgeon"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivRepeater() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        DivRepeater = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "DivRepeater"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; overflow-y: auto;max-height:190px;margin-top:2px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Rptouter")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim repeater As Repeater = __BuildControlrptResourceSurgeon()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtAnesthesiologist"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 89%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Anaesthesiologist")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnAnsCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnAnsSpeciality"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/add.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "AddButton")
        ctrl.ID = "imgAddAns"
        ctrl.CommandName = "AddAns"
        ctrl.ToolTip = "Add"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control34(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24175, 527, True))
        Dim textBox As TextBox = __BuildControl__control35()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenCode As HtmlInputHidden = __BuildControl__control36()
        parser.AddParsedSubObject(hiddenCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenSpeciality As HtmlInputHidden = __BuildControl__control37()
        parser.AddParsedSubObject(hiddenSpeciality)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                             "))
        Dim addButton As ImageButton = __BuildControl__control38()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnAnsDocCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control40
        Return ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnsRemoved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control41
        Return ctrl
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAnsSaved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control42
        Return ctrl
    End Function

    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAnsName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control43
        Return ctrl
    End Function

    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblAnsSpeciality"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control44
        Return ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("SPECIALITY"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control47() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "None"
        item.Value = "NONE"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "First Anaesthesiologist"
        item.Value = "FIRSTANAS"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As ListItem
        Dim item As ListItem = New ListItem()
        item.Text = "Second Anaesthesiologist"
        item.Value = "SECONDANAS"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control46(ByVal __ctrl As ListItemCollection)
        Dim item1 As ListItem = __BuildControl__control47()
        __ctrl.Add(item1)
        Dim item2 As ListItem = __BuildControl__control48()
        __ctrl.Add(item2)
        Dim item3 As ListItem = __BuildControl__control49()
        __ctrl.Add(item3)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DdlAnsPriority"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%; font-size: 11px")
        __BuildControl__control46(ctrl.Items)
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control45
        Return ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DropDownList = CType(sender, DropDownList)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("ResourcePriority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As HiddenField
        Dim ctrl As HiddenField = New HiddenField()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnAnsPriority"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control50
        Return ctrl
    End Function

    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HiddenField = CType(sender, HiddenField)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Priority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding:0px;margin-top:1px")
        ctrl.ID = "imgCloseAns"
        ctrl.CommandName = "DeleteAns"
        ctrl.ToolTip = "Delete"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control51
        Return ctrl
    End Function

    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control39(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 30%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim hiddenDocCode As HtmlInputHidden = __BuildControl__control40()
        parser.AddParsedSubObject(hiddenDocCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenRemoved As HtmlInputHidden = __BuildControl__control41()
        parser.AddParsedSubObject(hiddenRemoved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenSaved As HtmlInputHidden = __BuildControl__control42()
        parser.AddParsedSubObject(hiddenSaved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim nameLabel As Label = __BuildControl__control43()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 30%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim specialityLabel As Label = __BuildControl__control44()
        parser.AddParsedSubObject(specialityLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim priorityList As DropDownList = __BuildControl__control45()
        parser.AddParsedSubObject(priorityList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenPriority As HiddenField = __BuildControl__control50()
        parser.AddParsedSubObject(hiddenPriority)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            "))
        Dim deleteButton As ImageButton = __BuildControl__control51()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control52(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptAnesthesiologist() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptAnesthesiologist = ctrl
        ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control34)), ITemplate)
        ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39)), ITemplate)
        ctrl.FooterTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control52)), ITemplate)
        ctrl.ID = "rptAnesthesiologist"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv2() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div2"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; overflow-y: auto;max-height:190px;margin-top:2px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Rptouter")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim repeater As Repeater = __BuildControlrptAnesthesiologist()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtScrubNurses"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 89%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Scrub Nurses")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnScrubNurseSlNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/add.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "AddButton")
        ctrl.ID = "imgScrubNurse"
        ctrl.CommandName = "AddScrubNurse"
        ctrl.ToolTip = "Add"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24702, 522, True))
        Dim textBox As TextBox = __BuildControl__control54()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenSlNo As HtmlInputHidden = __BuildControl__control55()
        parser.AddParsedSubObject(hiddenSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                            "))
        Dim addButton As ImageButton = __BuildControl__control56()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnScrubNr_SlNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control58
        Return ctrl
    End Function

    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("nr_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScrubNrRemoved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control59
        Return ctrl
    End Function

    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScrubNrSaved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control60
        Return ctrl
    End Function

    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSrubNurseName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control61
        Return ctrl
    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("nr_name"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As HiddenField
        Dim ctrl As HiddenField = New HiddenField()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnScrubPriority"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control62
        Return ctrl
    End Function

    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HiddenField = CType(sender, HiddenField)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Priority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding:0px;margin-top:1px")
        ctrl.ID = "imgCloseScrubNr"
        ctrl.CommandName = "DeleteScrubNr"
        ctrl.ToolTip = "Delete"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control63
        Return ctrl
    End Function

    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("nr_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control57(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 80%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim hiddenSlNo As HtmlInputHidden = __BuildControl__control58()
        parser.AddParsedSubObject(hiddenSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenRemoved As HtmlInputHidden = __BuildControl__control59()
        parser.AddParsedSubObject(hiddenRemoved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenSaved As HtmlInputHidden = __BuildControl__control60()
        parser.AddParsedSubObject(hiddenSaved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim nameLabel As Label = __BuildControl__control61()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenPriority As HiddenField = __BuildControl__control62()
        parser.AddParsedSubObject(hiddenPriority)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; "">" & vbCrLf & "                                            "))
        Dim deleteButton As ImageButton = __BuildControl__control63()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptScrubNurses() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptScrubNurses = ctrl
        ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control53)), ITemplate)
        ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control57)), ITemplate)
        ctrl.FooterTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control64)), ITemplate)
        ctrl.ID = "rptScrubNurses"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv1() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div1 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div1"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; overflow-y: auto;max-height:190px;margin-top:1px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Rptouter")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim repeater As Repeater = __BuildControlrptScrubNurses()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As TextBox
        Dim ctrl As TextBox = New TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "txtCirculatoryNurses"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 89%;")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Circulatory Nurses")
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control67() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnCirNurseSlNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/add.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "AddButton")
        ctrl.ID = "imgCirNurse"
        ctrl.CommandName = "AddCirNurse"
        ctrl.ToolTip = "Add"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control65(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25224, 528, True))
        Dim textBox As TextBox = __BuildControl__control66()
        parser.AddParsedSubObject(textBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim hiddenSlNo As HtmlInputHidden = __BuildControl__control67()
        parser.AddParsedSubObject(hiddenSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                               " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                             "))
        Dim addButton As ImageButton = __BuildControl__control68()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnCirNr_SlNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control70
        Return ctrl
    End Function

    Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("nr_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCirNrRemoved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control71
        Return ctrl
    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Removed"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCirNrSaved"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control72
        Return ctrl
    End Function

    Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Saved"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As Label
        Dim ctrl As Label = New Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblCirNurseName"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control73
        Return ctrl
    End Function

    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As Label = CType(sender, Label)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Text = Convert.ToString(container.DataItem("nr_name"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control74() As HiddenField
        Dim ctrl As HiddenField = New HiddenField()
        ctrl.TemplateControl = Me
        ctrl.ID = "hdnCirNrPriority"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control74
        Return ctrl
    End Function

    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HiddenField = CType(sender, HiddenField)
        container = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("Priority"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ImageUrl = "../Img/Clear.png"
        CType(ctrl, IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding:0px;margin-top:1px")
        ctrl.ID = "imgCloseCirNr"
        ctrl.CommandName = "DeleteCirNr"
        ctrl.ToolTip = "Delete"
        AddHandler ctrl.DataBinding, AddressOf __DataBinding__control75
        Return ctrl
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As EventArgs)
        Dim container As RepeaterItem
        Dim target As ImageButton = CType(sender, ImageButton)
        container = CType(target.BindingContainer, RepeaterItem)
        target.CommandArgument = Convert.ToString(container.DataItem("nr_slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control69(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width:80%;white-space:initial"">" & vbCrLf & "                                            "))
        Dim hiddenSlNo As HtmlInputHidden = __BuildControl__control70()
        parser.AddParsedSubObject(hiddenSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenRemoved As HtmlInputHidden = __BuildControl__control71()
        parser.AddParsedSubObject(hiddenRemoved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenSaved As HtmlInputHidden = __BuildControl__control72()
        parser.AddParsedSubObject(hiddenSaved)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim nameLabel As Label = __BuildControl__control73()
        parser.AddParsedSubObject(nameLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Dim hiddenPriority As HiddenField = __BuildControl__control74()
        parser.AddParsedSubObject(hiddenPriority)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; "">" & vbCrLf & "                                            "))
        Dim deleteButton As ImageButton = __BuildControl__control75()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control76(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlrptCirculatoryNurses() As Repeater
        Dim ctrl As Repeater = New Repeater()
        rptCirculatoryNurses = ctrl
        ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control65)), ITemplate)
        ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control69)), ITemplate)
        ctrl.FooterTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control76)), ITemplate)
        ctrl.ID = "rptCirculatoryNurses"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv3() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Div3 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "Div3"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; overflow-y: auto; max-height:190px;margin-top:1px")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "Rptouter")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        Dim repeater As Repeater = __BuildControlrptCirculatoryNurses()
        parser.AddParsedSubObject(repeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As Button
        Dim ctrl As Button = New Button()
        btnSave = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnSave"
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;" & vbCrLf & "                            margin-top: 8px; position: relative; width: 100px;")
        ctrl.Text = "Save[Alt+S]"
        ctrl.AccessKey = "S"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSurgeonID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnSurgeonID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSurgeonID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAnesthesiologistID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnAnesthesiologistID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnAnesthesiologistID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnScrubNurseID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnScrubNurseID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnScrubNurseID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnCirculatoryNurseID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnCirculatoryNurseID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnCirculatoryNurseID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDocID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnDocID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNurseID() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnNurseID = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNurseID"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDtCount() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnDtCount = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDtCount"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnDelSurgeon() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnDelSurgeon = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnDelSurgeon"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnDelAnesthetist() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        btnDelAnesthetist = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnDelAnesthetist"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnResCode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnResCode = ctrl
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnResCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25752, 495, True))
        Dim divRepeaterCtrl As HtmlGenericControl = __BuildControlDivRepeater()
        parser.AddParsedSubObject(divRepeaterCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26247, 365, True))
        Dim div2Ctrl As HtmlGenericControl = __BuildControlDiv2()
        parser.AddParsedSubObject(div2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26612, 407, True))
        Dim div1Ctrl As HtmlGenericControl = __BuildControlDiv1()
        parser.AddParsedSubObject(div1Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27019, 341, True))
        Dim div3Ctrl As HtmlGenericControl = __BuildControlDiv3()
        parser.AddParsedSubObject(div3Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27360, 463, True))
        Dim saveButton As Button = __BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                            </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim surgeonIdCtrl As HtmlInputHidden = __BuildControlhdnSurgeonID()
        parser.AddParsedSubObject(surgeonIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim anesthesiologistIdCtrl As HtmlInputHidden = __BuildControlhdnAnesthesiologistID()
        parser.AddParsedSubObject(anesthesiologistIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim scrubNurseIdCtrl As HtmlInputHidden = __BuildControlhdnScrubNurseID()
        parser.AddParsedSubObject(scrubNurseIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim circulatoryNurseIdCtrl As HtmlInputHidden = __BuildControlhdnCirculatoryNurseID()
        parser.AddParsedSubObject(circulatoryNurseIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim docIdCtrl As HtmlInputHidden = __BuildControlhdnDocID()
        parser.AddParsedSubObject(docIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim nurseIdCtrl As HtmlInputHidden = __BuildControlhdnNurseID()
        parser.AddParsedSubObject(nurseIdCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim dtCountCtrl As HtmlInputHidden = __BuildControlhdnDtCount()
        parser.AddParsedSubObject(dtCountCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                 "))
        Dim delSurgeonCtrl As HtmlInputButton = __BuildControlbtnDelSurgeon()
        parser.AddParsedSubObject(delSurgeonCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
        Dim delAnesthetistCtrl As HtmlInputButton = __BuildControlbtnDelAnesthetist()
        parser.AddParsedSubObject(delAnesthetistCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim resCodeCtrl As HtmlInputHidden = __BuildControlhdnResCode()
        parser.AddParsedSubObject(resCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11)), ITemplate)
        ctrl.ID = "UpdatePanel1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlspnResName() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        spnResName = ctrl
        ctrl.ID = "spnResName"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As HtmlForm = New HtmlForm()
        form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style=""width: 99.9%; height: 100%; padding:1px !important;box-sizing: border-box;"">" & vbCrLf & "      "))
        Dim updateProgress As UpdateProgress = __BuildControlUpdateProgess1()
        parser.AddParsedSubObject(updateProgress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""Div_DocAvailabilityChk_View"" style=""display: none; overflow-y: scroll"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
        Dim updatePanel As UpdatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          <div id=""divConfirmDelete"" style=""display: none;"">" & vbCrLf & "                <b>"))
        Dim resName As HtmlGenericControl = __BuildControlspnResName()
        parser.AddParsedSubObject(resName)
        parser.AddParsedSubObject(New LiteralControl("&nbsp; Doctor already approved for the surgery, <br />" & vbCrLf & "                    Are you sure to delete?</b>" & vbCrLf & "            </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As theatre_resourcesassignments_aspx)
        InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        Dim head As HtmlHead = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    <div class=""TitleDisplay"">" & vbCrLf & "        Resource Assignments"))
        Dim entryDateCtrl As HtmlGenericControl = __BuildControlEntryDate()
        parser.AddParsedSubObject(entryDateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Dim form As HtmlForm = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1684953785
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
