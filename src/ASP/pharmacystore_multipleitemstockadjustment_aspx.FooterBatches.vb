' Builds the cells of one Repeater row in a multi-item stock adjustment grid and binds each cell
' to a column of that row's data item. __BuildControl__control77 is the entry point. It calls each
' per-control builder in turn and adds the results to the container it receives, mixed with
' literal table markup, so the call order decides which table cell each control lands in. Each
' builder attaches a DataBinding handler that reads one column through Eval when the Repeater
' binds the item. Those handlers also read the page-level fields hdnBatchrequired, hidQtyRound and
' hidRateRound, which must hold their values before DataBind runs.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
        Inherits Global.Store_MultipleItemStockAdjustment

        ''' <summary>
        ''' Hidden input for hidItcFlag. Unlike the other builders here, it attaches no DataBinding
        ''' handler, so binding the row leaves its value untouched.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Setting TemplateControl to this page ties the control to the page's template, and
            ' relative paths are resolved against that template.
            ctrl.TemplateControl = Me
            ' SetAttribute writes the raw HTML attribute through IAttributeAccessor, so
            ' type=hidden is emitted exactly as given.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The ID only has to be unique within its Repeater item, which is a naming container.
            ' Each row's copy gets its own client id prefix and can be found with FindControl on
            ' that item.
            ctrl.ID = "hidItcFlag"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSaved"
            ' The handler is attached before the control is returned, so it runs when the Repeater
            ' binds the item holding this control; without it, the field would stay empty.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control95
            Return ctrl
        End Function

        ''' <summary>
        ''' Runs once per Repeater item during binding. Eval reads the SAVED column of the item
        ''' currently being bound. Convert.ToString turns DBNull into an empty string, so a null
        ''' column posts back as an empty value.
        ''' </summary>
        Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' The CType throws InvalidCastException if the control is ever bound inside a
            ' container other than a RepeaterItem, so these controls must stay inside the
            ' Repeater's item template.
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Eval("SAVED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control96() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRemoved"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control96
            Return ctrl
        End Function

        Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Same pattern as the SAVED field, reading REMOVED into hidRemoved. The value is
            ' stored as the column's text in the current culture; for example, a Boolean column
            ' would give True or False.
            target.Value = Convert.ToString(Eval("REMOVED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            ' An empty readonly attribute is enough for browsers to lock the box. Unlike a
            ' disabled input, a read-only one is still posted with the form, so the bound value
            ' returns to the server on postback.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtSupplier"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control97
            Return ctrl
        End Function

        Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Shows the SUC_NAME column as plain text; DBNull renders as an empty box.
            target.Value = Convert.ToString(Eval("SUC_NAME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtBatch"
            ' MaxLength renders a maxlength of 15, which limits what the browser lets a user type
            ' into the box.
            ctrl.MaxLength = 15
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control98
            Return ctrl
        End Function

        Public Sub __DataBinding__control98(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Shows BATCH only when the page-level hdnBatchrequired value is exactly Y, compared
            ' case-sensitively. Any other value, including empty, gives an empty string: with Y
            ' and batch B12 the box shows B12, while with N it shows nothing. The matching
            ' hdnBatch field always carries the batch, so the row's batch survives even when this
            ' box is blank.
            target.Value = Convert.ToString(If(hdnBatchrequired.Value = "Y", Eval("BATCH"), ""), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnBatch"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control99
            Return ctrl
        End Function

        Public Sub __DataBinding__control99(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Copies BATCH unconditionally, independent of hdnBatchrequired, so the batch is
            ' posted back even when txtBatch shows nothing.
            target.Value = Convert.ToString(Eval("BATCH"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control100() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 5.5em;")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            ctrl.ID = "txtExpDate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control100
            Return ctrl
        End Function

        Public Sub __DataBinding__control100(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Uses the same hdnBatchrequired switch as txtBatch, so ITD_EXPDATE appears only for
            ' Y. If the column holds a DateTime, Convert.ToString formats it with the current
            ' culture's general date and time pattern, so the text shown depends on the server
            ' culture.
            target.Value = Convert.ToString(If(hdnBatchrequired.Value = "Y", Eval("ITD_EXPDATE"), ""), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 90%;")
            ctrl.ID = "txtQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control101
            Return ctrl
        End Function

        Public Sub __DataBinding__control101(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Blank for DBNull. Otherwise the number is formatted with the digit count read from
            ' hidQtyRound, default leading-zero and negative handling, and no digit grouping. For
            ' example, ITN_QTY 1234.5 with hidQtyRound 2 gives 1234.50, not 1,234.50, and the
            ' decimal separator follows the current culture. CInt of the trimmed field throws if
            ' hidQtyRound is empty or not numeric, so it must be filled before the Repeater binds.
            target.Value = Convert.ToString(If(IsDBNull(Eval("ITN_QTY")), "", FormatNumber(CDbl(Eval("ITN_QTY")), CInt(hidQtyRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right;")
            ctrl.ID = "txtRate"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control102
            Return ctrl
        End Function

        Public Sub __DataBinding__control102(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Formats ITN_PRATE like the quantity but takes its digit count from hidRateRound; for
            ' example, 12.3456 with hidRateRound 2 shows 12.35.
            target.Value = Convert.ToString(If(IsDBNull(Eval("ITN_PRATE")), "", FormatNumber(CDbl(Eval("ITN_PRATE")), CInt(hidRateRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right;")
            ctrl.ID = "txtMRP"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control103
            Return ctrl
        End Function

        Public Sub __DataBinding__control103(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' ITN_MRP shares hidRateRound with the rate column, so changing that one field changes
            ' the decimals of both columns together.
            target.Value = Convert.ToString(If(IsDBNull(Eval("ITN_MRP")), "", FormatNumber(CDbl(Eval("ITN_MRP")), CInt(hidRateRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' This is the only numeric box in the row without readonly, and it carries the
            ' Mandatory class. It starts from PQTY formatted with hidQtyRound, and a user can
            ' overwrite it before posting.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%; text-align: right;")
            ctrl.ID = "txtPQty"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control104
            Return ctrl
        End Function

        Public Sub __DataBinding__control104(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(If(IsDBNull(Eval("PQTY")), "", FormatNumber(CDbl(Eval("PQTY")), CInt(hidQtyRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ctrl.ID = "txtTax"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control105
            Return ctrl
        End Function

        Public Sub __DataBinding__control105(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' TXC_DESC is shown as plain text without number formatting; DBNull gives an empty
            ' box.
            target.Value = Convert.ToString(Eval("TXC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidRemarks binds the same REMARKS column as txtRemarks. The hidden copy keeps the
            ' value as bound while the editable box carries whatever the user types, so both the
            ' original and the edited remark are posted back.
            ctrl.ID = "hidRemarks"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control106
            Return ctrl
        End Function

        Public Sub __DataBinding__control106(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Eval("REMARKS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control107() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            ' txtRemarks has no readonly attribute, so it is one of the two inputs in the row a
            ' user can change, alongside txtPQty.
            ctrl.ID = "txtRemarks"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control107
            Return ctrl
        End Function

        Public Sub __DataBinding__control107(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Eval("REMARKS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin applies the page's stylesheet theme skin before the properties
            ' set below, so those explicit values take precedence over the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton1"
            ' Clicking the button bubbles a command named EditRow, with the CommandArgument set
            ' during binding, up to the Repeater's ItemCommand event, where the argument tells the
            ' rows apart.
            ctrl.CommandName = "EditRow"
            ctrl.CssClass = "NewButton"
            ' Because TemplateControl is this page, the ../ relative image path is resolved
            ' against the page's folder.
            ctrl.ImageUrl = "../Img/Edit.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            ctrl.ToolTip = "Edit Item"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control108
            Return ctrl
        End Function

        Public Sub __DataBinding__control108(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' CommandArgument receives the row's Slno as text, so a command handler that needs a
            ' number has to convert it back; DBNull would give an empty argument.
            target.CommandArgument = Convert.ToString(Eval("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As ImageButton
            Dim ctrl As ImageButton = New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            ' DeleteRow bubbles the same way as EditRow and carries the same Slno argument, so
            ' both buttons on a row identify the same data row.
            ctrl.CommandName = "DeleteRow"
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/Clear.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            ctrl.ToolTip = "Delete Row"
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control109
            Return ctrl
        End Function

        Public Sub __DataBinding__control109(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As ImageButton = CType(sender, ImageButton)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Binding the delete button's argument separately from the edit button's means each
            ' button holds its own copy of Slno in view state.
            target.CommandArgument = Convert.ToString(Eval("Slno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Fills the container it is passed with one row's controls; the binding casts expect that
        ''' container to be a RepeaterItem. Each AddParsedSubObject call appends in sequence, so the
        ''' call order is also the render order of the row's HTML.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control77(ByVal __ctrl As Control)
            Dim ctrl78 As DataBoundLiteralControl = __BuildControl__control78()
            Dim ctrl87, ctrl88, ctrl89, ctrl90, ctrl91, ctrl92, ctrl93, ctrl94, ctrl95, ctrl96, ctrl79 As HtmlInputHidden
            Dim ctrl97, ctrl98 As HtmlInputText
            Dim ctrl99 As HtmlInputHidden
            Dim ctrl100, ctrl101, ctrl102, ctrl103, ctrl104, ctrl105 As HtmlInputText
            Dim ctrl106, ctrl80 As HtmlInputHidden
            Dim ctrl107 As HtmlInputText
            Dim ctrl108, ctrl109 As ImageButton
            Dim ctrl81, ctrl82, ctrl83, ctrl84, ctrl85, ctrl86 As HtmlInputHidden
            ' Every Control implements IParserAccessor, and adding through it treats each child as
            ' if it had been parsed from the page markup.
            Dim parser As IParserAccessor = __ctrl
            ' control78 goes in ahead of every hidden field, so its bound output comes first in
            ' the row.
            parser.AddParsedSubObject(ctrl78)
            ctrl79 = __BuildControl__control79()
            parser.AddParsedSubObject(ctrl79)
            ' The whitespace literals between hidden inputs only indent the HTML source and change
            ' no layout.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl80 = __BuildControl__control80()
            parser.AddParsedSubObject(ctrl80)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl81 = __BuildControl__control81()
            parser.AddParsedSubObject(ctrl81)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl82 = __BuildControl__control82()
            parser.AddParsedSubObject(ctrl82)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl83 = __BuildControl__control83()
            parser.AddParsedSubObject(ctrl83)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl84 = __BuildControl__control84()
            parser.AddParsedSubObject(ctrl84)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl85 = __BuildControl__control85()
            parser.AddParsedSubObject(ctrl85)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl86 = __BuildControl__control86()
            parser.AddParsedSubObject(ctrl86)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl87 = __BuildControl__control87()
            parser.AddParsedSubObject(ctrl87)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl88 = __BuildControl__control88()
            parser.AddParsedSubObject(ctrl88)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl89 = __BuildControl__control89()
            parser.AddParsedSubObject(ctrl89)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl90 = __BuildControl__control90()
            parser.AddParsedSubObject(ctrl90)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl91 = __BuildControl__control91()
            parser.AddParsedSubObject(ctrl91)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl92 = __BuildControl__control92()
            parser.AddParsedSubObject(ctrl92)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl93 = __BuildControl__control93()
            parser.AddParsedSubObject(ctrl93)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl94 = __BuildControl__control94()
            ' hidItcFlag sits among the hidden fields, which all share the cell that the literal
            ' after hidRemoved closes.
            parser.AddParsedSubObject(ctrl94)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl95 = __BuildControl__control95()
            parser.AddParsedSubObject(ctrl95)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl96 = __BuildControl__control96()
            parser.AddParsedSubObject(ctrl96)
            ' This literal closes the cell holding the hidden fields and opens a 7% left-aligned
            ' cell for the supplier box. Cell boundaries live in these strings, so moving a
            ' builder call across one of them moves its control into another column.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 7%; text-align: left;"">" & vbCrLf & "                                                            "))
            ctrl97 = __BuildControl__control97()
            parser.AddParsedSubObject(ctrl97)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 7%; text-align: left;"">" & vbCrLf & "                                                            "))
            ctrl98 = __BuildControl__control98()
            parser.AddParsedSubObject(ctrl98)
            ' txtBatch and hdnBatch share one cell with no boundary between them, so the hidden
            ' batch stays in the same column as the visible one.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl99 = __BuildControl__control99()
            parser.AddParsedSubObject(ctrl99)
            ' From supplier to delete button, the column widths in these literals run 7, 7, 5, 5,
            ' 7, 7, 7, 7, 10, 1 and 1 percent.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 5%; text-align: left;"">" & vbCrLf & "                                                            "))
            ctrl100 = __BuildControl__control100()
            parser.AddParsedSubObject(ctrl100)
            ' Numeric columns from quantity through the editable quantity are right-aligned both
            ' by the cell style and by each box's own text-align, so digits stay aligned if either
            ' style changes.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: right; width: 5%;"">" & vbCrLf & "                                                            "))
            ctrl101 = __BuildControl__control101()
            parser.AddParsedSubObject(ctrl101)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: right; width: 7%;"">" & vbCrLf & "                                                            "))
            ctrl102 = __BuildControl__control102()
            parser.AddParsedSubObject(ctrl102)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: right; width: 7%;"">" & vbCrLf & "                                                            "))
            ctrl103 = __BuildControl__control103()
            parser.AddParsedSubObject(ctrl103)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 7%; text-align: right;"">" & vbCrLf & "                                                            "))
            ctrl104 = __BuildControl__control104()
            parser.AddParsedSubObject(ctrl104)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 7%; text-align: left;"">" & vbCrLf & "                                                            "))
            ctrl105 = __BuildControl__control105()
            parser.AddParsedSubObject(ctrl105)
            ' The remarks cell gets the widest share, 10 percent, and holds both hidRemarks and
            ' txtRemarks.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""width: 10%; text-align: left;"">" & vbCrLf & "                                                            "))
            ctrl106 = __BuildControl__control106()
            parser.AddParsedSubObject(ctrl106)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            ctrl107 = __BuildControl__control107()
            parser.AddParsedSubObject(ctrl107)
            ' The edit and delete buttons each get their own 1% centred cell, so their order here
            ' sets their left-to-right order on screen.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td class="""" style=""width: 1%; text-align: center;"">" & vbCrLf & "                                                            "))
            ctrl108 = __BuildControl__control108()
            parser.AddParsedSubObject(ctrl108)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td class="""" style=""width: 1%; text-align: center;"">" & vbCrLf & "                                                            "))
            ctrl109 = __BuildControl__control109()
            parser.AddParsedSubObject(ctrl109)
            ' The last literal closes the delete button's cell and ends the table row with </tr>,
            ' so any new control must be added before it to stay inside the row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                    </tr>" & vbCrLf & "                                                "))
        End Sub

    End Class

End Namespace
