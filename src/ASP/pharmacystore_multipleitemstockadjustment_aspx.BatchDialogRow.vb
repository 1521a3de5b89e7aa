Imports System.Web
Imports System.Web.Caching
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Runs whenever this hidden field is data bound and copies the current data item's ITC_MRPTYPE
    ''' value into it as text. Me.Eval reads the data item that is current on the page's binding
    ''' stack, so it throws InvalidOperationException if called outside a DataBind pass.
    ''' </summary>
    Public Sub __DataBinding__control124(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' The cast needs the control's BindingContainer to be a RepeaterItem, or Nothing. Any
        ' other container type throws InvalidCastException before the value is set. Every handler
        ' below follows the same pattern.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns DBNull and Nothing into an empty string, so a missing column
        ' leaves the hidden field blank instead of failing.
        __ctrl.Value = Convert.ToString(Me.Eval("ITC_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidPurType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Makes a new hidden input on each call. Setting TemplateControl records this page as the
        ' template that holds it. The DataBinding handler wired below is the only place in this
        ' class that gives it a value.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID only has to be unique within the RepeaterItem naming container. The posted name
        ' comes from UniqueID, which carries the row's prefix, so each row's hidPurType posts
        ' separately.
        __ctrl.ID = "hidPurType"

        ' Binding to __DataBinding__control125 means the value is refreshed from the row on every
        ' DataBind, and any value posted back is overwritten.
        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control125)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the row's ITC_PURTYPE into hidPurType. A DBNull gives an empty string.
    ''' </summary>
    Public Sub __DataBinding__control125(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Value = Convert.ToString(Me.Eval("ITC_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidSaved control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidSaved, a hidden field that carries the row's SAVED column as text.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSaved"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control126)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes SAVED into the field through the same culture-aware conversion as the other handlers.
    ''' A DBNull column ends up as an empty string, not as "False" or "0".
    ''' </summary>
    Public Sub __DataBinding__control126(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Value = Convert.ToString(Me.Eval("SAVED"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidRemoved control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidRemoved, which follows the same pattern as hidSaved and takes its value from
        ' the REMOVED column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidRemoved"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control127)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Sets hidRemoved from REMOVED. With no value in the row the field is empty, and any script
    ''' reading it sees "".
    ''' </summary>
    Public Sub __DataBinding__control127(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Value = Convert.ToString(Me.Eval("REMOVED"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidItcNew control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidItcNew. Its value comes from ITC_NEW at bind time.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcNew"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control128)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control128(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Any non-null value, such as a number or a flag, is rendered with the current culture's
        ' format, because Convert.ToString is given CurrentCulture.
        __ctrl.Value = Convert.ToString(Me.Eval("ITC_NEW"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidItcType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidItcType. It is bound to ITC_TYPE by the handler below.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcType"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control129)

        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies ITC_TYPE from the current row into hidItcType.
    ''' </summary>
    Public Sub __DataBinding__control129(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        __ctrl.Value = Convert.ToString(Me.Eval("ITC_TYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidItcFlag control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidItcFlag without any DataBinding handler, unlike its neighbours.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcFlag"

        ' Since nothing here assigns Value, row binding never fills this field. Whatever it holds
        ' comes from the browser's post or from code elsewhere.
        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControltxtSupplier control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the read-only supplier text box for a row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' An empty class attribute is still rendered as class="".
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        ' readonly is an HTML boolean attribute, so an empty value is enough to stop typing.
        ' Read-only inputs are still posted back, unlike disabled ones.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtSupplier"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control131)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control131(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Shows the row's SUC_NAME. A DBNull shows an empty box.
        __ctrl.Value = Convert.ToString(Me.Eval("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControltxtBatch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtBatch, the visible batch box, whose content depends on the page-wide batch
        ' flag.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtBatch"
        ' MaxLength renders a maxlength attribute, which limits only what a user can type in the
        ' browser. A longer BATCH value bound below is neither cut on the server nor by the
        ' browser.
        __ctrl.MaxLength = 15

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control132)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control132(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Shows BATCH only when the page-level hdnBatchrequired field equals "Y". Any other value,
        ' including empty, gives an empty box. hdnBatchrequired must already hold its final value
        ' when the repeater is bound, because each row checks it at that moment.
        __ctrl.Value = Convert.ToString(If(Me.hdnBatchrequired.Value = "Y", Me.Eval("BATCH"), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhdnBatch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hdnBatch, a hidden copy of the batch that does not depend on the batch flag.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnBatch"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control133)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control133(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Always stores BATCH, even when txtBatch is blanked because hdnBatchrequired is not "Y".
        ' Code reading the row can therefore still get the batch.
        __ctrl.Value = Convert.ToString(Me.Eval("BATCH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControltxtExpDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control134() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds the narrow read-only expiry date box. Its width of 5.5em is fixed, not relative
        ' to the column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 5.5em;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        __ctrl.ID = "txtExpDate"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control134)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control134(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same "Y" gate as txtBatch. When the gate is open, the raw ITD_EXPDATE value
        ' goes through DateNullCheck, and its result is turned into text with the current culture.
        ' When the gate is closed, DateNullCheck is not called at all.
        __ctrl.Value = Convert.ToString(If(Me.hdnBatchrequired.Value = "Y", DateNullCheck(Me.Eval("ITD_EXPDATE")), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControltxtTax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control135() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtTax, a read-only box showing the row's tax description.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtTax"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control135)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control135(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TXC_DESC is shown as is. A DBNull gives an empty box.
        __ctrl.Value = Convert.ToString(Me.Eval("TXC_DESC"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControltxtQty control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control136() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtQty, right-aligned so that numbers line up in the column.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 90%;")
        __ctrl.ID = "txtQty"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control136)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control136(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The rounding digits are read from hidQtyRound on every row, so it must hold an integer
        ' string before binding; an empty or non-numeric value makes CInt throw. The final
        ' TriState.False turns off digit grouping. For example, ITN_QTY 1234.5 with hidQtyRound
        ' "2" shows "1234.50" under a culture that uses a point, not "1,234.50". A DBNull gives
        ' "", but non-numeric text makes CDbl throw.
        __ctrl.Value = Convert.ToString(If(IsDBNull(Me.Eval("ITN_QTY")), "", FormatNumber(CDbl(Me.Eval("ITN_QTY")), CInt(hidQtyRound.Value.Trim), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the first option of cmbPURUnit, value "N" and text "No". It is a separate instance
    ''' from cmbMRPUnit's "N" because each ListItem keeps its own Selected state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control138() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "N"
        __ctrl.Text = "No"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the "P"/"Pack" option of cmbPURUnit. It is added second, so it sits at index 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control139() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "P"
        __ctrl.Text = "Pack"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the "B"/"Box" option of cmbPURUnit. It is added last, at index 2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control140() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "B"
        __ctrl.Text = "Box"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControlcmbPURUnit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control137() As System.Web.UI.HtmlControls.HtmlSelect
        ' Builds cmbPURUnit, a select with the fixed options No, Pack and Box.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlSelect

        __ctrl = New System.Web.UI.HtmlControls.HtmlSelect

        __ctrl.TemplateControl = Me
        __ctrl.ID = "cmbPURUnit"
        ' Disabled renders the disabled attribute. Browsers do not post disabled fields, so a
        ' choice made in the page is not sent back with the form.
        __ctrl.Disabled = True
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:5em;")
        ' The options are parsed in the order N, P, B, which fixes both their display order and
        ' their indexes 0, 1 and 2.
        Dim listItem1 As System.Web.UI.WebControls.ListItem = __BuildControl__control138()
        Dim listItem2, listItem3 As System.Web.UI.WebControls.ListItem
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(listItem1)
        listItem2 = __BuildControl__control139()
        __parser.AddParsedSubObject(listItem2)
        listItem3 = __BuildControl__control140()
        __parser.AddParsedSubObject(listItem3)
        ' Mono's HtmlSelect empties its items whenever it is data bound, as every repeater row is;
        ' binding it to its own options keeps them.
        __ctrl.DataSource = New System.Web.UI.WebControls.ListItem() {listItem1, listItem2, listItem3}
        ' With these field names, binding copies each ListItem's Text and Value into the rebuilt
        ' options. The bound list therefore shows the same three text/value pairs as the parsed
        ' one. No handler here chooses which option is selected.
        __ctrl.DataTextField = "Text"
        __ctrl.DataValueField = "Value"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControltxtRate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control141() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtRate, a right-aligned, read-only price box.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:8em;text-align: right;")
        __ctrl.ID = "txtRate"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control141)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control141(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If ITN_PRATE holds text, Val parses its leading number and gives 0 instead of throwing.
        ' The digits come from hidRateRound, which txtOriginalMrp, hidOrgMRP and txtMRP also use,
        ' so all four round alike. For example, 12.5 with hidRateRound "2" shows "12.50", with
        ' grouping off.
        __ctrl.Value = Convert.ToString(If(IsDBNull(Me.Eval("ITN_PRATE")), "", FormatNumber(CType(Val(Me.Eval("ITN_PRATE")), Double), CInt(hidRateRound.Value.Trim), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds cmbMRPUnit's own "N"/"No" option. It is kept apart from cmbPURUnit's so that
    ''' selecting an option in one select cannot mark the other.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control143() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "N"
        __ctrl.Text = "No"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds cmbMRPUnit's "P"/"Pack" option, at index 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control144() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "P"
        __ctrl.Text = "Pack"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds cmbMRPUnit's "B"/"Box" option, at index 2.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control145() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Value = "B"
        __ctrl.Text = "Box"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControlcmbMRPUnit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control142() As System.Web.UI.HtmlControls.HtmlSelect
        ' Builds cmbMRPUnit, which mirrors cmbPURUnit: it is disabled, 5em wide, and has the
        ' options No, Pack and Box.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlSelect

        __ctrl = New System.Web.UI.HtmlControls.HtmlSelect

        __ctrl.TemplateControl = Me
        __ctrl.ID = "cmbMRPUnit"
        __ctrl.Disabled = True
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:5em;")
        ' Uses __BuildControl__control143 to 145 rather than the methods behind cmbPURUnit, so the
        ' two selects never share ListItem objects.
        Dim listItem1 As System.Web.UI.WebControls.ListItem = __BuildControl__control143()
        Dim listItem2, listItem3 As System.Web.UI.WebControls.ListItem
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(listItem1)
        listItem2 = __BuildControl__control144()
        __parser.AddParsedSubObject(listItem2)
        listItem3 = __BuildControl__control145()
        __parser.AddParsedSubObject(listItem3)
        ' Mono's HtmlSelect empties its items whenever it is data bound, as every repeater row is;
        ' binding it to its own options keeps them.
        __ctrl.DataSource = New System.Web.UI.WebControls.ListItem() {listItem1, listItem2, listItem3}
        ' The same Text/Value mapping as cmbPURUnit, so binding rebuilds the identical three
        ' options.
        __ctrl.DataTextField = "Text"
        __ctrl.DataValueField = "Value"

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControltxtOriginalMrp control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control146() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtOriginalMrp, the visible original MRP box, floated to the right with a small
        ' left margin.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' The keypress handler calls a client-side numOnly function, which must be defined on the
        ' page for a keypress not to raise a script error.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 8em; text-align: right; margin-left: 5px; float: right;")
        __ctrl.ID = "txtOriginalMrp"
        ' This attribute is added after the ID, but attribute order does not matter. The box still
        ' renders as read-only, so typing is blocked whatever numOnly returns.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control146)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control146(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Shows ITN_ORIGINALMRP with hidRateRound digits and no grouping. A DBNull gives an empty
        ' box, and text in the column is parsed leniently by Val.
        __ctrl.Value = Convert.ToString(If(IsDBNull(Me.Eval("ITN_ORIGINALMRP")), "", FormatNumber(CType(Val(Me.Eval("ITN_ORIGINALMRP")), Double), CInt(hidRateRound.Value.Trim), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControlhidOrgMRP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control147() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidOrgMRP, a hidden copy of the original MRP for code that reads the row.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidOrgMRP"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control147)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control147(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' This differs from txtOriginalMrp in two ways. A DBNull gives "0", unformatted, rather
        ' than "". Non-numeric text makes CDbl throw, where txtOriginalMrp would show 0. For
        ' example, 8 with hidRateRound "2" gives "8.00" here and in the visible box, but a null
        ' gives "0" here and "" there.
        __ctrl.Value = Convert.ToString(If(IsDBNull(Me.Eval("ITN_ORIGINALMRP")), 0, FormatNumber(CDbl(Me.Eval("ITN_ORIGINALMRP")), CInt(hidRateRound.Value.Trim), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControltxtMRP control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control148() As System.Web.UI.HtmlControls.HtmlInputText
        ' Builds txtMRP, a right-aligned, read-only box for the row's current MRP.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:8em;text-align: right;")
        __ctrl.ID = "txtMRP"

        AddHandler __ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control148)

        Return __ctrl
    End Function

    Public Sub __DataBinding__control148(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Formats ITN_MRP the same way as txtRate: DBNull gives "", text goes through Val, and the
        ' digits come from hidRateRound with grouping off.
        __ctrl.Value = Convert.ToString(If(IsDBNull(Me.Eval("ITN_MRP")), "", FormatNumber(CType(Val(Me.Eval("ITN_MRP")), Double), CInt(hidRateRound.Value.Trim), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "E"/"Excess" option of ddlAdjustType. Text and Value are both set explicitly, so
    ''' the order of the two assignments does not matter.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control151() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "Excess"
        __ctrl.Value = "E"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the "S"/"Short" option, which is added after Excess.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control152() As System.Web.UI.WebControls.ListItem
        Dim __ctrl As System.Web.UI.WebControls.ListItem

        __ctrl = New System.Web.UI.WebControls.ListItem

        __ctrl.Text = "Short"
        __ctrl.Value = "S"

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the collection it is given in place instead of returning a control. Items are appended
    ''' after any already present, so one call on an empty Items gives E at index 0 and S at index
    ''' 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control150(ByVal __ctrl As System.Web.UI.WebControls.ListItemCollection)

        Dim listItem1 As System.Web.UI.WebControls.ListItem
        listItem1 = __BuildControl__control151()
        __ctrl.Add(listItem1)

        Dim listItem2 As System.Web.UI.WebControls.ListItem
        listItem2 = __BuildControl__control152()
        __ctrl.Add(listItem2)

    End Sub

    '''<summary>
    '''__BuildControlddlAdjustType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control149() As System.Web.UI.WebControls.DropDownList
        ' Builds ddlAdjustType, the only control in this row that is neither read-only nor
        ' disabled.
        Dim __ctrl As System.Web.UI.WebControls.DropDownList

        __ctrl = New System.Web.UI.WebControls.DropDownList

        __ctrl.TemplateControl = Me
        ' The page's stylesheet theme skin is applied first, so the properties set after it
        ' override anything the skin sets.
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "")
        __ctrl.ID = "ddlAdjustType"
        ' Changeqty runs in the browser when the choice changes. AutoPostBack is not set, so the
        ' change does not post back by itself.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onchange", "Changeqty(this)")
        ' When nothing is marked selected, a DropDownList reports SelectedIndex 0, so each new row
        ' starts on Excess.
        __BuildControl__control150(__ctrl.Items)

        Return __ctrl
    End Function

End Class
End Namespace
