Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Global.Store_MultipleItemStockAdjustment

    '''<summary>
    '''__ctrl242 control.
    '''</summary>
    Public Sub __DataBinding__control242(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs when the hidden field raises DataBinding, which happens once per Repeater row when
        ' the page binds RptNilStock. The sender is the hidden input itself. Its BindingContainer
        ' supplies the current row, and the ITC_BATCHNO value from that row is copied into the
        ' field's Value.
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' The cast assumes this input sits inside a Repeater item template. If the control were
        ' placed anywhere else, BindingContainer would not be a RepeaterItem and CType would throw
        ' InvalidCastException during binding.
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is read late-bound by column name, so the bound row must expose an ITC_BATCHNO
        ' column. A DBNull value turns into an empty string through Convert.ToString, so rows
        ' without a batch number render value="".
        Target.Value = Convert.ToString(container.DataItem("ITC_BATCHNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control243 builds the instance of System.Web.UI.HtmlControls.HtmlInputHidden which is represented by the control243 control.
    '''</summary>
    Private Function __BuildControl__control243() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Creates the supplier-name hidden input for one row. The handler is only attached here;
        ' the value stays empty until DataBind raises DataBinding on this control.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' The type attribute is written through IAttributeAccessor, so it is emitted as a plain
        ' HTML attribute on the rendered input.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Each RepeaterItem is a naming container, so this ID only needs to be unique within one
        ' row. The rendered client IDs get a per-row prefix, so every row has its own hdnSupName.
        ctrl.ID = "hdnSupName"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control243
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl243 control.
    '''</summary>
    Public Sub __DataBinding__control243(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' SUC_NAME is also shown visibly by the lblSupplier literal (control259). Both read the
        ' same column with no DBNull check, and Convert.ToString turns a null name into an empty
        ' string in each place.
        Target.Value = Convert.ToString(container.DataItem("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control244 builds the instance of System.Web.UI.HtmlControls.HtmlInputHidden which is represented by the control244 control.
    '''</summary>
    Private Function __BuildControl__control244() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' Like the other hidden inputs in this cell, it is given an ID so each row's copy can be
        ' located by ID inside its own RepeaterItem.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnOriginalMrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control244
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl244 control.
    '''</summary>
    Public Sub __DataBinding__control244(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.HtmlControls.HtmlInputHidden

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The original MRP is copied as raw text with no FormatNumber call. By contrast, the
        ' visible MRP in lblMrpRate and txtMrpRate is rounded to InveDecimal places, so the two
        ' strings can differ for the same number.
        Target.Value = Convert.ToString(container.DataItem("ITN_ORIGINALMRP"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control226 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control226 control.
    '''</summary>
    Private Function __BuildControl__control226() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the second cell of the data row. It holds control227, text input control229 and
        ' hidden inputs control230 through control244. The order of the AddParsedSubObject calls
        ' below is the order in which children are stored and rendered.
        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ' The "td" tag name passed to the constructor is the element this HtmlTableCell renders
        ' as.
        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        ' Children are added through IParserAccessor rather than Controls.Add, matching the way
        ' the other cell builders in this file attach literals and controls.
        __parser = ctrl


        Dim ctrl227 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl229 As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl230 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl231 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl232 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl233 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl234 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl235 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl236 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl237 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl238 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl239 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl240 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl241 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl242 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl243 As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl244 As System.Web.UI.HtmlControls.HtmlInputHidden
        ' These whitespace literals only reproduce the indentation of the markup. Dropping them
        ' changes the rendered whitespace, not the controls or their order relative to each other.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ' Each builder call returns a new instance. Because the item template runs once per data
        ' row, every row gets its own set of these controls.
        ctrl227 = Me.__BuildControl__control227
        __parser.AddParsedSubObject(ctrl227)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                           " & vbCrLf & "                                            "))

        ctrl229 = Me.__BuildControl__control229
        __parser.AddParsedSubObject(ctrl229)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl230 = Me.__BuildControl__control230
        __parser.AddParsedSubObject(ctrl230)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl231 = Me.__BuildControl__control231
        __parser.AddParsedSubObject(ctrl231)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl232 = Me.__BuildControl__control232
        __parser.AddParsedSubObject(ctrl232)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl233 = Me.__BuildControl__control233
        __parser.AddParsedSubObject(ctrl233)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl234 = Me.__BuildControl__control234
        __parser.AddParsedSubObject(ctrl234)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl235 = Me.__BuildControl__control235
        __parser.AddParsedSubObject(ctrl235)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl236 = Me.__BuildControl__control236
        __parser.AddParsedSubObject(ctrl236)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl237 = Me.__BuildControl__control237
        __parser.AddParsedSubObject(ctrl237)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl238 = Me.__BuildControl__control238
        __parser.AddParsedSubObject(ctrl238)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl239 = Me.__BuildControl__control239
        __parser.AddParsedSubObject(ctrl239)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl240 = Me.__BuildControl__control240
        __parser.AddParsedSubObject(ctrl240)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl241 = Me.__BuildControl__control241
        __parser.AddParsedSubObject(ctrl241)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ' Controls 242 to 244 are the batch-number, supplier-name and original-MRP hidden inputs
        ' built in this file. Their DataBinding handlers fill them from ITC_BATCHNO, SUC_NAME and
        ' ITN_ORIGINALMRP.
        ctrl242 = Me.__BuildControl__control242
        __parser.AddParsedSubObject(ctrl242)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl243 = Me.__BuildControl__control243
        __parser.AddParsedSubObject(ctrl243)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl244 = Me.__BuildControl__control244
        __parser.AddParsedSubObject(ctrl244)

        ' This closing literal is the last child, so the cell's content ends with a newline and
        ' indentation before the closing td.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control247 builds the instance of System.Web.UI.DataBoundLiteralControl which is represented by the control247 control.
    '''</summary>
    Private Function __BuildControl__control247() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' The arguments mean two static strings and one data-bound slot. The control renders
        ' static 0, then bound 0, then static 1, so the expiry text sits between the two
        ' whitespace runs.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ' Static slot 0 holds two newline-plus-indent runs that come before the bound expiry text.
        ctrl.SetStaticString(0, vbCrLf & "                                                " & vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        ' The bound slot stays empty until DataBind raises this handler for the row.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control247
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl247 control.
    '''</summary>
    Public Sub __DataBind__control247(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.DataBoundLiteralControl

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The VB If operator evaluates only the chosen branch. That means CDate runs only when
        ' ITD_EXPDATE is not DBNull; CDate on DBNull would throw. A null expiry renders as an
        ' empty label. Otherwise a new GenFunction is created for each row and asked for the date
        ' in the "dd/MM/yyyy" pattern.
        Target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(container.DataItem("ITD_EXPDATE")), New GenFunction().GetDateString(CDate(container.DataItem("ITD_EXPDATE")), "dd/MM/yyyy"), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control246 builds the instance of System.Web.UI.HtmlControls.HtmlGenericControl which is represented by the control246 control.
    '''</summary>
    Private Function __BuildControl__control246() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ' A generic control with tag "label" renders as an HTML label element. Its only child is
        ' the data-bound expiry literal.
        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")

        ' The ID, like every other ID in the row, is scoped to the RepeaterItem, so each row's
        ' lblExpDate can be found separately.
        ctrl.ID = "lblExpDate"


        Dim __ctrl As System.Web.UI.Control

        ' The literal is attached through the label's IParserAccessor, so it becomes the label's
        ' content rather than a sibling in the cell.
        __ctrl = Me.__BuildControl__control247
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(__ctrl)
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control248 builds the instance of System.Web.UI.HtmlControls.HtmlInputText which is represented by the txtExpDate control.
    '''</summary>
    Private Function __BuildControl__control248() As System.Web.UI.HtmlControls.HtmlInputText

        ' The expiry text box has no DataBinding handler, so binding never fills it. It always
        ' renders empty and is hidden by its inline style.
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtExpDate"
        ' display:none keeps the box out of layout when first rendered, so only lblExpDate shows
        ' the expiry at that point.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none; width: 5.5em;")
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control245 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control245 control.
    '''</summary>
    Private Function __BuildControl__control245() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the expiry cell: the lblExpDate label followed by the hidden txtExpDate box, with
        ' whitespace literals around them.
        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        __parser = ctrl


        Dim ctrl246 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl248 As System.Web.UI.HtmlControls.HtmlInputText
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl246 = Me.__BuildControl__control246
        __parser.AddParsedSubObject(ctrl246)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl248 = Me.__BuildControl__control248
        __parser.AddParsedSubObject(ctrl248)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control251 builds the instance of System.Web.UI.DataBoundLiteralControl which is represented by the control251 control.
    '''</summary>
    Private Function __BuildControl__control251() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' This uses the same two-static, one-bound layout as the expiry literal. Here the bound
        ' slot carries the formatted purchase rate.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control251
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl251 control.
    '''</summary>
    Public Sub __DataBind__control251(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.DataBoundLiteralControl

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' FormatNumber rounds ITN_PRATE to InveDecimal decimal places. Leading-digit and
        ' negative-parentheses handling follow the default, and digit grouping is off. For
        ' example, with InveDecimal at 2, a rate of 1234.5 becomes "1234.50", with no thousands
        ' separator and with the current culture's decimal mark. DBNull gives an empty label. CDbl
        ' would throw on a non-numeric value.
        Target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(container.DataItem("ITN_PRATE")), FormatNumber(CDbl(container.DataItem("ITN_PRATE")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control250 builds the instance of System.Web.UI.HtmlControls.HtmlGenericControl which is represented by the control250 control.
    '''</summary>
    Private Function __BuildControl__control250() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")

        ' lblPurRate and the txtPurRate box beside it start out showing the same formatted rate.
        ctrl.ID = "lblPurRate"


        Dim __ctrl As System.Web.UI.Control

        __ctrl = Me.__BuildControl__control251
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(__ctrl)
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control252 builds the instance of System.Web.UI.HtmlControls.HtmlInputText which is represented by the txtPurRate control.
    '''</summary>
    Private Function __BuildControl__control252() As System.Web.UI.HtmlControls.HtmlInputText

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtPurRate"
        ' The box starts hidden and, when shown, fills 95% of its cell. Until then, only the label
        ' is visible.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none; width: 95%;")
        ' QtyRateClass is applied to this box, to txtMrpRate and to the purchase-rate and MRP
        ' cells. This ties the rate columns together under one class name.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "QtyRateClass")
        ' Unlike txtExpDate, this box is data-bound, so it carries the current rate as its initial
        ' value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control252
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl252 control.
    '''</summary>
    Public Sub __DataBinding__control252(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.HtmlControls.HtmlInputText

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' This is the same expression as the label's binding. Label and box therefore get
        ' identical text, for example "1234.50" when InveDecimal is 2. A DBNull rate leaves the
        ' box's value empty.
        Target.Value = Convert.ToString(If(Not IsDBNull(container.DataItem("ITN_PRATE")), FormatNumber(CDbl(container.DataItem("ITN_PRATE")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control249 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control249 control.
    '''</summary>
    Private Function __BuildControl__control249() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the purchase-rate cell. The cell itself carries QtyRateClass, and its children
        ' are lblPurRate followed by txtPurRate.
        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        ' The class is set on the td as an attribute before any children are added. It renders on
        ' the cell element itself, separate from the class on the inner text box.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "QtyRateClass")
        __parser = ctrl

        Dim ctrl250 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl252 As System.Web.UI.HtmlControls.HtmlInputText
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl250 = Me.__BuildControl__control250
        __parser.AddParsedSubObject(ctrl250)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl252 = Me.__BuildControl__control252
        __parser.AddParsedSubObject(ctrl252)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control255 builds the instance of System.Web.UI.DataBoundLiteralControl which is represented by the control255 control.
    '''</summary>
    Private Function __BuildControl__control255() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' This is the same literal layout as the purchase-rate label, with the bound slot holding
        ' the formatted MRP.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control255
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl255 control.
    '''</summary>
    Public Sub __DataBind__control255(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.DataBoundLiteralControl

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ITN_MRP goes through the same DBNull check and FormatNumber call as the purchase rate.
        ' For example, an MRP of 50 with InveDecimal at 2 shows as "50.00". This is the rounded
        ' counterpart of the raw hdnOriginalMrp value.
        Target.SetDataBoundString(0, Convert.ToString(If(Not IsDBNull(container.DataItem("ITN_MRP")), FormatNumber(CDbl(container.DataItem("ITN_MRP")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control254 builds the instance of System.Web.UI.HtmlControls.HtmlGenericControl which is represented by the control254 control.
    '''</summary>
    Private Function __BuildControl__control254() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")

        ' The label shows the MRP on first render, while txtMrpRate stays hidden beside it.
        ctrl.ID = "lblMrpRate"


        Dim __ctrl As System.Web.UI.Control

        __ctrl = Me.__BuildControl__control255
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(__ctrl)
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control256 builds the instance of System.Web.UI.HtmlControls.HtmlInputText which is represented by the txtMrpRate control.
    '''</summary>
    Private Function __BuildControl__control256() As System.Web.UI.HtmlControls.HtmlInputText

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        ctrl.ID = "txtMrpRate"
        ' Hidden, 95% width and class QtyRateClass, matching txtPurRate, so both rate boxes share
        ' one style and class.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none; width: 95%;")
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "QtyRateClass")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control256
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl256 control.
    '''</summary>
    Public Sub __DataBinding__control256(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.HtmlControls.HtmlInputText

        Target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Gives the MRP box the same formatted text as lblMrpRate. Because this value is rounded
        ' to InveDecimal places, it can differ from the unformatted hdnOriginalMrp stored in the
        ' same row.
        Target.Value = Convert.ToString(If(Not IsDBNull(container.DataItem("ITN_MRP")), FormatNumber(CDbl(container.DataItem("ITN_MRP")), InveDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control253 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control253 control.
    '''</summary>
    Private Function __BuildControl__control253() As System.Web.UI.HtmlControls.HtmlTableCell

        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        ' The MRP cell carries QtyRateClass, as the purchase-rate cell does.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "QtyRateClass")
        __parser = ctrl

        Dim ctrl254 As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl256 As System.Web.UI.HtmlControls.HtmlInputText
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl254 = Me.__BuildControl__control254
        __parser.AddParsedSubObject(ctrl254)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl256 = Me.__BuildControl__control256
        __parser.AddParsedSubObject(ctrl256)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control259 builds the instance of System.Web.UI.DataBoundLiteralControl which is represented by the control259 control.
    '''</summary>
    Private Function __BuildControl__control259() As System.Web.UI.DataBoundLiteralControl

        Dim ctrl As System.Web.UI.DataBoundLiteralControl

        ' Static strings 0 and 1 wrap the supplier name in whitespace inside lblSupplier.
        ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ctrl.SetStaticString(0, vbCrLf & "                                                ")
        ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control259
        Return ctrl
    End Function

    '''<summary>
    '''__ctrl259 control.
    '''</summary>
    Public Sub __DataBind__control259(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim Target As System.Web.UI.DataBoundLiteralControl

        Target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(Target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The supplier name is printed without a DBNull check or formatting. Convert.ToString maps
        ' DBNull to an empty string, so no exception is thrown for a missing name.
        Target.SetDataBoundString(0, Convert.ToString(container.DataItem("SUC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__BuildControl__control258 builds the instance of System.Web.UI.HtmlControls.HtmlGenericControl which is represented by the control258 control.
    '''</summary>
    Private Function __BuildControl__control258() As System.Web.UI.HtmlControls.HtmlGenericControl

        Dim ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")

        ' The visible supplier name lives in this label, while hdnSupName carries the same text as
        ' a hidden input value.
        ctrl.ID = "lblSupplier"


        Dim __ctrl As System.Web.UI.Control

        __ctrl = Me.__BuildControl__control259
        Dim __parser As System.Web.UI.IParserAccessor = ctrl
        __parser.AddParsedSubObject(__ctrl)
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control257 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control257 control.
    '''</summary>
    Private Function __BuildControl__control257() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the supplier cell, which holds only the lblSupplier label between two whitespace
        ' literals.
        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        __parser = ctrl


        Dim ctrl258 As System.Web.UI.HtmlControls.HtmlGenericControl
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl258 = Me.__BuildControl__control258
        __parser.AddParsedSubObject(ctrl258)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control261 builds the instance of System.Web.UI.HtmlControls.HtmlInputCheckBox which is represented by the control261 control.
    '''</summary>
    Private Function __BuildControl__control261() As System.Web.UI.HtmlControls.HtmlInputCheckBox

        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox

        ' The checkbox has no DataBinding handler. Binding never sets its checked state, so on
        ' each fresh bind every row's box starts unchecked.
        ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox

        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
        ' Because the ID is scoped to each RepeaterItem, each row has its own chkSelect. A row's
        ' selection can be read by finding this ID within that row.
        ctrl.ID = "chkSelect"
        Return ctrl
    End Function

    '''<summary>
    '''__BuildControl__control260 builds the instance of System.Web.UI.HtmlControls.HtmlTableCell which is represented by the control260 control.
    '''</summary>
    Private Function __BuildControl__control260() As System.Web.UI.HtmlControls.HtmlTableCell

        ' Builds the last cell of the row, which holds only the chkSelect checkbox.
        Dim __parser As System.Web.UI.IParserAccessor

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableCell

        ctrl = New System.Web.UI.HtmlControls.HtmlTableCell("td")

        __parser = ctrl


        Dim ctrl261 As System.Web.UI.HtmlControls.HtmlInputCheckBox
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        ctrl261 = Me.__BuildControl__control261
        __parser.AddParsedSubObject(ctrl261)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Fills the row's cell collection in column order: cell 224, then the cells for the
    ''' hidden-field group, expiry, purchase rate, MRP, supplier and selection checkbox. That makes
    ''' seven cells. Reordering these Add calls reorders the rendered columns.
    ''' </summary>
    Private Sub __BuildControl__control223(ByVal __ctrl As System.Web.UI.HtmlControls.HtmlTableCellCollection)

        Dim ctrl224 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl224 = Me.__BuildControl__control224
        ' Cells are added straight to HtmlTableCellCollection, so no whitespace literals appear
        ' between td elements.
        __ctrl.Add(ctrl224)

        Dim ctrl226 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl226 = Me.__BuildControl__control226
        __ctrl.Add(ctrl226)

        Dim ctrl245 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl245 = Me.__BuildControl__control245
        __ctrl.Add(ctrl245)

        Dim ctrl249 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl249 = Me.__BuildControl__control249
        __ctrl.Add(ctrl249)

        Dim ctrl253 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl253 = Me.__BuildControl__control253
        __ctrl.Add(ctrl253)

        Dim ctrl257 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl257 = Me.__BuildControl__control257
        __ctrl.Add(ctrl257)

        Dim ctrl260 As System.Web.UI.HtmlControls.HtmlTableCell
        ctrl260 = Me.__BuildControl__control260
        __ctrl.Add(ctrl260)
    End Sub

    '''<summary>
    '''__BuildControl__control222 builds the instance of System.Web.UI.HtmlControls.HtmlTableRow which is represented by the control222 control.
    '''</summary>
    Private Function __BuildControl__control222() As System.Web.UI.HtmlControls.HtmlTableRow

        Dim ctrl As System.Web.UI.HtmlControls.HtmlTableRow


        ' The row is an HtmlTableRow server control, so its cells are addressed through its Cells
        ' collection rather than parsed child objects.
        ctrl = New System.Web.UI.HtmlControls.HtmlTableRow


        ' Sets this page as the row's TemplateControl before any cells are built.
        ctrl.TemplateControl = Me
        ' trData is scoped to the RepeaterItem like the other IDs, so each data row renders its
        ' own tr with a row-specific client ID.
        ctrl.ID = "trData"

        ' The row's Cells collection is passed in so the helper can fill it in place; the helper
        ' has no return value.
        Me.__BuildControl__control223(ctrl.Cells)

        Return ctrl
    End Function

    ''' <summary>
    ''' Item-template body. The Repeater calls it once for each data item and passes in that item's
    ''' container. Everything built here becomes children of that RepeaterItem. The bindings above
    ''' rely on this, because they read DataItem through BindingContainer.
    ''' </summary>
    Private Sub __BuildControl__control221(ByVal __ctrl As System.Web.UI.Control)

        ' The container is filled through IParserAccessor, matching the way the cell builders add
        ' their children.
        Dim __parser As System.Web.UI.IParserAccessor = __ctrl


        Dim ctrl222 As System.Web.UI.HtmlControls.HtmlTableRow
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        ' Each call builds a completely new row with new cells and inputs, so no control instance
        ' is shared between rows.
        ctrl222 = Me.__BuildControl__control222
        __parser.AddParsedSubObject(ctrl222)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
    End Sub

    ''' <summary>
    ''' Footer-template body. It emits only a literal that closes tbody and table. The header and
    ''' item output must therefore open the table and tbody that this text closes, or the rendered
    ''' HTML will not be well formed.
    ''' </summary>
    Private Sub __BuildControl__control262(ByVal __ctrl As System.Web.UI.Control)

        Dim __parser As System.Web.UI.IParserAccessor = __ctrl

        ' This is plain literal text, not server controls, so the closing tags render exactly as
        ' written after the last item.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    '''<summary>
    '''__BuildControlRptNilStock builds the instance of System.Web.UI.WebControls.Repeater which is represented by the RptNilStock control.
    '''</summary>
    Private Function __BuildControlRptNilStock() As System.Web.UI.WebControls.Repeater

        ' Creates the Repeater and sets its header, item and footer templates. Rows appear only
        ' after DataBind is called on it with a source whose rows have the columns read above.
        Dim ctrl As System.Web.UI.WebControls.Repeater

        ctrl = New System.Web.UI.WebControls.Repeater

        ' The new Repeater is stored in the page's RptNilStock member before its templates are
        ' set, giving other page code access to it for binding and for reading its items.
        Me.RptNilStock = ctrl

        '''<RptNilStock>
        ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control220)
        ' CompiledTemplateBuilder wraps the build method. The Repeater calls it for each data
        ' item, while the header and footer builders run once per bind.
        ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control221)
        ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control262)
        ' The Repeater's own ID forms the outer prefix of every row's client IDs, for example
        ' around each trData and chkSelect.
        ctrl.ID = "RptNilStock"
        '''</RptNilStock>

        Return ctrl
    End Function

End Class
End Namespace
