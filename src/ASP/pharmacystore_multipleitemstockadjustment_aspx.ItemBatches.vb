Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Fills the SAVED hidden input of one repeater row while that row binds. Eval reads from the
    ''' data item of the RepeaterItem currently being bound, so it only works while the repeater's
    ''' DataBind is running. Convert.ToString turns DBNull or Nothing into an empty string rather
    ''' than throwing.
    ''' </summary>
    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        ' The cast throws InvalidCastException if this input is ever placed under a binding
        ' container other than a RepeaterItem, so it has to stay inside RptrAdjBatch's item
        ' template.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("SAVED"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control49.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the REMOVED hidden input for one row; this runs once for every repeater item, so
        ' every row gets its own instance.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        ' Pointing TemplateControl at the page lets the Eval calls in the DataBinding handler
        ' resolve through this page.
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID only has to be unique inside one RepeaterItem, because each item is a naming
        ' container. The rendered id and name get a repeater-and-item prefix, so server code must
        ' use the item's FindControl("hidRemoved") and not a page-level lookup.
        __ctrl.ID = "hidRemoved"
        ' The value is assigned only when DataBind reaches this row. On a postback where the
        ' repeater is rebuilt from view state and not rebound, the handler does not run, and the
        ' value comes from the posted form.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control49

        Return __ctrl

    End Function

    ''' <summary>
    ''' Copies REMOVED from the row's data item into hidRemoved in the same way SAVED is handled,
    ''' with DBNull becoming an empty string.
    ''' </summary>
    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control50.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only supplier text box for one row.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        ' An empty readonly attribute still makes the box read-only, because browsers treat the
        ' attribute's presence as the switch. Unlike a disabled input, a read-only input is still
        ' posted with the form.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtSupplier"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control50

        Return __ctrl

    End Function

    ''' <summary>
    ''' Shows SUC_NAME as plain text, formatted with the current culture, with no rounding or null
    ''' branch beyond Convert's DBNull-to-empty behaviour.
    ''' </summary>
    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control51.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only batch text box for one row.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtBatch"
        ' MaxLength renders a maxlength attribute that only limits what a user can type. A bound
        ' value longer than 15 characters is still assigned in full by the DataBinding handler.
        __ctrl.MaxLength = 15
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control51

        Return __ctrl

    End Function

    ''' <summary>
    ''' Shows the row's BATCH only when the page-level flag hdnBatchrequired holds "Y". That flag is
    ''' read at bind time, so it must be set before the repeater's DataBind is called.
    ''' </summary>
    Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' If is the short-circuit operator, so Eval("BATCH") is evaluated only when the flag
        ' matches. For example, a flag of "Y" with BATCH "B12" shows "B12". A flag of "N" or an
        ' empty flag shows an empty box, whatever BATCH holds.
        target.Value = System.Convert.ToString(If(hdnBatchrequired.Value = "Y", Eval("BATCH"), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control52.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds the hidden batch input that sits in the same table cell as txtBatch.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnBatch"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control52

        Return __ctrl

    End Function

    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Unlike txtBatch, this copy is not gated by hdnBatchrequired. It always receives BATCH,
        ' so the batch value is still posted even when the visible box was left blank.
        target.Value = System.Convert.ToString(Eval("BATCH"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control53.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only expiry text box; its fixed 5.5em width does not scale with the cell
        ' the way the percentage-width boxes do.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 5.5em;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        __ctrl.ID = "txtExpDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control53

        Return __ctrl

    End Function

    ''' <summary>
    ''' Shows ITD_EXPDATE under the same "Y" gate as the batch box. Otherwise the box is blank.
    ''' </summary>
    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The value passes through Convert.ToString with the current culture. If the column holds
        ' a DateTime, the text follows that culture's general date format, including the time
        ' part, so any parsing of this text must use the same culture.
        target.Value = System.Convert.ToString(If(hdnBatchrequired.Value = "Y", Eval("ITD_EXPDATE"), ""), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control54.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only, right-aligned quantity box for one row.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 88%;")
        __ctrl.ID = "txtQty"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control54

        Return __ctrl

    End Function

    ''' <summary>
    ''' Formats ITN_QTY to the number of decimals held in the page-level hidQtyRound input, which
    ''' must hold an integer string before binding.
    ''' </summary>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' IsDBNull is tested first because CDbl on DBNull throws; null quantities show as an empty
        ' box. FormatNumber is inside the short-circuit If, so CInt(hidQtyRound) is evaluated only
        ' for non-null rows. TriState.False turns off digit grouping. For example, 1234.5 with
        ' hidQtyRound "2" gives "1234.50", not "1,234.50". A non-numeric hidQtyRound throws during
        ' binding.
        target.Value = System.Convert.ToString(If(IsDBNull(Eval("ITN_QTY")), "", FormatNumber(CDbl(Eval("ITN_QTY")), CInt(hidQtyRound.Value.Trim), , , TriState.False)), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control55.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only rate box. The style string contains a line break and spaces, which
        ' browsers accept as whitespace between declarations.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                            text-align: right;")
        __ctrl.ID = "txtRate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55

        Return __ctrl

    End Function

    ''' <summary>
    ''' Formats ITN_PRATE the same way the quantity is formatted, but uses hidRateRound for the
    ''' decimal count.
    ''' </summary>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' For example, a rate of 7.125 with hidRateRound "2" becomes "7.13" under FormatNumber's
        ' rounding, with no grouping separators. A DBNull rate gives an empty box.
        target.Value = System.Convert.ToString(If(IsDBNull(Eval("ITN_PRATE")), "", FormatNumber(CDbl(Eval("ITN_PRATE")), CInt(hidRateRound.Value.Trim), , , TriState.False)), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control56.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only MRP box, laid out like the rate box.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;" & vbCrLf & "                                                            text-align: right;")
        __ctrl.ID = "txtMRP"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56

        Return __ctrl

    End Function

    ''' <summary>
    ''' MRP shares hidRateRound with the rate, not hidQtyRound, so both price columns always show
    ''' the same number of decimals. For example, 45 with "2" gives "45.00".
    ''' </summary>
    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' As with the other numeric columns, the null test comes before CDbl, so a DBNull ITN_MRP
        ' yields an empty box and never reaches the conversion.
        target.Value = System.Convert.ToString(If(IsDBNull(Eval("ITN_MRP")), "", FormatNumber(CDbl(Eval("ITN_MRP")), CInt(hidRateRound.Value.Trim), , , TriState.False)), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control57.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the adjustment-quantity box. It is one of only two text inputs in the row without
        ' readonly, the other being txtRemarks. Its mandatory class marks it as required input.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right;")
        __ctrl.ID = "txtPQty"
        ' Both the blur and the keydown events call the page script CalcQoh and pass the input
        ' element itself. At keydown the pressed key's character is not yet in the value, so the
        ' value seen then excludes that key.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "CalcQoh(this);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeydown", "CalcQoh(this);")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57

        Return __ctrl

    End Function

    ''' <summary>
    ''' Pre-fills PQTY using hidQtyRound, matching the formatting of txtQty, so both quantity
    ''' columns show the same number of decimals.
    ''' </summary>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' A DBNull PQTY leaves the editable box empty for the user to fill. A non-null value, for
        ' example 3 with hidQtyRound "3", shows as "3.000".
        target.Value = System.Convert.ToString(If(IsDBNull(Eval("PQTY")), "", FormatNumber(CDbl(Eval("PQTY")), CInt(hidQtyRound.Value.Trim), , , TriState.False)), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control58.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the read-only tax box for one row.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtTax"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control58

        Return __ctrl

    End Function

    ''' <summary>
    ''' Shows TXC_DESC unchanged apart from Convert's DBNull-to-empty conversion.
    ''' </summary>
    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("TXC_DESC"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control59.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As System.Web.UI.HtmlControls.HtmlInputHidden

        ' Builds a hidden copy of the row's remarks.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidRemarks"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59

        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds the same REMARKS column as txtRemarks. This hidden value keeps what was bound even
    ''' after the user edits the visible box, so the two values posted for a row can differ.
    ''' </summary>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("REMARKS"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control60.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control60() As System.Web.UI.HtmlControls.HtmlInputText

        ' Builds the editable remarks text box; it has no readonly attribute.
        Dim __ctrl As New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtRemarks"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60

        Return __ctrl

    End Function

    ''' <summary>
    ''' Pre-fills txtRemarks from REMARKS; what the user types replaces it in the posted form.
    ''' </summary>
    Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.HtmlControls.HtmlInputText

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = System.Convert.ToString(Eval("REMARKS"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control61.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As System.Web.UI.WebControls.ImageButton

        ' Builds the per-row edit button.
        Dim __ctrl As New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        ' The page's stylesheet skin is applied before the explicit properties below, so the
        ' CssClass, image and tooltip set here override anything the skin provides.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "ImageButton1"
        ' When clicked, the button's command bubbles up to the repeater's ItemCommand event with
        ' CommandName "EditRow" and the row's CommandArgument. This name string is how handlers
        ' tell edit apart from delete.
        __ctrl.CommandName = "EditRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ImageUrl = "../Img/Edit.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        __ctrl.ToolTip = "Edit Item"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control61

        Return __ctrl

    End Function

    ''' <summary>
    ''' Stamps the row's Slno into CommandArgument, so the command handler can find which row was
    ''' clicked.
    ''' </summary>
    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.WebControls.ImageButton

        target = CType(sender, System.Web.UI.WebControls.ImageButton)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Slno travels as a string; a DBNull Slno becomes an empty argument, which would not
        ' identify any row.
        target.CommandArgument = System.Convert.ToString(Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control62.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As System.Web.UI.WebControls.ImageButton

        ' Builds the per-row delete button; apart from image, style and tooltip, it is built like
        ' the edit button.
        Dim __ctrl As New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgDelete"
        ' "DeleteRow" reaches ItemCommand in the same way as "EditRow", and carries the same Slno
        ' argument.
        __ctrl.CommandName = "DeleteRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ImageUrl = "../Img/Clear.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
        __ctrl.ToolTip = "Delete Row"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control62

        Return __ctrl

    End Function

    ''' <summary>
    ''' Uses the same Slno source as the edit button, so both commands for a row point to the same
    ''' record.
    ''' </summary>
    Public Sub __DataBinding__control62(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem

        Dim target As System.Web.UI.WebControls.ImageButton

        target = CType(sender, System.Web.UI.WebControls.ImageButton)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.CommandArgument = System.Convert.ToString(Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control30.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control30(ByVal __ctrl As System.Web.UI.Control)

        ' Item template for RptrAdjBatch, run once for every data item to build that row's control
        ' tree. Children are appended in the order of the calls below. That order is both the
        ' rendered HTML order and the index order of the item's Controls collection, so reordering
        ' these calls changes both.
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control31

        ' AddParsedSubObject appends each object to the item as a child, literal markup and server
        ' controls alike.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' The data-bound literal goes first, ahead of the hidden inputs control32 to control47.
        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control32

        __parser.AddParsedSubObject(__ctrl2)

        ' These whitespace literals only reproduce the markup's line breaks between inputs and do
        ' not affect behaviour.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control33

        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control34

        __parser.AddParsedSubObject(__ctrl4)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control35

        __parser.AddParsedSubObject(__ctrl5)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl6 = Me.__BuildControl__control36

        __parser.AddParsedSubObject(__ctrl6)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl7 = Me.__BuildControl__control37

        __parser.AddParsedSubObject(__ctrl7)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl8 = Me.__BuildControl__control38

        __parser.AddParsedSubObject(__ctrl8)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl9 = Me.__BuildControl__control39

        __parser.AddParsedSubObject(__ctrl9)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl10 = Me.__BuildControl__control40

        __parser.AddParsedSubObject(__ctrl10)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl11 = Me.__BuildControl__control41

        __parser.AddParsedSubObject(__ctrl11)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl12 = Me.__BuildControl__control42

        __parser.AddParsedSubObject(__ctrl12)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl13 = Me.__BuildControl__control43

        __parser.AddParsedSubObject(__ctrl13)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl14 = Me.__BuildControl__control44

        __parser.AddParsedSubObject(__ctrl14)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl15 = Me.__BuildControl__control45

        __parser.AddParsedSubObject(__ctrl15)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl16 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl16 = Me.__BuildControl__control46

        __parser.AddParsedSubObject(__ctrl16)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl17 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl17 = Me.__BuildControl__control47

        __parser.AddParsedSubObject(__ctrl17)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl18 As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Adds the SAVED and REMOVED hidden inputs, control48 and control49, at the end of the
        ' row's run of hidden fields.
        __ctrl18 = Me.__BuildControl__control48

        __parser.AddParsedSubObject(__ctrl18)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl19 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl19 = Me.__BuildControl__control49

        __parser.AddParsedSubObject(__ctrl19)

        ' The static markup here comes from the page's string resource, by offset and length,
        ' rather than an inline string, so its text cannot be seen in code. The hidden inputs
        ' above must be followed by it for the row's table cells to open correctly.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4383, 266, True))

        Dim __ctrl20 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl20 = Me.__BuildControl__control50

        ' Adds the supplier box, which begins the row's visible cells.
        __parser.AddParsedSubObject(__ctrl20)

        ' This literal closes the supplier cell and opens the batch cell. The literal fragments
        ' must stay balanced with the controls between them, or the row's td structure breaks.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 7%; text-align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl21 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl21 = Me.__BuildControl__control51

        __parser.AddParsedSubObject(__ctrl21)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl22 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl22 = Me.__BuildControl__control52

        ' hdnBatch is added right after txtBatch, inside the same cell, so the two batch values
        ' render side by side.
        __parser.AddParsedSubObject(__ctrl22)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl23 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl23 = Me.__BuildControl__control53

        __parser.AddParsedSubObject(__ctrl23)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                                        "))

        Dim __ctrl24 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl24 = Me.__BuildControl__control54

        __parser.AddParsedSubObject(__ctrl24)

        ' Another block of static row markup taken from the page resource, placed between the
        ' quantity box and the rate box.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4649, 263, True))

        Dim __ctrl25 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl25 = Me.__BuildControl__control55

        __parser.AddParsedSubObject(__ctrl25)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-align: right; width: 7%;"">" & vbCrLf & "                                                        "))

        Dim __ctrl26 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl26 = Me.__BuildControl__control56

        __parser.AddParsedSubObject(__ctrl26)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""width: 7%; text-align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl27 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl27 = Me.__BuildControl__control57

        __parser.AddParsedSubObject(__ctrl27)

        ' Resource-based markup separates the adjustment-quantity cell from the tax cell.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4912, 260, True))

        Dim __ctrl28 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl28 = Me.__BuildControl__control58

        __parser.AddParsedSubObject(__ctrl28)

        ' Resource-based markup again, placed before the hidden and visible remarks inputs.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5172, 264, True))

        Dim __ctrl29 As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl29 = Me.__BuildControl__control59

        __parser.AddParsedSubObject(__ctrl29)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl30 As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl30 = Me.__BuildControl__control60

        __parser.AddParsedSubObject(__ctrl30)

        ' Closes the remarks cell and opens a narrow centered cell for the edit button.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td class="""" style=""width: 1%; text-align: center;"">" & vbCrLf & "                                                        "))

        Dim __ctrl31 As System.Web.UI.WebControls.ImageButton
        __ctrl31 = Me.__BuildControl__control61

        __parser.AddParsedSubObject(__ctrl31)

        ' Opens a second narrow cell so the delete button sits beside the edit button.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td class="""" style=""width: 1%; text-align: center;"">" & vbCrLf & "                                                        "))

        Dim __ctrl32 As System.Web.UI.WebControls.ImageButton
        __ctrl32 = Me.__BuildControl__control62

        __parser.AddParsedSubObject(__ctrl32)

        ' Closes the last cell and the row's tr. Each item therefore renders exactly one table
        ' row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                                "))

    End Sub

    '''<summary>
    '''Control __BuildControl__control63.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control63(ByVal __ctrl As System.Web.UI.Control)

        ' The footer template is built once after all item rows have been rendered, and it emits
        ' only the closing table tag.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))

    End Sub

    '''<summary>
    '''Control __BuildControl__control28.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As System.Web.UI.WebControls.Repeater

        ' Builds the repeater that renders one adjustment row for every bound batch record.
        Dim __ctrl As New System.Web.UI.WebControls.Repeater

        __ctrl.TemplateControl = Me
        ' Each CompiledTemplateBuilder wraps a build method. The repeater calls the header and
        ' footer builders once and the item builder once for every data item when it creates its
        ' children, either during DataBind or when rebuilding from view state on postback.
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control29)
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control30)
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control63)
        ' Server code must refer to this ID, RptrAdjBatch, to reach the repeater and, through its
        ' Items, each row's controls.
        __ctrl.ID = "RptrAdjBatch"

        Return __ctrl

    End Function

End Class
End Namespace
