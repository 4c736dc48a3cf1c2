Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class emr_erassessment_aspx
        Inherits Global.EMR_ERAssessment
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/ERAssessment.aspx"
            If Not emr_erassessment_aspx.__initialized Then
                emr_erassessment_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies() As String = New String(1) {}
                dependencies(0) = "~/EMR/ERAssessment.aspx"
                dependencies(1) = "~/EMR/ERAssessment.aspx.vb"
                emr_erassessment_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                emr_erassessment_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidOpnKey() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidOpnKey = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidOpnKey"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidMode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidMode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtExamTime() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            Me.txtExamTime = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtExamTime"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            __ctrl.Width = New Unit(43.0R, UnitType.Pixel)
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "HH.MM")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkCADRisk() As CheckBoxList
            Dim __ctrl As CheckBoxList = New CheckBoxList()
            Me.chkCADRisk = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkCADRisk"
            __ctrl.AutoPostBack = False
            __ctrl.CssClass = "TableData FS11 nowrap"
            __ctrl.RepeatDirection = RepeatDirection.Horizontal
            __ctrl.RepeatLayout = RepeatLayout.Table
            __ctrl.Width = New Unit(50.0R, UnitType.Percentage)
            __ctrl.Height = New Unit(16.0R, UnitType.Pixel)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtCADOthers() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtCADOthers = __ctrl
            __ctrl.ID = "txtCADOthers"
            __ctrl.Cols = 20
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            __ctrl.Name = "txtHistoryOfContact"
            __ctrl.Rows = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdchk() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdchk = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdchk"
            __ctrl.Value = "N"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan2() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span2 = __ctrl
            __ctrl.ID = "Span2"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" <strong>ECG :</strong> "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkecgyes() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkecgyes = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkecgyes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkEcgNo() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkEcgNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkEcgNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan6() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span6 = __ctrl
            __ctrl.ID = "Span6"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Interpretation :"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtEcgInter() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtEcgInter = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtEcgInter"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width :100%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan3() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span3 = __ctrl
            __ctrl.ID = "Span3"
            Dim ctlEcgInter As HtmlInputText
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" "))
            ctlEcgInter = Me.__BuildControltxtEcgInter()
            __parser.AddParsedSubObject(ctlEcgInter)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan4() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span4 = __ctrl
            __ctrl.ID = "Span4"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" <strong>X- RAY:</strong> "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkXRayYes() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkXRayYes = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkXRayYes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkXRayNo() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkXRayNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkXRayNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan7() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span7 = __ctrl
            __ctrl.ID = "Span7"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Interpretation :"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtXRayinter() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtXRayinter = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtXRayinter"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan5() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span5 = __ctrl
            __ctrl.ID = "Span5"
            Dim ctlXRayInter As HtmlInputText
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" "))
            ctlXRayInter = Me.__BuildControltxtXRayinter()
            __parser.AddParsedSubObject(ctlXRayInter)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan8() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.Span8 = __ctrl
            __ctrl.ID = "Span8"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(" <strong>LAB :</strong> "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchklab() As CheckBoxList
            Dim __ctrl As CheckBoxList = New CheckBoxList()
            Me.chklab = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chklab"
            __ctrl.AutoPostBack = False
            __ctrl.CssClass = "TableData FS11 nowrap"
            __ctrl.RepeatDirection = RepeatDirection.Horizontal
            __ctrl.RepeatLayout = RepeatLayout.Table
            __ctrl.Width = New Unit(50.0R, UnitType.Percentage)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtLabOthers() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtLabOthers = __ctrl
            __ctrl.ID = "txtLabOthers"
            __ctrl.Cols = 20
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            __ctrl.Name = "txtHistoryOfContact"
            __ctrl.Rows = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; margin-top: 3px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control4
            Return __ctrl
        End Function

        Public Sub __DataBind__control4(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("EDC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HiddenField
            Dim __ctrl As HiddenField = New HiddenField()
            __ctrl.ID = "hdEDCDESC"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control5
            Return __ctrl
        End Function

        Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("EDC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HiddenField
            Dim __ctrl As HiddenField = New HiddenField()
            __ctrl.ID = "hdSlNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control6
            Return __ctrl
        End Function

        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("EDN_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblSlNo"
            Dim ctlDescText As DataBoundLiteralControl = Me.__BuildControl__control4()
            Dim ctlDesc, ctlSlNo As HiddenField
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(ctlDescText)
            ctlDesc = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(ctlDesc)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ctlSlNo = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(ctlSlNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkNormal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Span1"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Normal"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtremarks"
            __ctrl.ID = "txtremarks"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Span2"
            Dim ctlRemarks As HtmlInputText = Me.__BuildControl__control10()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(ctlRemarks)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim ctlSlNoLabel As HtmlGenericControl
            Dim ctlNormal As CheckBox
            Dim ctlNormalText, ctlRemarksSpan As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                <tr>" & vbCrLf & "                                <td>"))
            ctlSlNoLabel = Me.__BuildControl__control3()
            __parser.AddParsedSubObject(ctlSlNoLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            ctlNormal = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(ctlNormal)
            ctlNormalText = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(ctlNormalText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                               " & vbCrLf & "                                </td>" & vbCrLf & "                                <td>"))
            ctlRemarksSpan = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(ctlRemarksSpan)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                " & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrpdphysicalexam() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rpdphysicalexam = __ctrl
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "rpdphysicalexam"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkDispAllGeneric() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkDispAllGeneric = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.Name = "chkDispAllGeneric"
            __ctrl.ID = "chkDispAllGeneric"
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkDispAllMedicine() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            Me.chkDispAllMedicine = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.Name = "chkDispAllMedicine"
            __ctrl.ID = "chkDispAllMedicine"
            __ctrl.Checked = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHidden1() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.Hidden1 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "Hidden1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnErx() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnErx = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnErx"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1961, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                    <tr class=""TableData"" style=""height: 30px;"">" & vbCrLf & "                                        <td nowrap align=""left"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                     " & vbCrLf & "                                        <td nowrap style=""text-align: center;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                      " & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""word-break: break-word; white-space: normal;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(6, vbCrLf & "                                             ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control14
            Return __ctrl
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(container.DataItem("GenericName"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(container.DataItem("MedicineName"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(container.DataItem("Dosage"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Convert.ToString(container.DataItem("Route"), System.Globalization.CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, System.Convert.ToString(container.DataItem("Remarks"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdSlNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return __ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidGenericName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("GenericName"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidMedicineName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("MedicineName"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDosage"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return __ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Dosage"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRoute"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return __ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Route"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRemarks"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Remarks"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidBilled"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return __ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Billed"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidGenericCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("GENERICCODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return __ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ItemCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRouteCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return __ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("RouteCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSaved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return __ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Saved"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRemoved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return __ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidGivenby"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return __ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("GIVENBY"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgEdit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/Edit.png"
            __ctrl.ToolTip = "Edit Row"
            __ctrl.CommandName = "EditRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return __ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
            target.Visible = CBool(IIf(IsDBNull(container.DataItem("GIVENBY")) And container.DataItem("Billed") = 0, True, False))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/boxclose.png"
            __ctrl.ToolTip = "Delete Row"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return __ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
            target.Visible = CBool(IIf(IsDBNull(container.DataItem("GIVENBY")) And container.DataItem("Billed") = 0, True, False))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As Image
            Dim __ctrl As Image = New Image()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgBilled"
            __ctrl.ImageUrl = "../Img/Billed.png"
            __ctrl.ToolTip = "Billed"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return __ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Image = CType(sender, Image)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Visible = CBool(IIf(container.DataItem("Billed") <> 0, True, False))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim ctlRowText As DataBoundLiteralControl = Me.__BuildControl__control14()
            Dim ctlGenericCode, ctlItemCode, ctlRouteCode, ctlSaved, ctlRemoved, ctlGivenBy As HtmlInputHidden
            Dim ctlEdit, ctlDelete As ImageButton
            Dim ctlBilledImage As Image
            Dim ctlSlNo, ctlGenericName, ctlMedicineName, ctlDosage, ctlRoute, ctlRemarks, ctlItemSlNo, ctlBilled As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(ctlRowText)
            ctlSlNo = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(ctlSlNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlGenericName = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(ctlGenericName)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlMedicineName = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(ctlMedicineName)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                      " & vbCrLf & "                                            "))
            ctlDosage = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(ctlDosage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                            "))
            ctlRoute = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(ctlRoute)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlRemarks = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(ctlRemarks)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ctlItemSlNo = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(ctlItemSlNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlBilled = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(ctlBilled)
            __parser.AddParsedSubObject(New LiteralControl("                                   " & vbCrLf & "                                            "))
            ctlGenericCode = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(ctlGenericCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlItemCode = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(ctlItemCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                          " & vbCrLf & "                                            "))
            ctlRouteCode = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(ctlRouteCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                           " & vbCrLf & "                                            "))
            ctlSaved = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(ctlSaved)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlRemoved = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(ctlRemoved)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 "))
            ctlGivenBy = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(ctlGivenBy)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                   " & vbCrLf & "                                       " & vbCrLf & "                                        <td align=""right"" nowrap>" & vbCrLf & "                                            "))
            ctlEdit = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(ctlEdit)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                              " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            "))
            ctlDelete = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(ctlDelete)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlBilledImage = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(ctlBilledImage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtGeneric"
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search Generic Name...")
            __ctrl.ID = "txtGeneric"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            __ctrl.MaxLength = 100
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtFootGenericCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootGeneric"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtMedicine"
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search Medicine Name...")
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.ID = "txtMedicine"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            __ctrl.MaxLength = 100
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtFootItemCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItem"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtDosage"
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            __ctrl.ID = "txtDosage"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 30px; text-align: center;")
            __ctrl.MaxLength = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtRoute"
            CType(__ctrl, IAttributeAccessor).SetAttribute("spellcheck", "false")
            __ctrl.ID = "txtRoute"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            __ctrl.MaxLength = 10
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootRoute"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtFootRouteCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.Name = "txtRemarks"
            __ctrl.ID = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            __ctrl.MaxLength = 50
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootMrp"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/OK.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "AddRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgAdd"
            __ctrl.ToolTip = "Add Item"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItemSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim ctlGeneric As HtmlInputText
            Dim ctlFootRouteCode As HtmlInputHidden
            Dim ctlRemarks As HtmlInputText
            Dim ctlFootMrp As HtmlInputHidden
            Dim ctlAdd As ImageButton
            Dim ctlFootItemSlNo, ctlFootGenericCode, ctlFootGeneric As HtmlInputHidden
            Dim ctlMedicine As HtmlInputText
            Dim ctlFootItemCode, ctlFootItem As HtmlInputHidden
            Dim ctlDosage, ctlRoute As HtmlInputText
            Dim ctlFootRoute As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1961, 332, True))
            ctlGeneric = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(ctlGeneric)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootGenericCode = Me.__BuildControl__control34()
            __parser.AddParsedSubObject(ctlFootGenericCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootGeneric = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(ctlFootGeneric)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            ctlMedicine = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(ctlMedicine)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootItemCode = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(ctlFootItemCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootItem = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(ctlFootItem)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td nowrap style=""text-align: center;"">" & vbCrLf & "                                            "))
            ctlDosage = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(ctlDosage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            "))
            ctlRoute = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(ctlRoute)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootRoute = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(ctlFootRoute)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlFootRouteCode = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(ctlFootRouteCode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td nowrap >" & vbCrLf & "                                            "))
            ctlRemarks = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(ctlRemarks)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td align=""right"" nowrap>" & vbCrLf & "                                            "))
            ctlFootMrp = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(ctlFootMrp)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            ctlAdd = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(ctlAdd)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                       " & vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                            "))
            ctlFootItemSlNo = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(ctlFootItemSlNo)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2293, 439, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptItemSelection() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptItemSelection = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
            __ctrl.ID = "rptItemSelection"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidPending() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidPending = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPending"
            __ctrl.Value = "N"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSave() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSave = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSave"
            __ctrl.Value = "N"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMsgDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.MsgDiv = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "MsgDiv"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Need to give Complaints or Diagnosis before ER Medicines Entry" & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim ctlHidden1, ctlMode, ctlErx As HtmlInputHidden
            Dim ctlItemSelection As Repeater
            Dim ctlPending, ctlSave As HtmlInputHidden
            Dim ctlMsgDiv As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlHidden1 = Me.__BuildControlHidden1()
            __parser.AddParsedSubObject(ctlHidden1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlMode = Me.__BuildControlhdnMode()
            __parser.AddParsedSubObject(ctlMode)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlErx = Me.__BuildControlhdnErx()
            __parser.AddParsedSubObject(ctlErx)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlItemSelection = Me.__BuildControlrptItemSelection()
            __parser.AddParsedSubObject(ctlItemSelection)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlPending = Me.__BuildControlhidPending()
            __parser.AddParsedSubObject(ctlPending)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlSave = Me.__BuildControlhidSave()
            __parser.AddParsedSubObject(ctlSave)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            ctlMsgDiv = Me.__BuildControlMsgDiv()
            __parser.AddParsedSubObject(ctlMsgDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control47(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim ctlSaveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control48()
            __ctrl.Add(ctlSaveTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.updPanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ID = "updPanel1"
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            Me.__BuildControl__control47(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnChanged = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnChanged"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btSave = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = "Save & Continue [Alt+S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px;height:30px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim ctlScriptManager As ScriptManager
            Dim ctlEcgNo As HtmlInputCheckBox
            Dim ctlSpan6, ctlSpan3, ctlSpan4 As HtmlGenericControl
            Dim ctlXRayYes, ctlXRayNo As HtmlInputCheckBox
            Dim ctlSpan7, ctlSpan5, ctlSpan8 As HtmlGenericControl
            Dim ctlLab As CheckBoxList
            Dim ctlOpnKey As HtmlInputHidden
            Dim ctlLabOthers As HtmlTextArea
            Dim ctlPhysicalExam As Repeater
            Dim ctlDispAllGeneric, ctlDispAllMedicine As HtmlInputCheckBox
            Dim ctlUpdatePanel As UpdatePanel
            Dim ctlChanged As HtmlInputHidden
            Dim ctlSaveButton As Button
            Dim ctlMode As HtmlInputHidden
            Dim ctlExamTime As TextBox
            Dim ctlCADRisk As CheckBoxList
            Dim ctlCADOthers As HtmlTextArea
            Dim ctlCheck As HtmlInputHidden
            Dim ctlSpan2 As HtmlGenericControl
            Dim ctlEcgYes As HtmlInputCheckBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ctlScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(ctlScriptManager)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ctlOpnKey = Me.__BuildControlhidOpnKey()
            __parser.AddParsedSubObject(ctlOpnKey)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ctlMode = Me.__BuildControlhidMode()
            __parser.AddParsedSubObject(ctlMode)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2732, 875, True))
            ctlExamTime = Me.__BuildControltxtExamTime()
            __parser.AddParsedSubObject(ctlExamTime)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3607, 661, True))
            ctlCADRisk = Me.__BuildControlchkCADRisk()
            __parser.AddParsedSubObject(ctlCADRisk)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <div style =""width:98%"">"))
            ctlCADOthers = Me.__BuildControltxtCADOthers()
            __parser.AddParsedSubObject(ctlCADOthers)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            ctlCheck = Me.__BuildControlhdchk()
            __parser.AddParsedSubObject(ctlCheck)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4268, 613, True))
            ctlSpan2 = Me.__BuildControlSpan2()
            __parser.AddParsedSubObject(ctlSpan2)
            __parser.AddParsedSubObject(New LiteralControl(" </td>" & vbCrLf & "                                        <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                            "))
            ctlEcgYes = Me.__BuildControlchkecgyes()
            __parser.AddParsedSubObject(ctlEcgYes)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                            Yes</td>" & vbCrLf & "                                            " & vbCrLf & "                                        <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                            "))
            ctlEcgNo = Me.__BuildControlchkEcgNo()
            __parser.AddParsedSubObject(ctlEcgNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            No</td>" & vbCrLf & "                                            <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                            "))
            ctlSpan6 = Me.__BuildControlSpan6()
            __parser.AddParsedSubObject(ctlSpan6)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                            " & vbCrLf & "                                            "))
            ctlSpan3 = Me.__BuildControlSpan3()
            __parser.AddParsedSubObject(ctlSpan3)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4881, 388, True))
            ctlSpan4 = Me.__BuildControlSpan4()
            __parser.AddParsedSubObject(ctlSpan4)
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                    <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                        "))
            ctlXRayYes = Me.__BuildControlchkXRayYes()
            __parser.AddParsedSubObject(ctlXRayYes)
            __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                            Yes</td>" & vbCrLf & "                                    <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                         "))
            ctlXRayNo = Me.__BuildControlchkXRayNo()
            __parser.AddParsedSubObject(ctlXRayNo)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            No</td>" & vbCrLf & "                                    <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                       "))
            ctlSpan7 = Me.__BuildControlSpan7()
            __parser.AddParsedSubObject(ctlSpan7)
            __parser.AddParsedSubObject(New LiteralControl(" </td>" & vbCrLf & "                                    <td height=""30"" nowrap=""nowrap"">" & vbCrLf & "                                        "))
            ctlSpan5 = Me.__BuildControlSpan5()
            __parser.AddParsedSubObject(ctlSpan5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5269, 531, True))
            ctlSpan8 = Me.__BuildControlSpan8()
            __parser.AddParsedSubObject(ctlSpan8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         </td>" & vbCrLf & "                                         <td>" & vbCrLf & "                                            "))
            ctlLab = Me.__BuildControlchklab()
            __parser.AddParsedSubObject(ctlLab)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5800, 259, True))
            ctlLabOthers = Me.__BuildControltxtLabOthers()
            __parser.AddParsedSubObject(ctlLabOthers)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6059, 932, True))
            ctlPhysicalExam = Me.__BuildControlrpdphysicalexam()
            __parser.AddParsedSubObject(ctlPhysicalExam)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6991, 1106, True))
            ctlDispAllGeneric = Me.__BuildControlchkDispAllGeneric()
            __parser.AddParsedSubObject(ctlDispAllGeneric)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8097, 360, True))
            ctlDispAllMedicine = Me.__BuildControlchkDispAllMedicine()
            __parser.AddParsedSubObject(ctlDispAllMedicine)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8457, 670, True))
            ctlUpdatePanel = Me.__BuildControlupdPanel1()
            __parser.AddParsedSubObject(ctlUpdatePanel)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9127, 919, True))
            ctlChanged = Me.__BuildControlhdnChanged()
            __parser.AddParsedSubObject(ctlChanged)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10046, 278, True))
            ctlSaveButton = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(ctlSaveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_erassessment_aspx)
            Me.InitializeCulture()
            Dim ctlForm As HtmlForm = Me.__BuildControlform1()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(ctlForm)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 10324, 8692, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 19016, 346, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 19362, 6162, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Page")))
            Me.WriteUTF8ResourceString(__w, 25524, 1799, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("PT_NO")))
            __w.Write("' + '&OpnKey=' + $(""#hidOpnKey"").val() + ""&DoCode="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 27323, 5860, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(emr_erassessment_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(emr_erassessment_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1583923825
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
