' Builds the control tree of the multiple-item stock adjustment page on top of its
' Store_MultipleItemStockAdjustment base class. The tree holds a head with title, stylesheets and
' script text, a script manager, a progress panel, hidden fields that carry state between browser
' and server, and the controls of each repeater row. The constructor loads the shared string
' resource once per application domain, and later literal blocks cut slices out of it by offset
' and length. Each builder method creates one control, stores it in the matching page member where
' there is one, and returns it so its caller can add it to a parent in render order. Row controls
' fill themselves from the repeater item's data record when DataBinding fires on them.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
        Inherits Global.Store_MultipleItemStockAdjustment
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by all instances of the page, so the resource read and the dependency list in the
        ''' constructor run only for the first instance created in the application domain, and every
        ''' later instance skips that block.
        ''' </summary>
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Virtual path of the markup this class represents; the same path is listed first
            ' among the dependencies below.
            Me.AppRelativeVirtualPath = "~/PharmacyStore/MultipleItemStockAdjustment.aspx"
            If Not __initialized Then
                ' Loads the page's string resource into a shared field; every
                ' CreateResourceBasedLiteralControl call below reads a span of it by offset and
                ' length, so this must have run before any control is built.
                __stringResource = Me.ReadStringResource()
                ' Dim with upper bound 1 gives two slots, 0 and 1: one for the markup file and one
                ' for its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/MultipleItemStockAdjustment.aspx"
                dependencies(1) = "~/PharmacyStore/MultipleItemStockAdjustment.aspx.vb"
                ' Stored in a shared field, so every later instance reuses the same dependency
                ' object instead of building its own.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both shared fields are filled, so the flag never reports the
                ' one-time setup as done while either field is still unset.
                __initialized = True
            End If
            ' Sits outside the one-time block, so the script timeout is set on every construction
            ' of the page, not only the first.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off wiring of page events by method name, so a handler such as a
        ''' load handler runs only if it is hooked up explicitly with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim ctrl As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            ' The title text is added as a parsed child literal, which the HtmlTitle renders
            ' between its opening and closing tags.
            parser.AddParsedSubObject(New LiteralControl("Stock Adjustment"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' The href is relative, so the browser resolves it against the page's folder; moving
            ' the page to another folder changes which file is requested.
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/Store.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ' Unlike the other links, this href has no leading ../, so it points into a css folder
            ' beneath the page's own folder.
            ctrl.Href = "css/CommonStyles.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "Stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            ' Assigning the new head to Head1 lets the page's code reach it after the tree is
            ' built.
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Head1 = ctrl
            ctrl.ID = "Head1"
            Dim titleCtrl As HtmlTitle = __BuildControl__control2()
            Dim commonStylesLink, link1, link2, link3, link4, link5, link6, link7, link8 As HtmlLink
            Dim parser As IParserAccessor = ctrl
            ' Children render in the order they are added here, so the title comes first and each
            ' stylesheet keeps its cascade position relative to the others; reordering these calls
            ' changes which rules win.
            parser.AddParsedSubObject(titleCtrl)
            link1 = __BuildControl__control3()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control4()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control5()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control6()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control7()
            parser.AddParsedSubObject(link5)
            link6 = __BuildControl__control8()
            parser.AddParsedSubObject(link6)
            ' Emits a raw block from the string resource starting at offset 0 and running 528
            ' characters, placed between the sixth and seventh links.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 528, True))
            link7 = __BuildControl__control9()
            parser.AddParsedSubObject(link7)
            ' The script tag is plain literal text rather than a server control, so nothing on the
            ' server can reach it; it follows the seventh link and precedes the eighth.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script src=""../jqueryui/js/jquery.datetimepicker.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            link8 = __BuildControl__control10()
            parser.AddParsedSubObject(link8)
            commonStylesLink = __BuildControl__control11()
            parser.AddParsedSubObject(commonStylesLink)
            ' This span starts at 528, exactly where the first one ended (0 + 528), and runs 2728
            ' characters to offset 3256, which is where the span used by __BuildControl__control14
            ' begins; all three spans must stay contiguous with the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(528, 2728, True))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' ASP.NET AJAX controls such as the UpdateProgress built below need one ScriptManager
            ' on the page.
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivRightCloseButton() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivRightCloseButton = ctrl
            ctrl.ID = "DivRightCloseButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "position: absolute; top: -2px; right: 3px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
            Dim parser As IParserAccessor = ctrl
            ' The close image is plain markup with a client-only id, so server code cannot refer
            ' to it; only the surrounding div is a server control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Template body for the progress indicator: called with the container the template
        ''' supplies each time it is instantiated, and adds the status message to that container.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "         "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            divLoadMessage = ctrl
            ' Wrapping the method in a template builder defers creating the message controls until
            ' the template is instantiated; the UpdateProgress shows that content while an
            ' asynchronous postback is running.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnOutletCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnOutletCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnOutletCode"
            ' hdnOutletCode, hdnItemListing and hdnTxSaleTaxPer start with an explicit empty
            ' value; the other hidden fields in this class are left without one.
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnActionState() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnActionState = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnActionState"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnItemListing() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnItemListing = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItemListing"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldtxt_ItemivDate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            dtxt_ItemivDate = ctrl
            ctrl.ID = "dtxt_ItemivDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold")
            Dim parser As IParserAccessor = ctrl
            ' The div holds only whitespace here, so any visible text must be supplied at run time
            ' through the member assigned above.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivHosp() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divHosp = ctrl
            ctrl.ID = "divHosp"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivUser() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divUser = ctrl
            ctrl.ID = "divUser"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight:bold")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTempItemCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTempItemCode = ctrl
            ' Points the control's TemplateControl at this page, the template that owns it.
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTempItemCode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTempBreakableQty() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTempBreakableQty = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTempBreakableQty"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTempBreakable() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTempBreakable = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTempBreakable"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTempMRP() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTempMRP = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTempMRP"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTempPRate() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTempPRate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTempPRate"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdntxcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdntxcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdntxcode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidnewtaxcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidnewtaxcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidnewtaxcode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdntaxdesc() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdntaxdesc = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdntaxdesc"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnmode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnmode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnmode"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnTxSaleTaxPer() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnTxSaleTaxPer = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTxSaleTaxPer"
            ctrl.Value = ""
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnrefresh() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnrefresh = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnrefresh"
            ' Hidden with display:none, so users cannot click it directly and it can only be
            ' triggered from script.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Template method that fills its container with one resource span, offset 3256 and 1127
        ''' characters, ending at 4383.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3256, 1127, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As DataBoundLiteralControl
            ' Two static strings and one bound slot render as static 0, then the bound value, then
            ' static 1; with Slno equal to 4 the output is the opening row and cell markup, then
            ' 4, then the trailing whitespace.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td class='' style=""text-align: left; width: 3%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            ' The slot is filled only when DataBinding fires on this control, which happens as the
            ' repeater binds each row.
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs once per repeater row: the binding container is that row's RepeaterItem, and
        ''' DataItem is the row's source record, indexed late-bound by the column name Slno.
        ''' </summary>
        Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' CType throws an InvalidCastException if the binding container is not a RepeaterItem,
            ' so these controls work only inside the repeater's item template.
            container = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString with the current culture formats the value by the request's
            ' culture, and a Nothing value becomes an empty string instead of raising an error.
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Every row gets this same ID; the RepeaterItem is a naming container, so each row's
            ' client ID gets a distinct prefix and server code can find the field per row with
            ' FindControl.
            ctrl.ID = "hdnAdjSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies the row's Slno into the hidden field, so the value is posted back with the form
        ''' and stays tied to that row; it matches the number shown in the row's first cell.
        ''' </summary>
        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCatCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies the row's CatCode column into the hidden field, giving the postback the category
        ''' code of that row.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("CatCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnItCode"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        ''' <summary>
        ''' Copies the row's ItemCode column into the hidden field, so each posted row carries the
        ''' item it refers to.
        ''' </summary>
        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("ItemCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ' Static string 0 closes the first cell, which holds the serial number and the three
            ' hidden fields, and opens the category cell that receives the bound value.
            ctrl.SetStaticString(0, vbCrLf & "                               " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: Left; width: 20%;"">" & vbCrLf & "                                        ")
            ctrl.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control20
            Return ctrl
        End Function

        ''' <summary>
        ''' Writes the row's Category column into the bound slot, so it appears as the visible text
        ''' of the second cell.
        ''' </summary>
        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("Category"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCatName"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctrl
        End Function

        ''' <summary>
        ''' Reads the same Category column as the visible cell, so the name shown and the name
        ''' posted back come from one source value.
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(container.DataItem("Category"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

    End Class

End Namespace
