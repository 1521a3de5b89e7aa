' Builds the server-side controls for one repeated table row and for several standalone table
' cells of the multiple-item stock adjustment page. Each builder creates one control, sets its ID
' and HTML attributes, and returns it. The row method adds those controls to a container in a
' fixed order, with literal markup between them that closes one cell and opens the next, so the
' order of the calls sets the order of the columns. The quantity, remarks and button builders
' attach DataBinding handlers that read PQTY, REMARKS and Slno from the current data item with
' Eval. Those handlers only work inside a RepeaterItem while it is being bound. The other cell
' builders attach no handler, so nothing here gives them values.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Creates the quantity text box for each row. The DebuggerNonUserCode attribute makes the
    ''' debugger step over this builder under Just My Code. The returned control has no value yet:
    ''' __DataBinding__control153, wired below, fills it, and __BuildControl__control112 places it
    ''' in the row after the drop-down list.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control153() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        ' Setting TemplateControl to the page ties the control to this page, so any relative path
        ' it resolves uses the page's directory.
        __ctrl.TemplateControl = Me
        ' Attributes go through IAttributeAccessor and render as written. The class Mandatory is
        ' only a CSS class name here: nothing in this file checks that the box is filled.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 85%; text-align: right;")
        ' The browser drops a keypress when this handler returns false, so the value NumOnly
        ' returns decides which keys reach the box.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event);")
        ' This same ID appears in every row. The RepeaterItem is a naming container, so each row's
        ' box gets its own client ID, and code must look it up per item with
        ' FindControl("txtPQty").
        __ctrl.ID = "txtPQty"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onblur", "CalcQoh(this);")
        ' keydown fires before the pressed character enters the box, so the CalcQoh call here sees
        ' the value from before the key. The onblur call above is the one that sees the value
        ' after the last keystroke.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeydown", "CalcQoh(this);")
        ' The handler is attached when the control is built, so it runs each time DataBind reaches
        ' this control, which is once per Repeater item.
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control153
        Return __ctrl
    End Function

    ''' <summary>
    ''' Runs while one Repeater item is being bound and copies that item's PQTY value into the
    ''' quantity box.
    ''' </summary>
    Public Sub __DataBinding__control153(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        ' The cast needs the control to sit inside a RepeaterItem. If BindingContainer is a
        ' control of any other type, CType throws InvalidCastException.
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Eval reads PQTY from the item being bound and throws if that field does not exist. A
        ' null or DBNull value becomes an empty string. The text is formatted with the server's
        ' current culture, so 12.5 renders as "12.5" under en-US but as "12,5" under de-DE, and
        ' client script reading the box gets that text.
        __ctrl.Value = Convert.ToString(Eval("PQTY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the remarks text box for each row. __DataBinding__control154 binds it to REMARKS,
    ''' and __BuildControl__control112 places it right after the quantity box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control154() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        __ctrl.TemplateControl = Me
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        __ctrl.ID = "txtRemarks"
        ' MaxLength renders as the maxlength attribute, so the browser stops typing at 30
        ' characters. A REMARKS value longer than 30 characters is still written in full to Value
        ' and rendered that way.
        __ctrl.MaxLength = 30
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control154
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the remarks box from the item being bound. It follows the same steps as the quantity
    ''' binder, only the field name differs.
    ''' </summary>
    Public Sub __DataBinding__control154(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If the data source has no REMARKS field, Eval throws and the bind fails. A DBNull remark
        ' gives an empty box.
        __ctrl.Value = Convert.ToString(Eval("REMARKS"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the edit button for each row. A click posts back. Because the button sits inside a
    ''' RepeaterItem, its command bubbles up and the Repeater raises ItemCommand, with CommandName
    ''' EditItem and the row's Slno as CommandArgument.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control155() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = New System.Web.UI.WebControls.ImageButton()
        __ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin runs before the properties below, so the CssClass, ImageUrl and
        ' ToolTip set here override anything the page's style-sheet theme skin supplies. Calling
        ' it after them would let the skin values win.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgEdit"
        __ctrl.CommandName = "EditItem"
        __ctrl.CssClass = "NewButton"
        ' The relative image path resolves against the page's directory, because TemplateControl
        ' was set to the page above.
        __ctrl.ImageUrl = "../Img/Edit.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px")
        __ctrl.ToolTip = "Edit Item"
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control155
        Return __ctrl
    End Function

    ''' <summary>
    ''' Gives the edit button its row identity when the item binds, so the button can be traced back
    ''' to its data row on postback.
    ''' </summary>
    Public Sub __DataBinding__control155(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Slno is turned into text with the current culture. A numeric Slno of 3 gives
        ' CommandArgument "3", so the ItemCommand handler receives a string, not the number.
        __ctrl.CommandArgument = Convert.ToString(Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the delete button for each row. It matches the edit button except for CommandName
    ''' DeleteRow and its image. An ItemCommand handler can tell the two apart only by that name,
    ''' since both carry the same Slno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control156() As System.Web.UI.WebControls.ImageButton
        Dim __ctrl As System.Web.UI.WebControls.ImageButton
        __ctrl = New System.Web.UI.WebControls.ImageButton()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgDelete"
        __ctrl.CommandName = "DeleteRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ImageUrl = "../Img/Clear.png"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Delete Row")
        __ctrl.ToolTip = "Delete Row"
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control156
        Return __ctrl
    End Function

    ''' <summary>
    ''' Binds the delete button's argument in the same way as the edit button's.
    ''' </summary>
    Public Sub __DataBinding__control156(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim __ctrl As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Both buttons read the same Slno field. If the data source has two rows with the same
        ' Slno, those rows get identical command arguments, and a handler keyed on Slno cannot
        ' tell them apart.
        __ctrl.CommandArgument = Convert.ToString(Eval("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Fills a supplied container with the controls of one table row. Children are added in the
    ''' order they render. The LiteralControl strings between them carry the markup that closes the
    ''' current td and opens the next one with its alignment. Reordering or dropping a call
    ''' therefore moves controls into the wrong columns. The container must accept parsed children
    ''' through IParserAccessor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control112(ByVal __ctrl As System.Web.UI.Control)
        ' Using the container as IParserAccessor makes each AddParsedSubObject call append one
        ' child, in document order.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' The first child is a DataBoundLiteralControl from __BuildControl__control113. This kind
        ' of literal holds markup whose data-binding expressions are evaluated when the item
        ' binds.
        Dim __ctrl1 As System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control113
        __parser.AddParsedSubObject(__ctrl1)

        ' Seventeen hidden fields follow, from __BuildControl__control114 through
        ' __BuildControl__control130, all in one cell.
        Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control114
        __parser.AddParsedSubObject(__ctrl2)
        ' The literals between the hidden fields are whitespace only. They change nothing on
        ' screen, but each one is still a child control, so any code that indexes the container's
        ' Controls must skip them.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control115
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control116
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control117
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control118
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control119
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control120
        __parser.AddParsedSubObject(__ctrl8)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control121
        __parser.AddParsedSubObject(__ctrl9)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control122
        __parser.AddParsedSubObject(__ctrl10)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control123
        __parser.AddParsedSubObject(__ctrl11)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control124
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control125
        __parser.AddParsedSubObject(__ctrl13)
        ' The doubled line break here is only whitespace and does not change the rendered row.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        " & vbCrLf & "                                                        "))

        Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control126
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control127
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl16 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control128
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl17 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control129
        __parser.AddParsedSubObject(__ctrl17)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl18 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control130
        __parser.AddParsedSubObject(__ctrl18)
        ' This literal closes the cell that holds the hidden fields and opens a left-aligned cell
        ' for the next text input.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl19 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control131
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl20 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control132
        __parser.AddParsedSubObject(__ctrl20)
        ' There is no cell break here, so the hidden field from __BuildControl__control133 shares
        ' a cell with the text input from __BuildControl__control132.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                                        "))

        Dim __ctrl21 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control133
        __parser.AddParsedSubObject(__ctrl21)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl22 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control134
        __parser.AddParsedSubObject(__ctrl22)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl23 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control135
        __parser.AddParsedSubObject(__ctrl23)
        ' From here on, the cells switch to right alignment for the inputs and selects that
        ' follow.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl24 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control136
        __parser.AddParsedSubObject(__ctrl24)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        ' The HtmlSelect from __BuildControl__control137 gets its own right-aligned cell. The
        ' trailing space after its closing td is only whitespace between cells.
        Dim __ctrl25 As System.Web.UI.HtmlControls.HtmlSelect = Me.__BuildControl__control137
        __parser.AddParsedSubObject(__ctrl25)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td> " & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl26 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control141
        __parser.AddParsedSubObject(__ctrl26)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl27 As System.Web.UI.HtmlControls.HtmlSelect = Me.__BuildControl__control142
        __parser.AddParsedSubObject(__ctrl27)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl28 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control146
        __parser.AddParsedSubObject(__ctrl28)
        ' There is no cell break here either, so the hidden field from __BuildControl__control147
        ' sits in the same cell as the text input before it.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                        "))

        Dim __ctrl29 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control147
        __parser.AddParsedSubObject(__ctrl29)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        Dim __ctrl30 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control148
        __parser.AddParsedSubObject(__ctrl30)
        ' This literal opens a left-aligned cell for the DropDownList from
        ' __BuildControl__control149, the only WebControls list in the row. The other selects are
        ' HtmlSelect.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: left;"">" & vbCrLf & "                                                        "))

        Dim __ctrl31 As System.Web.UI.WebControls.DropDownList = Me.__BuildControl__control149
        __parser.AddParsedSubObject(__ctrl31)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td style=""text-" & _
                                "align: right;"">" & vbCrLf & "                                                        "))

        ' The quantity box goes in a right-aligned cell, which matches its own right-aligned text
        ' style.
        Dim __ctrl32 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control153
        __parser.AddParsedSubObject(__ctrl32)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & vbCrLf & "                                                    <td " & _
                                "style=""text-align: left;"">" & vbCrLf & "                                                        "))

        ' The remarks box, the edit button and the delete button follow in that order. Each button
        ' gets its own centred cell.
        Dim __ctrl33 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control154
        __parser.AddParsedSubObject(__ctrl33)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td cla" & _
                                "ss="""" style=""text-align: center;"">" & vbCrLf & "                                                        "))

        Dim __ctrl34 As System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control155
        __parser.AddParsedSubObject(__ctrl34)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                    <td cla" & _
                                "ss="""" style=""text-align: center;"">" & vbCrLf & "                                                        "))

        Dim __ctrl35 As System.Web.UI.WebControls.ImageButton = Me.__BuildControl__control156
        __parser.AddParsedSubObject(__ctrl35)
        ' The last literal closes the final cell and the tr, so each call ends the row it
        ' produced.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Creates the hidden field hdnSlno. Unlike the row controls, it sets no TemplateControl and
    ''' attaches no DataBinding handler, so nothing in this file assigns its value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control161() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        ' The type is set explicitly, matching what HtmlInputHidden already uses, so the field
        ' still renders a single type="hidden" attribute.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' This ID must be unique within the naming container that finally holds the cell from
        ' __BuildControl__control160. This builder has no naming container of its own to keep it
        ' apart.
        __ctrl.ID = "hdnSlno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control162() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnItCode is the second field added to the cell built by __BuildControl__control160,
        ' after hdnSlno.
        __ctrl.ID = "hdnItCode"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each call to one of these builders returns a new instance. Calling
    ''' __BuildControl__control160 twice therefore gives two separate sets of fields that share no
    ''' state.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control163() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItcFlag"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control164() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItcSlno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control165() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnSuCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control166() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnDocNo, hdnDocDate and hdnDocType are built by three adjacent builders and are added
        ' to the cell one after another in that order.
        __ctrl.ID = "hdnDocNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control167() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocDate"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control168() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnDocType"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control169() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnStrip"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control170() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPack"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control171() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnTxCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control172() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnMrpType and hdnPurType follow hdnTxCode in the cell, in builder order.
        __ctrl.ID = "hdnMrpType"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control173() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnPurType"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control174() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnOrgMRP"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control175() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItcNew"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control176() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnItcType"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control177() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnSaved and hdnRemoved are the seventeenth and eighteenth fields in the cell. Only
        ' hdnTxSaleTaxPer comes after them.
        __ctrl.ID = "hdnSaved"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control178() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnRemoved"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control179() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hdnTxSaleTaxPer is the last of the nineteen fields that __BuildControl__control160 adds
        ' to its cell.
        __ctrl.ID = "hdnTxSaleTaxPer"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds a td that holds nineteen hidden fields, hdnSlno through hdnTxSaleTaxPer, in the order
    ''' of the builder calls. The returned cell owns new instances of every field. No binding is
    ''' attached, so the fields carry only what the browser posts back or what other code later
    ''' assigns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control160() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        ' HtmlTableCell writes its own td tags. That is why, unlike __BuildControl__control112,
        ' none of the literals here contain td markup.
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        ' The literals in this cell are whitespace only, so the cell shows nothing visible. Its
        ' only other children are the hidden fields.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl36 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control161
        __parser.AddParsedSubObject(__ctrl36)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl37 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control162
        __parser.AddParsedSubObject(__ctrl37)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl38 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control163
        __parser.AddParsedSubObject(__ctrl38)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl39 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control164
        __parser.AddParsedSubObject(__ctrl39)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl40 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control165
        __parser.AddParsedSubObject(__ctrl40)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl41 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control166
        __parser.AddParsedSubObject(__ctrl41)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl42 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control167
        __parser.AddParsedSubObject(__ctrl42)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl43 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control168
        __parser.AddParsedSubObject(__ctrl43)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl44 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control169
        __parser.AddParsedSubObject(__ctrl44)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl45 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control170
        __parser.AddParsedSubObject(__ctrl45)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl46 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control171
        __parser.AddParsedSubObject(__ctrl46)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl47 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control172
        __parser.AddParsedSubObject(__ctrl47)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl48 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control173
        __parser.AddParsedSubObject(__ctrl48)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl49 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control174
        __parser.AddParsedSubObject(__ctrl49)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl50 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control175
        __parser.AddParsedSubObject(__ctrl50)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl51 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control176
        __parser.AddParsedSubObject(__ctrl51)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl52 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control177
        __parser.AddParsedSubObject(__ctrl52)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl53 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control178
        __parser.AddParsedSubObject(__ctrl53)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl54 As System.Web.UI.HtmlControls.HtmlInputHidden = Me.__BuildControl__control179
        __parser.AddParsedSubObject(__ctrl54)
        ' The last literal differs only in indentation and lines up with the closing td that the
        ' cell element writes itself.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the text box txtFootSupplier, 92% wide and styled with the Mandatory class. No
    ''' binding handler is attached, so nothing in this file sets its Value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control181() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 92%;")
        __ctrl.ID = "txtFootSupplier"
        ' The class attribute is set after the ID, but attribute order here affects only where it
        ' appears in the HTML, not how the control behaves.
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        Return __ctrl
    End Function

    ''' <summary>
    ''' Wraps txtFootSupplier in a td of its own and returns the cell for a caller to place. The
    ''' cell's only content besides whitespace is that text box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control180() As System.Web.UI.HtmlControls.HtmlTableCell
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTableCell
        __ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "")

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))

        Dim __ctrl55 As System.Web.UI.HtmlControls.HtmlInputText = Me.__BuildControl__control181
        __parser.AddParsedSubObject(__ctrl55)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Return __ctrl
    End Function

    ''' <summary>
    ''' Creates the text box txtFootBatch, 84% wide, styled with the Mandatory class, and limited in
    ''' the browser to 15 characters by maxlength.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control183() As System.Web.UI.HtmlControls.HtmlInputText
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 84%;")
        __ctrl.ID = "txtFootBatch"
        CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
        ' The 15-character limit only stops typing in the browser. A longer value set on the
        ' server is still rendered in full.
        __ctrl.MaxLength = 15
        Return __ctrl
    End Function

End Class
End Namespace
