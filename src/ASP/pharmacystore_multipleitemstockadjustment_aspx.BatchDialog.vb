Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Footer template of the batch repeater built in __BuildControl__control75. It adds only
    ''' whitespace and a closing table tag, so the header and item markup rendered before it must
    ''' leave a table open for the output to be well formed.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control110(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Each AddParsedSubObject call appends one child, and children render in the order they
        ' were added, so moving a call moves its markup on the page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
    End Sub

    ''' <summary>
    ''' Builds the batch repeater that sits inside the footer of RptrAdjustItem. Unlike
    ''' RptrAdjustItem, it is not stored in a page field. Server code can reach it only through
    ''' FindControl on that footer's RepeaterItem, using the ID "RptrFootAdjBatch".
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As Repeater
        Dim ctrl As Repeater = New Repeater()
        ' Setting TemplateControl to the page makes the templates and their data-binding handlers
        ' run in the context of this page.
        ctrl.TemplateControl = Me
        ' A CompiledTemplateBuilder only records the build method. The header and footer methods
        ' run once for each header or footer the repeater creates, and the item method runs once
        ' for every data item.
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control76))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control77))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control110))
        ctrl.ID = "RptrFootAdjBatch"
        Return ctrl
    End Function

    ''' <summary>
    ''' Footer template of RptrAdjustItem. It writes one entry row, marked with class 'hide'. The
    ''' row holds hidden code fields, the category, alias and item inputs, the add and clear
    ''' buttons, and the nested batch repeater inside a hidden div. The locals only carry each child
    ''' from its build call to AddParsedSubObject, and none is stored on the page, so server code
    ''' finds these controls through FindControl on the footer item.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control64(__ctrl As Control)
        Dim hidAdjFootSlNo As HtmlInputHidden
        Dim btnClear As ImageButton
        Dim rptrFootBatch As Repeater
        Dim hdnFootCatCode, hdnFootItCode, hdnFootAllowLessMRP As HtmlInputHidden
        Dim txt_ItemCategory, txt_ItemAlias, txt_Item As HtmlInputText
        Dim btnAddBatch, btnAdd As ImageButton
        Dim parser As IParserAccessor = __ctrl
        ' The literals between controls close one td and open the next. Each control call must
        ' stay between the same pair of literals, or it lands in a different cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <tr class='hide'>" & vbCrLf & "                                    <td class='' style=""text-align: left; width: 3%;"">" & vbCrLf & "                                        "))
        hidAdjFootSlNo = __BuildControl__control65()
        parser.AddParsedSubObject(hidAdjFootSlNo)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFootCatCode = __BuildControl__control66()
        parser.AddParsedSubObject(hdnFootCatCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        hdnFootItCode = __BuildControl__control67()
        parser.AddParsedSubObject(hdnFootItCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         " & vbCrLf & "                                         "))
        hdnFootAllowLessMRP = __BuildControl__control68()
        parser.AddParsedSubObject(hdnFootAllowLessMRP)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        " & vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 20%;"">" & vbCrLf & "                                        "))
        ' The declared cell widths add to 100%: 3% for the hidden fields, 20% category, 10% alias,
        ' 55% item, 5% for both add buttons and 7% for clear (3 + 20 + 10 + 55 + 5 + 7 = 100).
        ' Changing one width therefore means adjusting another.
        txt_ItemCategory = __BuildControl__control69()
        parser.AddParsedSubObject(txt_ItemCategory)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 10%;"">" & vbCrLf & "                                        "))
        txt_ItemAlias = __BuildControl__control70()
        parser.AddParsedSubObject(txt_ItemAlias)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 55%;"">" & vbCrLf & "                                        "))
        txt_Item = __BuildControl__control71()
        parser.AddParsedSubObject(txt_Item)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width: 5%;"">" & vbCrLf & "                                        "))
        ' btnAddBatch and btnAdd share a single 5% cell, so both render side by side in that
        ' column.
        btnAddBatch = __BuildControl__control72()
        parser.AddParsedSubObject(btnAddBatch)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        btnAdd = __BuildControl__control73()
        parser.AddParsedSubObject(btnAdd)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width: 7%;"">" & vbCrLf & "                                        "))
        btnClear = __BuildControl__control74()
        parser.AddParsedSubObject(btnClear)
        ' The last cell has visibility:hidden and the div inside it has display:none. The nested
        ' batch repeater's markup therefore reaches the browser, but it stays invisible unless
        ' both styles are changed.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""visibility:hidden;"">" & vbCrLf & "                                        <div id='divFootBatch' style=""display: none;"">" & vbCrLf & "                                            "))
        rptrFootBatch = __BuildControl__control75()
        parser.AddParsedSubObject(rptrFootBatch)
        ' This literal closes both tbody and table. The footer therefore ends the whole adjustment
        ' grid, and the markup rendered before it must have opened them.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                </tbody></table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' Builds the main adjustment repeater and stores it in the RptrAdjustItem field before
    ''' anything else, so page code can bind it directly. The three template methods are only
    ''' recorded here and run later, when the repeater creates its items.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRptrAdjustItem() As Repeater
        Dim ctrl As Repeater = New Repeater()
        RptrAdjustItem = ctrl
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
        ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
        ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control64))
        ctrl.ID = "RptrAdjustItem"
        Return ctrl
    End Function

    ''' <summary>
    ''' Close button of the batch dialog, kept in the btnBatchClose field so page code can attach
    ''' handlers or change it.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnBatchClose() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        btnBatchClose = ctrl
        ' ApplyStyleSheetSkin runs before the explicit style and image are set, so these values
        ' win over any skin value for an ImageButton.
        ctrl.ApplyStyleSheetSkin(Me)
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "border:none !important;")
        ctrl.ID = "btnBatchClose"
        ' The relative path goes one folder up from the page's own folder to reach the Img
        ' directory.
        ctrl.ImageUrl = "../Img/whiteclose.png"
        Return ctrl
    End Function

    ''' <summary>
    ''' A page-level hidden field stored in hdnItemName, so server code can read its posted value
    ''' after a postback. Value starts as an empty string, so the browser submits empty text until
    ''' something fills the field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnItemName() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnItemName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItemName"
        ctrl.Value = ""
        Return ctrl
    End Function

    ''' <summary>
    ''' Heading of the batch dialog, holding the fixed text "Batch Details" as its only child.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivBatchHead() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divBatchHead = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left;box-sizing:border-box;    margin-top: 4px; margin-left: 8px;")
        ctrl.ID = "divBatchHead"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Batch Details" & vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' divDetails starts with only whitespace as content. The page field lets server code set its
    ''' content or attributes before render.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControldivDetails() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        divDetails = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "float: left; margin-left: 6%; color: rgba(181, 0, 255, 0.71);")
        ctrl.ID = "divDetails"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' The hidden fields from here to hdnBatchrequired share one pattern: each is created, stored
    ''' in its page field, marked as type hidden and given an ID. None of them gets an initial
    ''' Value, so Value reads as an empty string until server code sets it or a postback supplies
    ''' it. Their values travel with the form on every postback, which is how they persist between
    ''' requests.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchId() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchId = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchId"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidQtyRound() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidQtyRound = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidQtyRound"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidRateRound() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidRateRound = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRateRound"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidBatchReq() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hidBatchReq = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidBatchReq"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchItCode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchItCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchItCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchItcSlNo() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchItcSlNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchItcSlNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchDocNo() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchDocNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchDocNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchDocDate() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchDocDate = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchDocDate"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchDocType() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchDocType = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchDocType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchStrip() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchStrip = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchStrip"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchPack() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchPack = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchPack"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchMrpType() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchMrpType = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchMrpType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchPurType() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchPurType = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchPurType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnItnOriginalMrp() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnItnOriginalMrp = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnItnOriginalMrp"
        Return ctrl
    End Function

    ''' <summary>
    ''' hdnBatchrequired is read while the footer row of rptBatchdetails is being data-bound. A
    ''' value of exactly "N" hides that row, so this field must be set before
    ''' rptBatchdetails.DataBind for the choice to take effect.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBatchrequired() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        hdnBatchrequired = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnBatchrequired"
        Return ctrl
    End Function

    ''' <summary>
    ''' Header template of rptBatchdetails. Its whole markup comes from the page's resource block
    ''' through CreateResourceBasedLiteralControl rather than an inline string, so changing that
    ''' header means changing the page markup it comes from, not this call.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control111(__ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5436, 2942, True))
    End Sub

    ''' <summary>
    ''' Builds the opening of each batch row. This DataBoundLiteralControl has two static strings
    ''' and one bound slot, and it renders static string 0, then the bound string, then static
    ''' string 1.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As DataBoundLiteralControl
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' For example, a row whose Slno is 4 renders the tr and the right-aligned td opening, then
        ' "4", then a newline and indentation. The td is left open for the controls that follow in
        ' the item.
        ctrl.SetStaticString(0, vbCrLf & "                                         " & vbCrLf & "                                                <tr >" & vbCrLf & "                                                    <td style=""text-align: right;padding-right:2px;"">" & vbCrLf & "                                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                                        ")
        ' The bound slot is filled only when DataBinding fires. The control keeps the bound string
        ' in view state, so after a postback without rebinding it renders the same number again.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control113
        Return ctrl
    End Function

    ''' <summary>
    ''' Runs during each RepeaterItem's data binding. Eval reads Slno from the item currently being
    ''' bound, and Convert.ToString turns a null or DBNull value into an empty string. Eval fails if
    ''' the bound item has no Slno field. The DirectCast throws InvalidCastException if the control
    ''' is ever bound outside a RepeaterItem.
    ''' </summary>
    Public Sub __DataBind__control113(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = DirectCast(sender, DataBoundLiteralControl)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Me.Eval("Slno"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Each hidden input from here on copies one field of the bound row into the form. Every
    ''' RepeaterItem gets its own instance, and the repeater's naming container makes the rendered
    ''' names unique. On postback, code reads the values per item with FindControl, using the IDs
    ''' set here.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' "hidSlno" carries the same Slno that is written into the visible first cell, so the row
        ' number also posts back with the form.
        ctrl.ID = "hidSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control114
        Return ctrl
    End Function

    Public Sub __DataBinding__control114(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' Formatting uses CultureInfo.CurrentCulture, so numeric values follow the server's
        ' culture; a whole number such as 12 renders as "12" in any culture.
        target.Value = Convert.ToString(Me.Eval("Slno"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control115
        Return ctrl
    End Function

    Public Sub __DataBinding__control115(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' IT_CODE goes into hidItCode unchanged apart from string conversion. A missing or null
        ' code posts back as an empty string, not as a missing field.
        target.Value = Convert.ToString(Me.Eval("IT_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItcSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control116
        Return ctrl
    End Function

    Public Sub __DataBinding__control116(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' ITC_SLNO is kept separate from Slno, so each posted item carries both the row number and
        ' this serial.
        target.Value = Convert.ToString(Me.Eval("ITC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSuCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control117
        Return ctrl
    End Function

    Public Sub __DataBinding__control117(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Me.Eval("SU_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control118
        Return ctrl
    End Function

    Public Sub __DataBinding__control118(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' hidDocNo, hidDocDate and hidDocType hold document fields of the bound row, so each
        ' posted item can be matched back to its source document.
        target.Value = Convert.ToString(Me.Eval("ITC_DOCNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control119
        Return ctrl
    End Function

    Public Sub __DataBinding__control119(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' If ITD_DOCDT holds a DateTime, it is written in the current culture's general pattern,
        ' including the time part. Code that parses hidDocDate back must use the same culture, or
        ' the day and month can swap.
        target.Value = Convert.ToString(Me.Eval("ITD_DOCDT"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidDocType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control120
        Return ctrl
    End Function

    Public Sub __DataBinding__control120(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Me.Eval("ITC_DOCTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidStrip"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control121
        Return ctrl
    End Function

    Public Sub __DataBinding__control121(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Me.Eval("ITN_STRIP"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPack"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control122
        Return ctrl
    End Function

    Public Sub __DataBinding__control122(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' Under a culture with a point as decimal separator, a decimal ITN_PACK of 2.5 becomes
        ' "2.5"; under one with a comma it becomes "2,5". The parsing side must therefore use the
        ' same culture.
        target.Value = Convert.ToString(Me.Eval("ITN_PACK"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTxCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control123
        Return ctrl
    End Function

    Public Sub __DataBinding__control123(sender As Object, e As EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = DirectCast(sender, HtmlInputHidden)
        container = DirectCast(target.BindingContainer, RepeaterItem)
        ' TX_CODE goes into hidTxCode the same way, so the tax code of each batch row posts back
        ' with it.
        target.Value = Convert.ToString(Me.Eval("TX_CODE"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMrpType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control124
        Return ctrl
    End Function
End Class
End Namespace
