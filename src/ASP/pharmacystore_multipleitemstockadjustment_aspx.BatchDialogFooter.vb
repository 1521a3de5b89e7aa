Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
        Inherits Global.Store_MultipleItemStockAdjustment

        ''' <summary>
        ''' One cell of the batch footer row. It wraps the input from __BuildControl__control183 in
        ''' whitespace literals and is added as the third of the sixteen cells in
        ''' __BuildControl__control159.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control182() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control183()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' Expiry-date input of the batch footer row.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control185() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' The calendar script receives the element id as the literal text
            ' 'rptBatchdetails_txtFootExpDate'. Renaming this control or the rptBatchdetails
            ' repeater, or changing how client ids are produced, leaves the script aimed at a
            ' different id unless this string changes with it.
            CType(input, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('rptBatchdetails_txtFootExpDate', 'ddmmyyyy')")
            ' MaxLength 10 fits a ddmmyyyy date with two separators: 2 + 1 + 2 + 1 + 4 = 10
            ' characters. The browser enforces this limit, so server code still has to check the
            ' posted text.
            input.MaxLength = 10
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 5.5em;")
            ' "Mandatory" is only a CSS class. The control itself does not stop an empty value
            ' from posting.
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            input.ID = "txtFootExpDate"
            Return input
        End Function

        ''' <summary>
        ''' Cell holding the expiry-date input, added as the fourth cell of the footer row.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control184() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control185()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' Tax input of the footer row. It has no key filter, so any text can be typed and posted.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control187() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "text-align: left; width: 84%;")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            input.ID = "txtFootTax"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control186() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control187()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control189() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' An empty readonly attribute is enough, because HTML looks at whether the attribute
            ' is present, not at its value. A read-only field is still submitted with the form,
            ' unlike a disabled one.
            CType(input, IAttributeAccessor).SetAttribute("readonly", "")
            ' The keypress filter reads the allowed number of decimal places from the element with
            ' id hdnQtyDecimal on every key press. Changing that element's value changes the rule
            ' immediately. Typed keys do not reach the field while it stays read-only.
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return validateFloatKeyPress(this,event,$('#hdnQtyDecimal').val())")
            CType(input, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 84%;")
            input.ID = "txtFootQty"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control188() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control189()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' Only the single letters "N", "P" and "B" post back as the unit; the texts are for
        ''' display. Server code must therefore compare against the letters.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control192() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control193() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control194() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control191() As HtmlSelect
            Dim selectBox As HtmlSelect = New HtmlSelect()
            selectBox.ID = "cmbPURUnit"
            CType(selectBox, IAttributeAccessor).SetAttribute("style", "width:5em;")
            ' The options are parsed in the order No, Pack, Box, and the DataSource array below
            ' lists the same three objects in the same order, so rebinding produces the same
            ' options. Adding an option means adding it in both places.
            Dim firstItem As ListItem = __BuildControl__control192()
            Dim secondItem, thirdItem As ListItem
            Dim parser As IParserAccessor = selectBox
            parser.AddParsedSubObject(firstItem)
            secondItem = __BuildControl__control193()
            parser.AddParsedSubObject(secondItem)
            thirdItem = __BuildControl__control194()
            parser.AddParsedSubObject(thirdItem)
            ' Mono's HtmlSelect empties its items whenever it is data bound, as the footer is;
            ' binding it to its own options keeps them.
            selectBox.DataSource = New ListItem() {firstItem, secondItem, thirdItem}
            ' DataTextField and DataValueField name ListItem's own Text and Value properties. That
            ' is what lets an array of ListItem act as the data source for these options.
            selectBox.DataTextField = "Text"
            selectBox.DataValueField = "Value"
            Return selectBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control190() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim selectBox As HtmlSelect
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            ' The purchase-unit select is the only child of this right-aligned cell, apart from
            ' whitespace.
            selectBox = __BuildControl__control191()
            parser.AddParsedSubObject(selectBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control196() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' txtFootRate starts as ".000", so an untouched field posts ".000" rather than an
            ' empty string. Parsing with a culture whose decimal separator is a point reads this
            ' as zero.
            input.Value = ".000"
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("style", "width:8em; text-align: right;  margin-left: 5px; float: right;")
            input.ID = "txtFootRate"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control195() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control196()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' These are separate ListItem instances with the same N, P and B values, built for
        ''' cmbMRPUnit, so the two unit lists share no objects.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control199() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control200() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "P"
            item.Text = "Pack"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control201() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "B"
            item.Text = "Box"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control198() As HtmlSelect
            Dim selectBox As HtmlSelect = New HtmlSelect()
            selectBox.ID = "cmbMRPUnit"
            CType(selectBox, IAttributeAccessor).SetAttribute("style", "width:5em;")
            ' Built the same way as cmbPURUnit. Any change to the option order must be made in
            ' both the parsed items and the DataSource array.
            Dim firstItem As ListItem = __BuildControl__control199()
            Dim secondItem, thirdItem As ListItem
            Dim parser As IParserAccessor = selectBox
            parser.AddParsedSubObject(firstItem)
            secondItem = __BuildControl__control200()
            parser.AddParsedSubObject(secondItem)
            thirdItem = __BuildControl__control201()
            parser.AddParsedSubObject(thirdItem)
            ' Mono's HtmlSelect empties its items whenever it is data bound, as the footer is;
            ' binding it to its own options keeps them.
            selectBox.DataSource = New ListItem() {firstItem, secondItem, thirdItem}
            selectBox.DataTextField = "Text"
            selectBox.DataValueField = "Value"
            Return selectBox
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control197() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim selectBox As HtmlSelect
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            selectBox = __BuildControl__control198()
            parser.AddParsedSubObject(selectBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control203() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ".000"
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("style", "width:8em;text-align: right; margin-left: 5px; float: right;")
            ' The ID is spelled "txtFoorOriginalMrp". Client script and FindControl calls must use
            ' exactly this spelling, and it starts at ".000" like the rate.
            input.ID = "txtFoorOriginalMrp"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control202() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control203()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control205() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' txtFootMRP also starts at ".000" and carries the same keypress filter and Mandatory
            ' class as the rate and original MRP fields.
            input.Value = ".000"
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(input, IAttributeAccessor).SetAttribute("style", "width:8em;text-align: right; margin-left: 5px; float: right;")
            input.ID = "txtFootMRP"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control204() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control205()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' Excess posts "E" and Short posts "S". Server code compares these letters, not the
        ''' display text.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control209() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Excess"
            item.Value = "E"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control210() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Short"
            item.Value = "S"
            Return item
        End Function

        ''' <summary>
        ''' Adds the items straight to the DropDownList's Items collection, unlike the HtmlSelect
        ''' lists, which receive theirs through AddParsedSubObject. Excess comes first, so when
        ''' nothing has been selected it is the item shown and reported as selected.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control208(ByVal items As ListItemCollection)
            Dim excessItem As ListItem = __BuildControl__control209()
            items.Add(excessItem)
            Dim shortItem As ListItem = __BuildControl__control210()
            items.Add(shortItem)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control207() As DropDownList
            Dim dropDown As DropDownList = New DropDownList()
            ' Any skin for DropDownList is applied first, and the ID, enabled state and items set
            ' afterwards take precedence.
            dropDown.ApplyStyleSheetSkin(Me)
            CType(dropDown, IAttributeAccessor).SetAttribute("Style", "")
            dropDown.ID = "ddlFootAdjustType"
            ' Enabled set to False renders the list as disabled, and browsers do not submit
            ' disabled fields. The post therefore never carries a user choice for the adjustment
            ' type, and the server keeps whatever selection the control already had.
            dropDown.Enabled = False
            __BuildControl__control208(dropDown.Items)
            Return dropDown
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control206() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left;")
            Dim dropDown As DropDownList
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            dropDown = __BuildControl__control207()
            parser.AddParsedSubObject(dropDown)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control212() As HtmlInputText
            Dim input As HtmlInputText = New HtmlInputText()
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' Quantity input of the footer row, right-aligned, with its own keypress filter and
            ' the Mandatory class.
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 84%;")
            input.ID = "txtFootPQty"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control211() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: right;")
            Dim input As HtmlInputText
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            input = __BuildControl__control212()
            parser.AddParsedSubObject(input)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control214() As HtmlTextArea
            Dim textArea As HtmlTextArea = New HtmlTextArea()
            textArea.ID = "txtFootRemarks"
            CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 84%; text-align: left; height: 30px; resize: none;")
            ' The two rows sit inside a fixed 30px height with resizing turned off, so longer
            ' remarks scroll inside the box.
            textArea.Rows = 2
            ' The browser alone enforces the 30-character maxlength. A post that does not come
            ' from this page can carry longer remarks, so server code must check the length before
            ' storing them.
            CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "30")
            CType(textArea, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return textArea
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control213() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "")
            Dim textArea As HtmlTextArea
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            textArea = __BuildControl__control214()
            parser.AddParsedSubObject(textArea)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control216() As HtmlInputHidden
            Dim hidden As HtmlInputHidden = New HtmlInputHidden()
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidFitemSlno shares the add button's cell and posts back with the footer row.
            hidden.ID = "hidFitemSlno"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control217() As ImageButton
            Dim button As ImageButton = New ImageButton()
            button.ApplyStyleSheetSkin(Me)
            button.ID = "imgAdd"
            ' Clicking posts back, and the button bubbles a command named "AddRow" up to
            ' rptBatchdetails, which raises ItemCommand. The handler can tell this button from the
            ' clear button only by that name.
            button.CommandName = "AddRow"
            button.CssClass = "NewButton"
            button.ImageUrl = "../Img/OK.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            button.ToolTip = "Add Item"
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control215() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: center;")
            Dim hidden As HtmlInputHidden
            Dim button As ImageButton
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            hidden = __BuildControl__control216()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            button = __BuildControl__control217()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control219() As ImageButton
            Dim button As ImageButton = New ImageButton()
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ImageButton4"
            ' "ClearTxt" reaches the same ItemCommand event as "AddRow", so the handler must
            ' branch on the command name to clear rather than add.
            button.CommandName = "ClearTxt"
            button.CssClass = "NewButton"
            button.ImageUrl = "../Img/Clear.png"
            CType(button, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            button.ToolTip = "Clear"
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control218() As HtmlTableCell
            Dim cell As HtmlTableCell = New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: center;")
            Dim button As ImageButton
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            button = __BuildControl__control219()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds sixteen cells to the footer row. The rendered column order is exactly the Add
        ''' order, so a new column must be inserted at the position matching its header cell. cell10
        ''' to cell16 are declared in one statement but filled in the same sequence as the rest.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control159(ByVal cells As HtmlTableCellCollection)
            Dim cell1 As HtmlTableCell = __BuildControl__control160()
            cells.Add(cell1)
            Dim cell10, cell11, cell12, cell13, cell14, cell15, cell16 As HtmlTableCell
            Dim cell2 As HtmlTableCell = __BuildControl__control180()
            cells.Add(cell2)
            Dim cell3 As HtmlTableCell = __BuildControl__control182()
            cells.Add(cell3)
            Dim cell4 As HtmlTableCell = __BuildControl__control184()
            cells.Add(cell4)
            Dim cell5 As HtmlTableCell = __BuildControl__control186()
            cells.Add(cell5)
            Dim cell6 As HtmlTableCell = __BuildControl__control188()
            cells.Add(cell6)
            Dim cell7 As HtmlTableCell = __BuildControl__control190()
            cells.Add(cell7)
            Dim cell8 As HtmlTableCell = __BuildControl__control195()
            cells.Add(cell8)
            Dim cell9 As HtmlTableCell = __BuildControl__control197()
            cells.Add(cell9)
            cell10 = __BuildControl__control202()
            cells.Add(cell10)
            cell11 = __BuildControl__control204()
            cells.Add(cell11)
            cell12 = __BuildControl__control206()
            cells.Add(cell12)
            cell13 = __BuildControl__control211()
            cells.Add(cell13)
            cell14 = __BuildControl__control213()
            cells.Add(cell14)
            cell15 = __BuildControl__control215()
            cells.Add(cell15)
            cell16 = __BuildControl__control218()
            cells.Add(cell16)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control158() As HtmlTableRow
            Dim row As HtmlTableRow = New HtmlTableRow()
            ' TemplateControl ties the row to the page so its DataBinding handler runs in the
            ' page's context.
            row.TemplateControl = Me
            row.ID = "lstrowFooterRow"
            ' BgColor renders as the row's bgcolor attribute and gives the entry row its grey
            ' background.
            row.BgColor = "#f0efef"
            __BuildControl__control159(row.Cells)
            ' The handler runs only when the footer is data-bound, which happens during
            ' rptBatchdetails.DataBind. On a postback that rebuilds the repeater without DataBind,
            ' the row keeps the style it had.
            AddHandler row.DataBinding, AddressOf __DataBinding__control158
            Return row
        End Function

        ''' <summary>
        ''' Decides whether the footer row is visible from hdnBatchrequired. Exactly "N" gives the
        ''' style "display:none;", so the entry row is rendered but hidden. Any other value,
        ''' including "Y", "n" or an empty string, gives an empty style and the row shows. The
        ''' comparison is case-sensitive, and Value is never Nothing for an HtmlInputHidden.
        ''' </summary>
        Public Sub __DataBinding__control158(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim row As HtmlTableRow = DirectCast(sender, HtmlTableRow)
            container = DirectCast(row.BindingContainer, RepeaterItem)
            CType(row, IAttributeAccessor).SetAttribute("style", Convert.ToString(If(hdnBatchrequired.Value = "N", "display:none;", ""), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Footer template of rptBatchdetails. It writes the entry row and then closes tbody and
        ''' table, so the header literal must open both.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control157(ByVal container As Control)
            Dim row As HtmlTableRow
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            row = __BuildControl__control158()
            parser.AddParsedSubObject(row)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         </tbody>   </table> " & vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Builds rptBatchdetails and stores it in its page field before the templates are
        ''' recorded. The header comes from the resource literal in __BuildControl__control111, each
        ''' item from __BuildControl__control112, and the footer from __BuildControl__control157,
        ''' which also ends the table.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlrptBatchdetails() As Repeater
            Dim repeater As Repeater = New Repeater()
            rptBatchdetails = repeater
            repeater.HeaderTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control111)
            repeater.ItemTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control112)
            repeater.FooterTemplate = New CompiledTemplateBuilder(AddressOf __BuildControl__control157)
            repeater.ID = "rptBatchdetails"
            Return repeater
        End Function
    End Class
End Namespace
