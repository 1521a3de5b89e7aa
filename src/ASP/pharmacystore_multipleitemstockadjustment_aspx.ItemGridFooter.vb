Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Fills the given container with the tail of one table row by appending children through
    ''' IParserAccessor.AddParsedSubObject. Children render in the order they are added, so moving a
    ''' call moves its HTML. Each child comes from its own builder method, and the literal strings
    ''' between them carry the closing and opening cell tags. A new child must go between the right
    ''' literals, or the cell markup around it breaks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control15(ByVal __ctrl as System.Web.UI.Control)
        ' Every Control implements IParserAccessor, so this assignment cannot fail, and each
        ' AddParsedSubObject call below adds one more child to the container's Controls
        ' collection.
        Dim __parser as System.Web.UI.IParserAccessor = __ctrl

        ' A DataBoundLiteralControl mixes fixed text with slots that are filled in during data
        ' binding, so the text around these hidden inputs is only complete after DataBind has run
        ' on the container.
        Dim __ctrl1 as System.Web.UI.DataBoundLiteralControl
        __ctrl1 = Me.__BuildControl__control16
        __parser.AddParsedSubObject(__ctrl1)

        ' Hidden inputs render as input elements of type hidden. Their values go to the browser
        ' and come back with the next post, so server code can read per-row data on postback
        ' without looking it up again.
        Dim __ctrl2 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control17
        __parser.AddParsedSubObject(__ctrl2)

        ' This literal holds only a newline and indentation. It shapes the HTML source and has no
        ' visible effect in the browser.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                        "))

        Dim __ctrl3 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control18
        __parser.AddParsedSubObject(__ctrl3)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                        "))

        Dim __ctrl4 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control19
        __parser.AddParsedSubObject(__ctrl4)

        Dim __ctrl5 as System.Web.UI.DataBoundLiteralControl
        __ctrl5 = Me.__BuildControl__control20
        __parser.AddParsedSubObject(__ctrl5)

        Dim __ctrl6 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl6 = Me.__BuildControl__control21
        __parser.AddParsedSubObject(__ctrl6)

        Dim __ctrl7 as System.Web.UI.DataBoundLiteralControl
        __ctrl7 = Me.__BuildControl__control22
        __parser.AddParsedSubObject(__ctrl7)

        Dim __ctrl8 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl8 = Me.__BuildControl__control23
        __parser.AddParsedSubObject(__ctrl8)

        Dim __ctrl9 as System.Web.UI.DataBoundLiteralControl
        __ctrl9 = Me.__BuildControl__control24
        __parser.AddParsedSubObject(__ctrl9)

        Dim __ctrl10 as System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl10 = Me.__BuildControl__control25
        __parser.AddParsedSubObject(__ctrl10)

        ' Closes the cell that holds the hidden inputs and opens a narrow cell, 2% of the table
        ' width, for the first image button. The style string is built with ControlChars.Quote so
        ' the attribute value renders in double quotes.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                    </td>" + ControlChars.NewLine + "                                    <td class='' style=" + ControlChars.Quote + "text-align: Left;width: 2%;" + ControlChars.Quote + ">" + ControlChars.NewLine + "                                        "))

        Dim __ctrl11 as System.Web.UI.WebControls.ImageButton
        __ctrl11 = Me.__BuildControl__control26
        __parser.AddParsedSubObject(__ctrl11)

        ' Closes the 2% cell and opens a 7% cell. That cell holds the second image button and,
        ' right after it, the hidden batch block.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                    </td>" + ControlChars.NewLine + "                                    <td class='' style=" + ControlChars.Quote + "text-align: Left; width: 7%;" + ControlChars.Quote + ">" + ControlChars.NewLine + "                                        "))

        Dim __ctrl12 as System.Web.UI.WebControls.ImageButton
        __ctrl12 = Me.__BuildControl__control27
        __parser.AddParsedSubObject(__ctrl12)

        ' The div starts with display: none, so the repeater inside it is rendered into the page
        ' but stays invisible until its style is changed. divBatch is a plain HTML id, not a
        ' server ID, so no naming-container prefix is added, and it repeats verbatim if this row
        ' is built more than once.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                        <div id='divBatch' style=" + ControlChars.Quote + "display: none;" + ControlChars.Quote + ">" + ControlChars.NewLine + "                                            "))

        Dim __ctrl13 as System.Web.UI.WebControls.Repeater
        __ctrl13 = Me.__BuildControl__control28
        __parser.AddParsedSubObject(__ctrl13)

        ' Closes the div, the cell and the row in that order, so these tags must stay balanced
        ' with the openings written by the literals above.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                        </div>" + ControlChars.NewLine + "                                    </td>" + ControlChars.NewLine + "                                </tr>" + ControlChars.NewLine + "                            "))
    End Sub

    ''' <summary>
    ''' Builds a footer hidden field whose Value starts blank. On a postback, the posted value
    ''' replaces this blank start once post data has been loaded, so code that reads it earlier in
    ''' the page cycle sees the blank value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Server code finds this field by this ID. Two controls with the same ID in one naming
        ' container make ASP.NET throw when it looks controls up by ID.
        __ctrl.ID = "hidAdjFootSlNo"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds another blank-start footer hidden field, identical to the previous one except for its
    ''' ID, hdnFootCatCode.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnFootCatCode"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the hdnFootItCode footer hidden field, which follows the same pattern: an explicit
    ''' type attribute, a blank initial value, and content supplied later by a postback or by server
    ''' code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnFootItCode"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the hdnFootAllowLessMRP hidden field, also blank at build time. Anything reading it
    ''' must handle the blank case, for example on the first request, before any post has filled it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnFootAllowLessMRP"
        __ctrl.Value = ""
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a plain HTML text input. Class, style and tabindex are set through
    ''' IAttributeAccessor, so they render exactly as written, including the leading space in this
    ''' class value. Three inputs share tabindex 7, and browsers tab through equal tabindex values
    ''' in document order, so the order these inputs are added decides the focus order among them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txt_ItemCategory"
        ' The class list is written as a raw attribute, and any client script that selects on
        ' these class names depends on this exact spelling.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", " clsDictList jumpFocusToNext")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "7")
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ' Same shape as txt_ItemCategory, without the leading space in the class value. Changing
        ' the tabindex here would move this input out of the shared document-order group.
        __ctrl.ID = "txt_ItemAlias"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "clsDictList jumpFocusToNext")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "7")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the third text input with tabindex 7. Its class list adds Mandatory, and it is the
    ''' only one of these inputs that turns off browser autocomplete.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txt_Item"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 98%")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "7")
        ' autocomplete off stops the browser from offering its own remembered entries for this
        ' field.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the batch image button. Clicking it posts back and bubbles CommandName AddBatch up
    ''' the control tree, where a containing data control's command event can tell it apart from the
    ''' other buttons by that name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control72() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        ' TemplateControl ties the control to this page, so the relative ImageUrl below is
        ' resolved against the page's folder. Here "img/" points below that folder, while the
        ' other two buttons use "../Img/", one folder up.
        __ctrl.TemplateControl = Me
        ' The skin is applied before the explicit property assignments, so any value set below
        ' overrides what the page's stylesheet theme supplies. Swapping this order would let the
        ' skin override these settings.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "img/AddBatch.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px;margin-top:2px")
        __ctrl.CommandName = "AddBatch"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "btnAddBatch"
        __ctrl.ToolTip = "View Batch"
        __ctrl.TabIndex = 9
        ' With CausesValidation False, this button posts back without running the page validators.
        ' The other two buttons keep the default of True, so an invalid field blocks them but not
        ' this one.
        __ctrl.CausesValidation = False
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the add button. Its AddRow command runs the page validators first, because
    ''' CausesValidation keeps its default of True.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control73() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "../Img/OK.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
        __ctrl.CommandName = "AddRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "btnAdd"
        __ctrl.ToolTip = "Add Item"
        ' TabIndex 9 equals the batch button's value, so the browser orders the two by their
        ' position in the document. Both come after the tabindex 7 inputs.
        __ctrl.TabIndex = 9
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the clear button. Its command name is ClearTxt, and TabIndex 10 puts it after both
    ''' tabindex 9 buttons in keyboard order.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control74() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "../Img/Clear.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px;margin-top:0px")
        __ctrl.CommandName = "ClearTxt"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "btnClear"
        __ctrl.ToolTip = "Clear"
        __ctrl.TabIndex = 10
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes only the opening table tag into the container. Whatever renders after it must supply
    ''' the matching closing tag, or the page's table structure breaks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control76(ByVal __ctrl as System.Web.UI.Control)
        Dim __parser as System.Web.UI.IParserAccessor = __ctrl

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl( ControlChars.NewLine + "                                                    <table border='0' cellspacing='0' class='CommonTable' cellpadding='4' style='margin-left: 0px; margin-top: 0px; width: 100%;'>" + ControlChars.NewLine + "                                                "))
    End Sub

    ''' <summary>
    ''' DataBoundLiteralControl(2, 1) holds two static strings and one bound slot, and renders
    ''' static 0, then bound 0, then static 1. With Slno 3, the output is the opening of a grey row
    ''' and its first cell, the text 3, and then a newline with indentation. The row and the cell
    ''' are left open for the controls that follow.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control78() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, ControlChars.NewLine + "                                                    <tr bgcolor=" + ControlChars.Quote + "#f0efef" + ControlChars.Quote + ">" + ControlChars.NewLine + "                                                        <td style=" + ControlChars.Quote + "width: 2%; text-align: left;" + ControlChars.Quote + ">" + ControlChars.NewLine + "                                                            ")
        __ctrl.SetStaticString(1, ControlChars.NewLine + "                                                            ")
        ' The bound slot stays empty unless DataBind reaches this control, because the slot is
        ' filled only in the handler attached here.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control78
        Return __ctrl
    End Function

    ''' <summary>
    ''' Runs when this literal is data-bound. Me.Eval evaluates Slno against the data item currently
    ''' being bound, which Page.GetDataItem supplies, so calling it outside data binding throws.
    ''' </summary>
    Public Sub __DataBind__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' CType throws InvalidCastException if the binding container is a non-null control of a
        ' type other than RepeaterItem, so this literal only binds inside a Repeater item.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns a DBNull or null field into an empty string instead of throwing,
        ' and formats numbers with the server's current culture.
        target.SetDataBoundString(0, System.Convert.ToString(Me.Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Carries the same Slno as the visible cell in a hidden field. Literal text is not posted
    ''' back, but this field's value is, which lets server code identify the row after a postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSlno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control79
        Return __ctrl
    End Function

    ''' <summary>
    ''' The value is read from the current item's Slno column. If the bound data has no such column,
    ''' Eval throws during binding.
    ''' </summary>
    Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Inside a repeater item, this short ID is what FindControl on that item must use. The
        ' rendered name attribute gets the naming-container prefix, which keeps it unique per row.
        __ctrl.ID = "hidItCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control80
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the IT_CODE column of the current item into the hidden field as text, or an empty
    ''' string for a null value.
    ''' </summary>
    Public Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcSlno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stores ITC_SLNO as text. A numeric column comes out in the server's current culture, so code
    ''' that parses it back should use the same culture.
    ''' </summary>
    Public Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidSuCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control82
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the SU_CODE column of the current item into this row's hidden field.
    ''' </summary>
    Public Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("SU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDocNo"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control83
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_DOCNO column. Its value travels with the row through the browser and back on
    ''' each post.
    ''' </summary>
    Public Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_DOCNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDocDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control84
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stores ITD_DOCDT as text formatted with the server's current culture, so its day and month
    ''' order and separators depend on that culture. Parsing it back with a different culture can
    ''' fail or yield a different date.
    ''' </summary>
    Public Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITD_DOCDT"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidDocType"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control85
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_DOCTYPE column of the current item as text.
    ''' </summary>
    Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_DOCTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidStrip"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control86
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stores ITN_STRIP as culture-formatted text. For example, 12.5 becomes "12,5" under a culture
    ''' whose decimal separator is a comma.
    ''' </summary>
    Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITN_STRIP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidPack"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control87
        Return __ctrl
    End Function

    ''' <summary>
    ''' Stores ITN_PACK with the same culture-dependent number formatting as the strip value above.
    ''' </summary>
    Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITN_PACK"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidTxCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control88
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the TX_CODE column of the current item into this row's hidden field.
    ''' </summary>
    Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("TX_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidMrpType"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control89
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_MRPTYPE column as text, or an empty string when the value is null.
    ''' </summary>
    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_MRPTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidPurType"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control90
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_PURTYPE column of the current item as text.
    ''' </summary>
    Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_PURTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidOrgMRP"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control91
        Return __ctrl
    End Function

    ''' <summary>
    ''' Formats ITN_ORIGINALMRP instead of copying it raw. Unlike the other handlers, this one reads
    ''' the page-level field hidRateRound, which must already hold an integer when binding runs.
    ''' </summary>
    Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull value yields "0". Otherwise the value is rounded to hidRateRound's trimmed
        ' integer of decimal places, with grouping turned off. For example, 1234.5 with "2" gives
        ' "1234.50", not "1,234.50". A blank or non-numeric hidRateRound makes CInt throw during
        ' binding.
        target.Value = System.Convert.ToString(If(IsDBNull(Me.Eval("ITN_ORIGINALMRP")), CObj(0), FormatNumber(CDbl(Me.Eval("ITN_ORIGINALMRP")), CInt(hidRateRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcNew"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control92
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_NEW column of the current item as text, so the browser round-trips it with
    ''' the row.
    ''' </summary>
    Public Sub __DataBinding__control92(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_NEW"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidItcType"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control93
        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the ITC_TYPE column of the current item as text, the last of this row's hidden
    ''' values.
    ''' </summary>
    Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Me.Eval("ITC_TYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

End Class
End Namespace
