Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Public Class pharmacystore_abcclassupdation_aspx
    Inherits Global.PharmacyStore_AbcClassUpdation

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/PharmacyStore/AbcClassUpdation.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/PharmacyStore/AbcClassUpdation.aspx"
            dependencies(1) = "~/PharmacyStore/AbcClassUpdation.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As HtmlTitle
        Dim __ctrl As New HtmlTitle()
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl("ABC Class Updation"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "../jqueryui/css/listbox.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "../css/EMRStyle.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As HtmlLink
        Dim __ctrl As New HtmlLink()
        __ctrl.Href = "../css/EMRPatientRecord.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As HtmlHead
        Dim __ctrl As New HtmlHead("head")
        Dim titleCtrl As HtmlTitle = Me.__BuildControl__control3()
        Dim jqueryUiLink, listboxLink, styleLink, patientRecordLink As HtmlLink
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(titleCtrl)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 534, True))
        jqueryUiLink = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(jqueryUiLink)
        listboxLink = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(listboxLink)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/listbox.js""></script>" & vbCrLf & "    " & vbCrLf & "    "))
        styleLink = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(styleLink)
        patientRecordLink = Me.__BuildControl__control7()
        __parser.AddParsedSubObject(patientRecordLink)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(534, 11948, True))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim __ctrl As New ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 4px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim __ctrl As New UpdateProgress()
        Me.divLoadMessage = __ctrl
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        __ctrl.ID = "divLoadMessage"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidFocus() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidFocus = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidFocus"
        __ctrl.Value = "input[aria-controls=tblCategory]"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ToolTip = "Select All"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 30px;")
        __ctrl.ID = "chkSelectAll"
        __ctrl.CssClass = "SelAll"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim selectAllCheck As CheckBox
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12482, 701, True))
        selectAllCheck = Me.__BuildControl__control11()
        __parser.AddParsedSubObject(selectAllCheck)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13183, 299, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                                <tr>" & vbCrLf & "                                                    <td style=""width: 90%;"">" & vbCrLf & "                                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control13
        Return __ctrl
    End Function

    Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("MEDCATDESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnCatCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
        Return __ctrl
    End Function

    Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("MEDCATCODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
        __ctrl.ID = "chkRoWSelect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkboxClass")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim descriptionLiteral As DataBoundLiteralControl = Me.__BuildControl__control13()
        Dim catCodeHidden As HtmlInputHidden
        Dim rowSelectCheck As CheckBox
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(descriptionLiteral)
        catCodeHidden = Me.__BuildControl__control14()
        __parser.AddParsedSubObject(catCodeHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 10%; text-align: center;"">" & vbCrLf & "                                                        "))
        rowSelectCheck = Me.__BuildControl__control15()
        __parser.AddParsedSubObject(rowSelectCheck)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control16(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </tbody>" & vbCrLf & "                                                </table>" & vbCrLf & "                                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptCategory() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptCategory = __ctrl
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
        __ctrl.ID = "rptCategory"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtFromDate() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtFromDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        __ctrl.ID = "txtFromDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
        CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtToDate() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtToDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        __ctrl.ID = "txtToDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "W100 Mandatory")
        CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 110px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblDate() As Label
        Dim __ctrl As New Label()
        Me.lblDate = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblDate"
        __ctrl.CssClass = "Notification"
        __ctrl.Text = "NB: Considered all the store issue in the given period"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnShow() As Button
        Dim __ctrl As New Button()
        Me.btnShow = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnShow"
        __ctrl.CssClass = "NewButton EditClass"
        __ctrl.Text = " Show [Alt+H] "
        __ctrl.AccessKey = "H"
        __ctrl.ToolTip = "Show"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnCancel() As Button
        Dim __ctrl As New Button()
        Me.btnCancel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnCancel"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "Close [Alt+O]"
        __ctrl.ToolTip = "Close"
        __ctrl.AccessKey = "O"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivAbcClassUpdation() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divAbcClassUpdation = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%;")
        __ctrl.ID = "divAbcClassUpdation"
        Dim categoryRepeater As Repeater
        Dim fromDateText, toDateText As HtmlInputText
        Dim dateLabel As Label
        Dim showButton, cancelButton As Button
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13482, 411, True))
        categoryRepeater = Me.__BuildControlrptCategory()
        __parser.AddParsedSubObject(categoryRepeater)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13893, 1381, True))
        fromDateText = Me.__BuildControltxtFromDate()
        __parser.AddParsedSubObject(fromDateText)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15274, 464, True))
        toDateText = Me.__BuildControltxtToDate()
        __parser.AddParsedSubObject(toDateText)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15738, 612, True))
        dateLabel = Me.__BuildControllblDate()
        __parser.AddParsedSubObject(dateLabel)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16350, 758, True))
        showButton = Me.__BuildControlbtnShow()
        __parser.AddParsedSubObject(showButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        cancelButton = Me.__BuildControlbtnCancel()
        __parser.AddParsedSubObject(cancelButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & vbCrLf & "                                    </div>" & vbCrLf & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control17(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17108, 2101, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""width: 3%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 20%;"">" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
        Return __ctrl
    End Function

    Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("MCC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As Label
        Dim __ctrl As New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblItem"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return __ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As Label = CType(sender, Label)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Text = System.Convert.ToString(Container.DataItem("ITC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hdnItemcode"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return __ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 3.5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                             ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control22
        Return __ctrl
    End Function

    Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("qty"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As Label
        Dim __ctrl As New Label()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lblamount"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
        Return __ctrl
    End Function

    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As Label = CType(sender, Label)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Text = System.Convert.ToString(FormatNumber(Container.DataItem("amount"), decimalvalue), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnClass"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
        Return __ctrl
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
        dataBindingExpressionBuilderTarget.Value = System.Convert.ToString(Container.DataItem("class"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "A"
        __ctrl.Text = "A"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "B"
        __ctrl.Text = "B"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "C"
        __ctrl.Text = "C"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control26(ByVal __ctrl As ListItemCollection)
        Dim itemA As ListItem = Me.__BuildControl__control27()
        __ctrl.Add(itemA)
        Dim itemB As ListItem = Me.__BuildControl__control28()
        __ctrl.Add(itemB)
        Dim itemC As ListItem = Me.__BuildControl__control29()
        __ctrl.Add(itemC)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As DropDownList
        Dim __ctrl As New DropDownList()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "CmbClass"
        __ctrl.Width = New Unit(90.0R, UnitType.Percentage)
        Me.__BuildControl__control26(__ctrl.Items)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(6, 5)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; text-align: right;"">" & vbCrLf & "                                            ")
        __ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control30
        Return __ctrl
    End Function

    Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("MINSTOCK"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("MAXSTOCK"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("MINROL"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("MEDROL"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("MAXROL"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control18(ByVal __ctrl As Control)
        Dim rowStartLiteral As DataBoundLiteralControl = Me.__BuildControl__control19()
        Dim itemLabel As Label
        Dim itemCodeHidden As HtmlInputHidden
        Dim quantityLiteral As DataBoundLiteralControl
        Dim amountLabel As Label
        Dim classHidden As HtmlInputHidden
        Dim classCombo As DropDownList
        Dim stockLiteral As DataBoundLiteralControl
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(rowStartLiteral)
        itemLabel = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(itemLabel)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        itemCodeHidden = Me.__BuildControl__control21()
        __parser.AddParsedSubObject(itemCodeHidden)
        quantityLiteral = Me.__BuildControl__control22()
        __parser.AddParsedSubObject(quantityLiteral)
        amountLabel = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(amountLabel)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%; padding-left: 10px; "">" & vbCrLf & "                                            "))
        classHidden = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(classHidden)
        __parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                            "))
        classCombo = Me.__BuildControl__control25()
        __parser.AddParsedSubObject(classCombo)
        stockLiteral = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(stockLiteral)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control31(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptAbcClassUpdation() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptAbcClassUpdation = __ctrl
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control17))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control31))
        __ctrl.ID = "rptAbcClassUpdation"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtSave() As Button
        Dim __ctrl As New Button()
        Me.btSave = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btSave"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "Save [Alt+S]"
        __ctrl.ToolTip = "Save"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display:none;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnClose() As Button
        Dim __ctrl As New Button()
        Me.btnClose = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnClose"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "Back"
        __ctrl.ToolTip = "Back"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnWindowClose() As Button
        Dim __ctrl As New Button()
        Me.btnWindowClose = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "btnWindowClose"
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "Close [Alt+O]"
        __ctrl.ToolTip = "Close"
        __ctrl.AccessKey = "O"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; height: 30px;")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControldivAbcClassUpdationEntry() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.divAbcClassUpdationEntry = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "divAbcClassUpdationEntry"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; /* padding: 16px; *//* margin-left: 8px; *//* border: solid 1px; */height: 100%; /* border-color: #824208; */box-sizing: border-box;")
        Dim classRepeater As Repeater
        Dim saveButton, backButton, windowCloseButton As Button
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivRpt"" class=""LGBorder"" style=""width: 100%; box-sizing: border-box; overflow: auto; margin-left: 0px; margin-top: 3px;"">" & vbCrLf & "                            "))
        classRepeater = Me.__BuildControlrptAbcClassUpdation()
        __parser.AddParsedSubObject(classRepeater)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19209, 472, True))
        saveButton = Me.__BuildControlbtSave()
        __parser.AddParsedSubObject(saveButton)
        __parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                            "))
        backButton = Me.__BuildControlbtnClose()
        __parser.AddParsedSubObject(backButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        windowCloseButton = Me.__BuildControlbtnWindowClose()
        __parser.AddParsedSubObject(windowCloseButton)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnCategoryCode() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnCategoryCode = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnCategoryCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim focusHidden As HtmlInputHidden
        Dim summaryDiv, entryDiv As HtmlGenericControl
        Dim categoryCodeHidden As HtmlInputHidden
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        focusHidden = Me.__BuildControlhidFocus()
        __parser.AddParsedSubObject(focusHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""SummaryDiv"" class=""SummaryDivStyle"" >" & vbCrLf & "                    "))
        summaryDiv = Me.__BuildControldivAbcClassUpdation()
        __parser.AddParsedSubObject(summaryDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        entryDiv = Me.__BuildControldivAbcClassUpdationEntry()
        __parser.AddParsedSubObject(entryDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""cssNoContent"" id=""infodiv"" style=""margin-top: 59px; display: none"">" & vbCrLf & "                        No Data Found !" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        categoryCodeHidden = Me.__BuildControlhdnCategoryCode()
        __parser.AddParsedSubObject(categoryCodeHidden)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        __ctrl.ID = "UpdatePanel1"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As New HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim scriptManagerCtrl As ScriptManager
        Dim progressCtrl As UpdateProgress
        Dim panelCtrl As UpdatePanel
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        scriptManagerCtrl = Me.__BuildControlScriptManager1()
        __parser.AddParsedSubObject(scriptManagerCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        progressCtrl = Me.__BuildControldivLoadMessage()
        __parser.AddParsedSubObject(progressCtrl)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19681, 425, True))
        panelCtrl = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(panelCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_abcclassupdation_aspx)
        Me.InitializeCulture()
        Dim headCtrl As HtmlHead
        Dim formCtrl As HtmlForm
        Dim __parser As IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        headCtrl = Me.__BuildControl__control2()
        __parser.AddParsedSubObject(headCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        formCtrl = Me.__BuildControlform1()
        __parser.AddParsedSubObject(formCtrl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -655466475
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
