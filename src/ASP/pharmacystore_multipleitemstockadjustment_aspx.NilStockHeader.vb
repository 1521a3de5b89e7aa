Option Explicit On


Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Builds the "Nill Batch" input as an HtmlInputButton with no ServerClick handler attached.
    ''' Clicking it therefore has no server-side effect from this method alone, and any behaviour
    ''' must be wired to the id "btnNillBatch" by other code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnNillBatch() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        ' The new instance goes into the page's btnNillBatch field before it is configured. Page
        ' code then works with the same object that __BuildControldivBatchDetails adds to the
        ' dialog, not a copy.
        btnNillBatch = ctrl
        ' Writing type="button" through IAttributeAccessor puts the raw attribute into the
        ' rendered tag. Under standard HTML, an input of type button does not submit the form when
        ' clicked, unlike type submit.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ' The ID is the one that page code and client code use to find this button. Because the
        ' button sits in divBatchDetails rather than in a repeater row, there is only one such
        ' element per page.
        ctrl.ID = "btnNillBatch"
        ctrl.Value = "Nill Batch"
        ' The "NewButton" class is shared with btnAddBatchDetails, so both dialog buttons look the
        ' same. The style attribute is written as an empty string rather than left out.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the "Add Batch" button the same way as btnNillBatch. The only difference is an extra
    ''' accesskey attribute, which gives it a keyboard shortcut.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnAddBatchDetails() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputButton = New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        ' The instance is stored in btnAddBatchDetails so that server code can read or change it
        ' after the control tree is built.
        btnAddBatchDetails = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnAddBatchDetails"
        ' The caption advertises Alt+B. The shortcut itself comes from the accesskey "b" set two
        ' lines below, so the caption and that attribute must be changed together.
        ctrl.Value = "Add Batch [Alt+B]"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ' accesskey "b" lets the browser activate this button from the keyboard. The exact
        ' modifier key depends on the browser, which is why the caption can only suggest Alt.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "b")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the batch-details dialog. Its children are added in a fixed order: a close button, a
    ''' title area with the item name and two header divs, a block of hidden fields, the batch
    ''' repeater, static markup, and finally the Nill and Add buttons. Each child comes from its own
    ''' builder method, and the returned div is also kept in the divBatchDetails field for page
    ''' code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivBatchDetails() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divBatchDetails = ctrl
        ' Setting TemplateControl to this page marks the page as the template that owns the div
        ' and everything built into it.
        ctrl.TemplateControl = Me
        ctrl.ID = "divBatchDetails"
        ' With Visible set to False, the server renders neither the div nor any of its children.
        ' None of the hidden fields, the repeater rows or the buttons reach the browser until
        ' server code sets divBatchDetails.Visible to True.
        ctrl.Visible = False
        ' The class and inline style give the dialog absolute positioning at 20% from the top, a
        ' fixed 335px height with scrolling, and a coloured border. The layout of the inner
        ' "batchdetails" block (251px high, 36px top margin) is sized to fit inside this.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 97%; overflow: auto; height: 335px; min-height: 22%; max-height: none; position: absolute; top: 20%; border: solid 1px; border-color: #B18D5F; box-shadow: 3px;box-sizing:border-box;margin-left:1%")
        ' These locals only hold each child between building it and adding it. The field
        ' assignments inside the individual builder methods are what keep the controls reachable
        ' later.
        Dim batchCloseButton As Global.System.Web.UI.WebControls.ImageButton
        Dim batchItcSlNoHidden, batchDocNoHidden, batchDocDateHidden, batchDocTypeHidden, batchStripHidden, batchPackHidden, batchMrpTypeHidden, batchPurTypeHidden, itnOriginalMrpHidden, batchRequiredHidden, itemNameHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim batchRepeater As Global.System.Web.UI.WebControls.Repeater
        Dim nillBatchButton, addBatchButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim batchHeadDiv, detailsDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim batchIdHidden, qtyRoundHidden, rateRoundHidden, batchReqHidden, batchItCodeHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ' Every AddParsedSubObject call appends one child to the div, in call order. The literal
        ' strings between the controls carry the surrounding HTML, so the sequence below is the
        ' rendered markup, and moving a call moves its element in the page.
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        ' This literal opens the "DivBatchDialogClose" wrapper, and the literal after the close
        ' button closes it. The close button must stay between these two calls to render inside
        ' the wrapper.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                            <div id=""DivBatchDialogClose""  style="""">" & vbCrLf & "                                "))
        batchCloseButton = Me.__BuildControlbtnBatchClose()
        parser.AddParsedSubObject(batchCloseButton)
        ' This literal closes the close-button wrapper and opens an absolutely positioned h1 title
        ' bar. The item-name hidden field and the two header divs added next are emitted inside
        ' that title markup.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                            </div>" & vbCrLf & "                            <h1 class=""TitleDisplay"" style=""position: absolute; width: 100%; margin-top: 0%;padding:0px;height:35px"">" & vbCrLf & "                                "))
        ' hdnItemName is added before the header divs. Its value is therefore present in the
        ' dialog markup whenever the dialog is rendered.
        itemNameHidden = Me.__BuildControlhdnItemName()
        parser.AddParsedSubObject(itemNameHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        batchHeadDiv = Me.__BuildControldivBatchHead()
        parser.AddParsedSubObject(batchHeadDiv)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))
        detailsDiv = Me.__BuildControldivDetails()
        parser.AddParsedSubObject(detailsDiv)
        ' This literal opens the "batchdetails" container. All hidden fields and the repeater
        ' added after it render inside it, until the closing tags in the last literal of this
        ' method.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                <div id=""batchdetails"" style=""height: 251px; width: 100%;  margin-top:36px; padding: 0px;"">" & vbCrLf & "                                    "))
        ' This block of hidden inputs holds per-dialog state: batch id, quantity and rate
        ' rounding, batch requirement, item code, serial number, document number, date and type,
        ' strip, pack, MRP type, purchase type, original MRP, and item name. There is one of each
        ' per page, outside the repeater, so they are not repeated per row.
        batchIdHidden = Me.__BuildControlhdnBatchId()
        parser.AddParsedSubObject(batchIdHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        ' hidQtyRound and hidRateRound are built here but receive no value in this method.
        ' Whatever they hold is set by their own builders or by other page code.
        qtyRoundHidden = Me.__BuildControlhidQtyRound()
        parser.AddParsedSubObject(qtyRoundHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        rateRoundHidden = Me.__BuildControlhidRateRound()
        parser.AddParsedSubObject(rateRoundHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchReqHidden = Me.__BuildControlhidBatchReq()
        parser.AddParsedSubObject(batchReqHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                    " & vbCrLf & "                                    "))
        batchItCodeHidden = Me.__BuildControlhdnBatchItCode()
        parser.AddParsedSubObject(batchItCodeHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchItcSlNoHidden = Me.__BuildControlhdnBatchItcSlNo()
        parser.AddParsedSubObject(batchItcSlNoHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchDocNoHidden = Me.__BuildControlhdnBatchDocNo()
        parser.AddParsedSubObject(batchDocNoHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchDocDateHidden = Me.__BuildControlhdnBatchDocDate()
        parser.AddParsedSubObject(batchDocDateHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchDocTypeHidden = Me.__BuildControlhdnBatchDocType()
        parser.AddParsedSubObject(batchDocTypeHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchStripHidden = Me.__BuildControlhdnBatchStrip()
        parser.AddParsedSubObject(batchStripHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchPackHidden = Me.__BuildControlhdnBatchPack()
        parser.AddParsedSubObject(batchPackHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchMrpTypeHidden = Me.__BuildControlhdnBatchMrpType()
        parser.AddParsedSubObject(batchMrpTypeHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchPurTypeHidden = Me.__BuildControlhdnBatchPurType()
        parser.AddParsedSubObject(batchPurTypeHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        itnOriginalMrpHidden = Me.__BuildControlhdnItnOriginalMrp()
        parser.AddParsedSubObject(itnOriginalMrpHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        batchRequiredHidden = Me.__BuildControlhdnBatchrequired()
        parser.AddParsedSubObject(batchRequiredHidden)
        ' The repeater is added after all the dialog-level hidden fields. Its rows render below
        ' them inside the "batchdetails" container.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                     "))
        ' rptBatchdetails produces one row per batch record. The per-row cells and hidden inputs
        ' defined further down read their values from each row's DataItem when the repeater is
        ' data-bound.
        batchRepeater = Me.__BuildControlrptBatchdetails()
        parser.AddParsedSubObject(batchRepeater)
        ' This adds a block of static markup stored as a page resource rather than as an inline
        ' string. It sits between the repeater and the two buttons, so the buttons render after
        ' whatever that block contains.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8378, 388, True))
        ' The Nill button is added before the Add button. That order fixes their left-to-right
        ' position in the rendered markup.
        nillBatchButton = Me.__BuildControlbtnNillBatch()
        parser.AddParsedSubObject(nillBatchButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        addBatchButton = Me.__BuildControlbtnAddBatchDetails()
        parser.AddParsedSubObject(addBatchButton)
        ' This final literal closes a td, a tr, a table and the "batchdetails" div. These closing
        ' tags must stay balanced with the opening tags emitted earlier in this sequence, or the
        ' dialog markup will nest incorrectly.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                        </table>" & vbCrLf & "                                </div>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Appends a resource-based block of static markup to a container that the caller passes in,
    ''' instead of creating and returning a new control. The caller decides where in the tree this
    ''' markup lands.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control220(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        ' The markup comes from the page resource rather than an inline string, so this call adds
        ' exactly one literal child to __ctrl.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8766, 1523, True))
    End Sub

    ''' <summary>
    ''' Creates the literal for a row-number cell. A DataBoundLiteralControl built with (2, 1) holds
    ''' two static slots and one bound slot, rendered as static 0, bound 0, static 1. Only static
    ''' slot 1 is set here, to a single space.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control225() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(1, " ")
        ' The DataBinding handler fills the bound slot. Until the repeater item is data-bound, the
        ' literal renders only its static text.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control225
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the row-number literal when its repeater item is data-bound.
    ''' </summary>
    Public Sub __DataBind__control225(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        ' The literal's binding container must be a RepeaterItem. If it were used outside a
        ' repeater template, the CType cast would throw InvalidCastException.
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts from zero, so one is added for display. For example, the first row
        ' (index 0) shows "1" followed by the static space, and the third row (index 2) shows "3".
        target.SetDataBoundString(0, Global.System.Convert.ToString(Container.ItemIndex + 1, Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Wraps the row-number literal in a td cell so that each repeater row starts with its running
    ''' number.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control224() As Global.System.Web.UI.HtmlControls.HtmlTableCell
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlTableCell = New Global.System.Web.UI.HtmlControls.HtmlTableCell("td")
        Dim indexLiteral As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control225()
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(indexLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates the literal for the batch-number label. Static slots 0 and 1 hold a line break and
    ''' indentation placed before and after the bound value, so only the whitespace around the
    ''' number is fixed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control228() As Global.System.Web.UI.DataBoundLiteralControl
        Dim ctrl As Global.System.Web.UI.DataBoundLiteralControl = New Global.System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control228
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the batch-number literal from the current row's data.
    ''' </summary>
    Public Sub __DataBind__control228(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.DataBoundLiteralControl = CType(sender, Global.System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is indexed late-bound by column name, so a missing "ITC_BATCHNO" column fails
        ' only at bind time. Convert.ToString turns a DBNull value into an empty string.
        target.SetDataBoundString(0, Global.System.Convert.ToString(Container.DataItem("ITC_BATCHNO"), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds a label element with the ID "lblbatchNo" whose content is the batch-number literal.
    ''' Because each RepeaterItem is a naming container, the same ID in every row yields a distinct
    ''' client id per row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control227() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("label")
        ctrl.ID = "lblbatchNo"
        Dim batchNoLiteral As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control228()
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(batchNoLiteral)
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the per-row "txtBatchNo" text input. Its inline style display:none keeps it hidden
    ''' when the page first renders, so on load the label shows the batch number instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control229() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText = New Global.System.Web.UI.HtmlControls.HtmlInputText()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtBatchNo"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none; width: 95%;")
        ' The value is set during data binding rather than here, because it depends on the row's
        ' batch-requirement flag.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control229
        Return ctrl
    End Function

    ''' <summary>
    ''' Sets the text input from the row data according to whether a batch is required for the item.
    ''' </summary>
    Public Sub __DataBinding__control229(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputText = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' The row's batch number is copied only when the "MCC_BATCHRQD" column compares equal to
        ' "Y". For any other value, the input gets a single space rather than an empty string, so
        ' code reading it must trim before testing for blank.
        target.Value = Global.System.Convert.ToString(If(Container.DataItem("MCC_BATCHRQD") = "Y", Container.DataItem("ITC_BATCHNO"), " "), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a per-row hidden input "hidsucode". Like the other row hidden fields below, it is
    ''' filled from one data column during binding, so row values can be read back by row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control230() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidsucode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control230
        Return ctrl
    End Function

    Public Sub __DataBinding__control230(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "SU_CODE" as text. A DBNull value becomes an empty string through
        ' Convert.ToString.
        target.Value = Global.System.Convert.ToString(Container.DataItem("SU_CODE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidpurtype". It is separate from the dialog-level
    ''' hdnBatchPurType field and is filled per row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control231() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidpurtype"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control231
        Return ctrl
    End Function

    Public Sub __DataBinding__control231(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITC_PURTYPE" from the row using the current culture's string conversion.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_PURTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidmrptype", which is filled from the row's MRP type column
    ''' during binding.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control232() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidmrptype"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control232
        Return ctrl
    End Function

    Public Sub __DataBinding__control232(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITC_MRPTYPE" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_MRPTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidItem", which carries the item code of each batch row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control233() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItem"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control233
        Return ctrl
    End Function

    Public Sub __DataBinding__control233(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "IT_CODE" from the current row. Every row gets its own copy even if all rows
        ' belong to one item.
        target.Value = Global.System.Convert.ToString(Container.DataItem("IT_CODE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hiddocno" for the document number of each batch row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control234() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddocno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control234
        Return ctrl
    End Function

    Public Sub __DataBinding__control234(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITC_DOCNO" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_DOCNO"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hiddocdate". Its value passes through Me.DateNullCheck
    ''' before being turned into text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control235() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddocdate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control235
        Return ctrl
    End Function

    Public Sub __DataBinding__control235(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' "ITD_DOCDT" goes through DateNullCheck first and then through Convert.ToString with the
        ' current culture. If the result is a Date, the text therefore follows the server
        ' culture's date format, and code parsing it must use the same culture.
        target.Value = Global.System.Convert.ToString(Me.DateNullCheck(Container.DataItem("ITD_DOCDT")), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hiddoctype" for each row's document type.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control236() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiddoctype"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control236
        Return ctrl
    End Function

    Public Sub __DataBinding__control236(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITC_DOCTYPE" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_DOCTYPE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hiditcslno" holding each row's serial number.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control237() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hiditcslno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control237
        Return ctrl
    End Function

    Public Sub __DataBinding__control237(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITC_SLNO" from the current row as culture-formatted text.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITC_SLNO"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidexpdate". Its value is handled the same way as the
    ''' document date.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control238() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidexpdate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control238
        Return ctrl
    End Function

    Public Sub __DataBinding__control238(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' "ITD_EXPDATE" passes through DateNullCheck before culture-based string conversion, so
        ' the expiry text uses the same format as "hiddocdate".
        target.Value = Global.System.Convert.ToString(Me.DateNullCheck(Container.DataItem("ITD_EXPDATE")), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidtaxcode" carrying each row's tax code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control239() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidtaxcode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control239
        Return ctrl
    End Function

    Public Sub __DataBinding__control239(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "TX_CODE" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("TX_CODE"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidItnStrip". It is separate from the dialog-level
    ''' hdnBatchStrip field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control240() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItnStrip"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control240
        Return ctrl
    End Function

    Public Sub __DataBinding__control240(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITN_STRIP" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITN_STRIP"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidItnPack". It is separate from the dialog-level
    ''' hdnBatchPack field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control241() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidItnPack"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control241
        Return ctrl
    End Function

    Public Sub __DataBinding__control241(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' Copies "ITN_PACK" from the current row.
        target.Value = Global.System.Convert.ToString(Container.DataItem("ITN_PACK"), Global.System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the per-row hidden input "hidBatchNo" and attaches __DataBinding__control242, which
    ''' supplies its value when the repeater item is bound.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control242() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden = New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidBatchNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control242
        Return ctrl
    End Function
End Class
End Namespace
