Imports System.Web.Services
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Namespace ASP
Partial Public Class pharmacystore_multipleitemstockadjustment_aspx
    Inherits Store_MultipleItemStockAdjustment

    ''' <summary>
    ''' Shared by all instances of this page. FrameworkInitialize hands it to
    ''' SetStringResourcePointer before the tree is built. Every CreateResourceBasedLiteralControl
    ''' and WriteUTF8ResourceString call then reads its markup from it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' A shared list that FrameworkInitialize passes to AddWrappedFileDependencies once the control
    ''' tree has been built.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' Header template of rptStockAdjustmentHistory. The repeater calls it once as it creates its
    ''' children, before any item template, and passes the header container in as __ctrl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control263(ByVal __ctrl As System.Web.UI.Control)
        ' Casting to IParserAccessor lets the builder add children in markup order. Each
        ' AddParsedSubObject call places the next piece right after the previous one.
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Opens the history table, its heading row and the tbody that the rows go into.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10289, 2707, True))
    End Sub

    ''' <summary>
    ''' Builds the literal that opens each history row and its first cell, with one slot for the row
    ''' number.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control265() As System.Web.UI.DataBoundLiteralControl
        ' It holds two static strings and one data-bound string, rendered as static 0, bound 0,
        ' static 1. The row number therefore lands inside the first td, and the indentation before
        ' the hidden fields follows it.
        Dim newControl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        newControl.TemplateControl = Me
        newControl.SetStaticString(0, vbCrLf & vbCrLf & "                                            <tr>" & vbCrLf & "                                                <td style=""text-align: left; width: 1%;"">" & vbCrLf & "                                                    ")
        newControl.SetStaticString(1, vbCrLf & "                                                    ")
        ' Slot 0 is filled only when this literal raises DataBinding, which happens as the
        ' repeater item is data bound.
        AddHandler newControl.DataBinding, AddressOf Me.__DataBind__control265
        Return newControl
    End Function

    ''' <summary>
    ''' Runs once for each row while the repeater is data bound.
    ''' </summary>
    Public Sub __DataBind__control265(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' BindingContainer is the RepeaterItem that holds this literal. The CType throws
        ' InvalidCastException if the control is ever placed outside a repeater item template.
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' ItemIndex counts the bound items from zero, so adding 1 gives a serial that starts at 1.
        ' The third row, index 2, shows 3. The header and footer are not counted.
        target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Hidden input that carries the row's item code and shows nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control266() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        newControl.TemplateControl = Me
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hdnItemCode"
        ' The value is assigned in the DataBinding handler, so the field holds the item code only
        ' after the repeater has been bound.
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control266
        Return newControl
    End Function

    ''' <summary>
    ''' Container.DataItem is typed Object, so DataItem("IT_CODE") is a late-bound lookup by column
    ''' name. The bound row must expose IT_CODE or the lookup fails at run time.
    ''' </summary>
    Public Sub __DataBinding__control266(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Convert.ToString turns a DBNull column into an empty string. A row with no item code
        ' renders an empty value instead of failing.
        target.Value = System.Convert.ToString(Container.DataItem("IT_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Second hidden field for each row. It is set from ITC_DOCNO the same way hdnItemCode is set
    ''' from IT_CODE.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control267() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        newControl.TemplateControl = Me
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hdnItemDocNo"
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control267
        Return newControl
    End Function

    Public Sub __DataBinding__control267(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The same conversion rules as hdnItemCode apply: a DBNull document number becomes an
        ' empty string.
        target.Value = System.Convert.ToString(Container.DataItem("ITC_DOCNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Third hidden field for each row, set from ITC_DOCTYPE. With the other two, it gives every
    ''' rendered row its item code, document number and document type without showing them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control268() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        newControl.TemplateControl = Me
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hdnItemDocType"
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control268
        Return newControl
    End Function

    Public Sub __DataBinding__control268(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = System.Convert.ToString(Container.DataItem("ITC_DOCTYPE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal for the middle cells of a history row: date, description, batch and
    ''' adjustment type. It ends just before the quantity label.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control269() As System.Web.UI.DataBoundLiteralControl
        ' Six static strings and five bound strings render as static 0, bound 0, static 1, bound
        ' 1, and so on up to static 5. Bound 0 is the date, bounds 1 and 2 are the description,
        ' bound 3 is the batch and bound 4 is the Excess or Short label. Static 5 opens the
        ' right-aligned cell that lblQty fills.
        Dim newControl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(6, 5)
        newControl.TemplateControl = Me
        newControl.SetStaticString(0, vbCrLf & "                                                    " & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 7%;"">" & vbCrLf & "                                                    ")
        newControl.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td title=""")
        ' Slot 1 lands inside the title attribute that static 1 opens. This string closes that
        ' attribute after a trailing space and opens the span that slot 2 fills.
        newControl.SetStaticString(2, " "">" & vbCrLf & "                                                    <span class=""spnPatientName"">")
        newControl.SetStaticString(3, " </span>" & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 5%;"">" & vbCrLf & "                                                    ")
        newControl.SetStaticString(4, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        newControl.SetStaticString(5, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""text-align: right;"">" & vbCrLf & "                                                    ")
        AddHandler newControl.DataBinding, AddressOf Me.__DataBind__control269
        Return newControl
    End Function

    Public Sub __DataBind__control269(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' STD_DATE is turned into text, parsed back with CDate under the current culture, and then
        ' written with the invariant culture. The result is always a two-digit day, a two-digit
        ' month and a four-digit year, separated by slashes. A DBNull date becomes an empty
        ' string, which CDate cannot parse, so binding throws.
        target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("STD_DATE").ToString).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
        ' The trimmed description goes into the cell's title attribute, so the full text appears
        ' on hover.
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("ITC_DESC").ToString.Trim(), System.Globalization.CultureInfo.CurrentCulture))
        ' The same trimmed description becomes the visible span text, so slots 1 and 2 always hold
        ' identical values.
        target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("ITC_DESC").ToString.Trim(), System.Globalization.CultureInfo.CurrentCulture))
        ' The batch number is shown only when MCC_BATCHRQD equals "Y". For any other value the
        ' cell gets a single space in place of the batch.
        target.SetDataBoundString(3, System.Convert.ToString(If(Container.DataItem("MCC_BATCHRQD") = "Y", Container.DataItem("ITC_BATCHNO"), " "), System.Globalization.CultureInfo.CurrentCulture))
        ' Any ITC_TYPE other than "E" is labelled Short, so an unexpected code appears as Short
        ' rather than raising an error.
        target.SetDataBoundString(4, System.Convert.ToString(If(Container.DataItem("ITC_TYPE") = "E", "Excess", "Short"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Label for the adjusted quantity. It sits between the middle literal and the literal that
    ''' opens the rate cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control270() As System.Web.UI.WebControls.Label
        Dim newControl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        newControl.TemplateControl = Me
        ' ApplyStyleSheetSkin applies the page's stylesheet-theme skin for Label, if one is
        ' defined, before the control gets its ID and data.
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "lblQty"
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control270
        Return newControl
    End Function

    ''' <summary>
    ''' Formats ITN_QTY with the number of decimal places that hidQtyRound holds at bind time.
    ''' </summary>
    Public Sub __DataBinding__control270(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.WebControls.Label = CType(sender, System.Web.UI.WebControls.Label)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DBNull gives a bare 0 without decimals. Any other value gets CInt(hidQtyRound) decimals
        ' and no digit grouping, because of TriState.False. With hidQtyRound "2", 1234.5 becomes
        ' 1234.50, not 1,234.50. hidQtyRound must hold an integer when the repeater binds; an
        ' empty or non-numeric value makes CInt throw.
        target.Text = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_QTY")), 0, FormatNumber(CDbl(Container.DataItem("ITN_QTY")), CInt(hidQtyRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control271() As System.Web.UI.WebControls.Label
        Dim newControl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        newControl.TemplateControl = Me
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "lblPRate"
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control271
        Return newControl
    End Function

    ''' <summary>
    ''' Follows the same pattern as lblQty, but reads ITN_PRATE and takes the decimal count from
    ''' hidRateRound.
    ''' </summary>
    Public Sub __DataBinding__control271(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.WebControls.Label = CType(sender, System.Web.UI.WebControls.Label)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' With hidRateRound "2", a rate of 12.3456 rounds to 12.35, and a DBNull rate shows a bare
        ' 0. hidRateRound must also parse as an integer when binding runs.
        target.Text = System.Convert.ToString(If(IsDBNull(Container.DataItem("ITN_PRATE")), 0, FormatNumber(CDbl(Container.DataItem("ITN_PRATE")), CInt(hidRateRound.Value.Trim()), TriState.UseDefault, TriState.UseDefault, TriState.False)), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the literal for the last cells of a history row: store description, user name, the
    ''' two status badges and the opening of the cancel-button div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control272() As System.Web.UI.DataBoundLiteralControl
        ' Bounds 0 and 1 are plain text from STC_DESC and USC_NAME. Bounds 2 to 4 are inline style
        ' values, placed inside the single-quoted style attributes that statics 2 to 4 open and
        ' statics 3 to 5 close.
        Dim newControl As System.Web.UI.DataBoundLiteralControl = New System.Web.UI.DataBoundLiteralControl(6, 5)
        newControl.TemplateControl = Me
        newControl.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""padding-left: 3%;"">" & vbCrLf & "                                                    ")
        newControl.SetStaticString(1, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    ")
        newControl.SetStaticString(2, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    <div id=""DivCancel"" title=""Cancelled"" class=""cancel Legend LGShadow"" style='")
        newControl.SetStaticString(3, "'>" & vbCrLf & "                                                        CN" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                    <div id=""DivVerification"" title=""Verified"" class=""verified Legend LGShadow"" style='")
        newControl.SetStaticString(4, "'>" & vbCrLf & "                                                        VR" & vbCrLf & "                                                    </div>" & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td>" & vbCrLf & "                                                    <div id=""DivCancelled"" title=""Cancel"" style='")
        ' The div opened here stays open. imgView is added right after this literal, and the item
        ' template's final literal closes the div.
        newControl.SetStaticString(5, "'>" & vbCrLf & "                                                        ")
        AddHandler newControl.DataBinding, AddressOf Me.__DataBind__control272
        Return newControl
    End Function

    Public Sub __DataBind__control272(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DBNull columns become empty text here, so a missing store description or user name
        ' leaves the cell blank.
        target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("STC_DESC"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("USC_NAME"), System.Globalization.CultureInfo.CurrentCulture))
        ' The CN badge is always rendered, and only its display style changes. STC_CANCEL "Y"
        ' shows it; any other value hides it.
        target.SetDataBoundString(2, System.Convert.ToString(IIf(Container.DataItem("STC_CANCEL") = "Y", "display:block;cursor: pointer", "display:none;cursor: pointer"), System.Globalization.CultureInfo.CurrentCulture))
        ' The VR badge follows the same rule, using the verified column. When both flags are "Y",
        ' both badges show at once.
        target.SetDataBoundString(3, System.Convert.ToString(IIf(Container.DataItem("verified") = "Y", "display:block;cursor: pointer", "display:none;cursor: pointer"), System.Globalization.CultureInfo.CurrentCulture))
        ' The cancel-button div is hidden once the row is either cancelled or verified, and gets
        ' an empty style otherwise. With STC_CANCEL "N" and verified "N" the div stays visible; if
        ' either is "Y" it gets display:none. Or, unlike OrElse, evaluates both comparisons every
        ' time.
        target.SetDataBoundString(4, System.Convert.ToString(IIf(Container.DataItem("STC_CANCEL") = "Y" Or Container.DataItem("verified") = "Y", "display:none;", ""), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Image button for each row. A click sends the row's ST_SLNO back under the command name
    ''' Delete.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control273() As System.Web.UI.WebControls.ImageButton
        Dim newControl As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        newControl.TemplateControl = Me
        newControl.ApplyStyleSheetSkin(Me)
        newControl.ID = "imgView"
        newControl.ImageUrl = "../Img/Clear.png"
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("Class", "NewButton")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 1px;")
        ' An ImageButton's command event bubbles up to the Repeater, which raises ItemCommand
        ' carrying this CommandName. Page code that handles ItemCommand can tell this action apart
        ' by the name "Delete".
        newControl.CommandName = "Delete"
        newControl.ToolTip = "Cancel"
        AddHandler newControl.DataBinding, AddressOf Me.__DataBinding__control273
        Return newControl
    End Function

    Public Sub __DataBinding__control273(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        Dim Container As System.Web.UI.WebControls.RepeaterItem = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CommandArgument is set at bind time to the row's ST_SLNO, so the ItemCommand raised by a
        ' click identifies which row was chosen. A DBNull serial number gives an empty argument.
        target.CommandArgument = System.Convert.ToString(Container.DataItem("ST_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Static span with the label From, placed in front of the from-date field. It has no data
    ''' binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSpan1() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Span1 = newControl
        newControl.ID = "Span1"
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "UserName")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; padding-right: 25px;")
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("From"))
        Return newControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtFrmDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        ' Assigning the page field here lets page code read txtFrmDate.Value once the tree has
        ' been built.
        txtFrmDate = newControl
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 8.5%;")
        ' The id string passed to NewCal1 is written out literally, so it must match this input's
        ' rendered id. Changing the ID means changing this argument as well.
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal1('txtFrmDate', 'ddmmyyyy')")
        newControl.ID = "txtFrmDate"
        ' readonly stops the user from typing, so the date comes from the calendar. The browser
        ' still posts a readonly field's value with the form.
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        Return newControl
    End Function

    ''' <summary>
    ''' Static span with the label To, styled the same way as Span1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSpan2() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("span")
        Span2 = newControl
        newControl.ID = "Span2"
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "UserName")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "cursor: default; margin-left: 10px; padding-right: 25px;")
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("To"))
        Return newControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtToDate() As System.Web.UI.HtmlControls.HtmlInputText
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputText = New System.Web.UI.HtmlControls.HtmlInputText()
        txtToDate = newControl
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 8.5%;")
        ' The same rule applies as for the from-date field: the literal txtToDate argument must
        ' stay equal to this control's rendered id.
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal1('txtToDate', 'ddmmyyyy')")
        newControl.ID = "txtToDate"
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "")
        Return newControl
    End Function

    ''' <summary>
    ''' Show button of the history search. It is type="button", and this builder attaches no
    ''' ServerClick handler and no trigger, so a click does only what other code attaches to it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSearchHistory() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim newButton As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btnSearchHistory = newButton
        newButton.ID = "btnSearchHistory"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        ' tabindex 3 fixes its place in the keyboard tab order relative to other elements that set
        ' a tabindex.
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "3")
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        newButton.Value = "Show"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 1px; margin-left: 5px; height: 30px; width: 100px;")
        Return newButton
    End Function

    ''' <summary>
    ''' Close image inside divCloseRemarks, at the top of divDisplayUnitEntry. An ImageButton
    ''' renders as an image input, which submits the form. Because it sits inside UpdatePanel1's
    ''' content, that submit is an async postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnCloseRemarks() As System.Web.UI.WebControls.ImageButton
        Dim newButton As System.Web.UI.WebControls.ImageButton = New System.Web.UI.WebControls.ImageButton()
        btnCloseRemarks = newButton
        newButton.ApplyStyleSheetSkin(Me)
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "border:none !important;margin-top:2px;margin-left:2px")
        newButton.ID = "btnCloseRemarks"
        newButton.ImageUrl = "../Img/whiteclose.png"
        Return newButton
    End Function

    ''' <summary>
    ''' Container for the RptNilStock repeater, which is built by its own builder in this page
    ''' class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivNilStockBatches() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divNilStockBatches = newControl
        newControl.TemplateControl = Me
        ' display:none hides the div in the browser. Unlike Visible = False, the div and its
        ' repeater rows are still rendered, so client script can show them without a postback.
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 99%; margin-top: 0.2%; color: #000; max-height: 415px; padding: 5px;   background-color:white; overflow-y: auto;display: none;")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        newControl.ID = "divNilStockBatches"
        Dim nilStockRepeater As System.Web.UI.WebControls.Repeater
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        nilStockRepeater = __BuildControlRptNilStock()
        parser.AddParsedSubObject(nilStockRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return newControl
    End Function

    ''' <summary>
    ''' Dummy button rendered with display:none, so the user cannot click it. No ServerClick handler
    ''' is attached in this builder.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnDrawTable() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim newButton As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btnDrawTable = newButton
        newButton.TemplateControl = Me
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        newButton.ID = "btnDrawTable"
        newButton.Value = "Btndummy"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return newButton
    End Function

    ''' <summary>
    ''' An empty, hidden container with the same border class as divNilStockBatches. It holds only
    ''' whitespace until something fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivNilStock() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divNilStock = newControl
        newControl.TemplateControl = Me
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 99%; margin-top: 0.2%; color: #000; max-height: 415px; padding: 5px; overflow-y: auto; display: none;")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder")
        newControl.ID = "divNilStock"
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return newControl
    End Function

    ''' <summary>
    ''' Flag field whose starting value is "N".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnReopenAdjDialog() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim newControl As System.Web.UI.HtmlControls.HtmlInputHidden = New System.Web.UI.HtmlControls.HtmlInputHidden()
        hdnReopenAdjDialog = newControl
        newControl.TemplateControl = Me
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        newControl.ID = "hdnReopenAdjDialog"
        ' "N" is only the value on first render. On a postback, the posted value replaces it when
        ' the control loads post data, so the server reads whatever script last wrote into it.
        newControl.Value = "N"
        Return newControl
    End Function

    ''' <summary>
    ''' Background overlay div.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivBackground() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divBackground = newControl
        newControl.TemplateControl = Me
        ' It is hidden twice. Visible = False keeps it out of the markup entirely, and
        ' display:none keeps it invisible even after the server turns Visible on. Showing it needs
        ' both a server-side change and a client-side style change.
        newControl.Visible = False
        newControl.ID = "divBackground"
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "display:none;")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "BGDiv")
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Return newControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control264(ByVal __ctrl As System.Web.UI.Control)
        ' Builds one history row. The order of the AddParsedSubObject calls is the order of the
        ' row's HTML. The data-bound literals get their text when the row is data bound.
        Dim openingLiteral As System.Web.UI.DataBoundLiteralControl = __BuildControl__control265()
        Dim hdnItemCode, hdnItemDocNo, hdnItemDocType As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim middleLiteral As System.Web.UI.DataBoundLiteralControl
        Dim lblQty, lblPRate As System.Web.UI.WebControls.Label
        Dim closingLiteral As System.Web.UI.DataBoundLiteralControl
        Dim imgView As System.Web.UI.WebControls.ImageButton
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(openingLiteral)
        ' The three hidden fields sit inside the repeater item, so their client IDs are made
        ' unique for each row.
        hdnItemCode = __BuildControl__control266()
        parser.AddParsedSubObject(hdnItemCode)
        ' The whitespace literals between the hidden fields only keep the HTML indentation. Each
        ' one is a separate LiteralControl child of the item.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        hdnItemDocNo = __BuildControl__control267()
        parser.AddParsedSubObject(hdnItemDocNo)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    "))
        hdnItemDocType = __BuildControl__control268()
        parser.AddParsedSubObject(hdnItemDocType)
        middleLiteral = __BuildControl__control269()
        parser.AddParsedSubObject(middleLiteral)
        lblQty = __BuildControl__control270()
        parser.AddParsedSubObject(lblQty)
        ' This literal closes the quantity cell that middleLiteral's last static string opened,
        ' and opens the right-aligned cell for lblPRate.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""text-align: right;"">" & vbCrLf & "                                                    "))
        lblPRate = __BuildControl__control271()
        parser.AddParsedSubObject(lblPRate)
        closingLiteral = __BuildControl__control272()
        parser.AddParsedSubObject(closingLiteral)
        ' The per-row image button is added last, just before the closing div, td and tr of the
        ' row.
        imgView = __BuildControl__control273()
        parser.AddParsedSubObject(imgView)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                    </div>" & vbCrLf & vbCrLf & "                                                </td>" & vbCrLf & "                                            </tr>" & vbCrLf & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Footer template of the history repeater, built once after all items. If the repeater is
    ''' bound to a source with no rows, the header and footer still render and produce an empty
    ''' table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control274(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Only closes the table. This template adds no server controls.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </tbody>" & vbCrLf & "                        </table>" & vbCrLf & "                                             " & vbCrLf & vbCrLf & "                            " & vbCrLf & "                                        "))
    End Sub

    ''' <summary>
    ''' Builds the history repeater with its three templates. Rows appear only after page code sets
    ''' a data source and calls DataBind.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlrptStockAdjustmentHistory() As System.Web.UI.WebControls.Repeater
        Dim newControl As System.Web.UI.WebControls.Repeater = New System.Web.UI.WebControls.Repeater()
        ' The field is assigned before the templates, so page code can refer to
        ' rptStockAdjustmentHistory as soon as this builder has run.
        rptStockAdjustmentHistory = newControl
        ' Each template builder runs when the repeater creates that part. The item template runs
        ' once for each bound row.
        newControl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control263))
        newControl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control264))
        ' The footer closes the tbody and table that the rows are written into. The item template
        ' writes only the row content and its closing tr.
        newControl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control274))
        ' Setting the ID after the templates has no effect on them, because templates are
        ' instantiated later, when the repeater creates its child controls.
        newControl.ID = "rptStockAdjustmentHistory"
        Return newControl
    End Function

    ''' <summary>
    ''' Scrollable wrapper around the history repeater.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivcontent() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divcontent = newControl
        newControl.ID = "divcontent"
        Dim historyRepeater As System.Web.UI.WebControls.Repeater
        Dim parser As System.Web.UI.IParserAccessor = newControl
        ' The history area has a fixed height. Rows beyond 389px are scrolled to.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                <div style=""height: 389px; overflow:auto; width: 100%; margin-top: 20px;"">" & vbCrLf & "                                    "))
        ' The repeater sits between the literal that opens the wrapper and the resource literal
        ' that closes it.
        historyRepeater = __BuildControlrptStockAdjustmentHistory()
        parser.AddParsedSubObject(historyRepeater)
        ' The markup after the repeater comes from the page resource at this offset and length,
        ' and closes what the literal above opens.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12996, 1441, True))
        Return newControl
    End Function

    ''' <summary>
    ''' Message box reading No data found.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivNoContent() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divNoContent = newControl
        newControl.ID = "divNoContent"
        ' Visible = False on the server means the div is not sent to the browser at all. Client
        ' script cannot show it; the server has to turn it on during a postback.
        newControl.Visible = False
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 54%; height: 32px; margin-top: 11%; text-align: center; font-size: 1.5em; text-transform: uppercase; border: 2px solid rgb(250, 250, 250); padding: 10px; background-color: rgb(105, 101, 101); color: rgb(246, 247, 240); margin-left: 20%; border-radius: 32px;")
        Dim parser As System.Web.UI.IParserAccessor = newControl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    No data found" & vbCrLf & "                "))
        Return newControl
    End Function

    ''' <summary>
    ''' Holds the search bar, the history list and the no-data message, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltrRepeater() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        trRepeater = newControl
        newControl.ID = "trRepeater"
        Dim fromSpan As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim fromDateText As System.Web.UI.HtmlControls.HtmlInputText
        Dim toSpan As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim toDateText As System.Web.UI.HtmlControls.HtmlInputText
        Dim searchButton As System.Web.UI.HtmlControls.HtmlInputButton
        Dim contentDiv, noContentDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = newControl
        ' DivSerach is plain markup, not a server control, so server code cannot reach it. The
        ' spelling of the id stays as written.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            <div id=""DivSerach"" style=""margin-left: 23%;"">" & vbCrLf & "                                "))
        ' The From label, from-date field, To label, to-date field and Show button are added in
        ' this sequence, which is their left-to-right order in the rendered search bar.
        fromSpan = __BuildControlSpan1()
        parser.AddParsedSubObject(fromSpan)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        fromDateText = __BuildControltxtFrmDate()
        parser.AddParsedSubObject(fromDateText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        toSpan = __BuildControlSpan2()
        parser.AddParsedSubObject(toSpan)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        toDateText = __BuildControltxtToDate()
        parser.AddParsedSubObject(toDateText)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
        searchButton = __BuildControlbtnSearchHistory()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            "))
        ' divcontent and divNoContent are siblings. divNoContent starts out not rendered, so it
        ' appears only when page code sets its Visible to True.
        contentDiv = __BuildControldivcontent()
        parser.AddParsedSubObject(contentDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                "))
        noContentDiv = __BuildControldivNoContent()
        parser.AddParsedSubObject(noContentDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Return newControl
    End Function

    ''' <summary>
    ''' Dialog that wraps the whole history section.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivDisplayUnitEntry() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim newControl As System.Web.UI.HtmlControls.HtmlGenericControl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        divDisplayUnitEntry = newControl
        ' TemplateControl is set so that anything inside this div that resolves paths or resources
        ' does so against this page.
        newControl.TemplateControl = Me
        newControl.ID = "divDisplayUnitEntry"
        ' Hidden the same way, which leaves out the whole history section with it: the search box,
        ' date fields, the repeater and the no-data message. The dialog can only appear after a
        ' postback that makes it visible.
        newControl.Visible = False
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGBorder EntryDiv")
        CType(newControl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: black; width: 93%; height: 80%; min-height: 107px;top:9%;margin-top:0px !important;margin-left:3.3% !important")
        Dim closeRemarksButton As System.Web.UI.WebControls.ImageButton
        Dim repeaterDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = newControl
        ' divCloseRemarks is plain markup. Only btnCloseRemarks inside it is a server control.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <div id=""divCloseRemarks"" class=""divCloseRemarksDisp"">" & vbCrLf & "                            "))
        closeRemarksButton = __BuildControlbtnCloseRemarks()
        parser.AddParsedSubObject(closeRemarksButton)
        ' The resource slices run one after another in markup order. This one starts at 14437,
        ' which is 12996 + 1441, the end of the slice that closes divcontent. That slice in turn
        ' starts at 10289 + 2707, the end of the header's slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14437, 307, True))
        repeaterDiv = __BuildControltrRepeater()
        parser.AddParsedSubObject(repeaterDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " "))
        Return newControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As System.Web.UI.Control)
        ' Builds the content of UpdatePanel1. Every hidden field here is inside the panel, so each
        ' async postback re-renders it with the server's current value. The hidden fields built in
        ' form1 (outlet code, action state, item listing) are outside the panel and are not
        ' refreshed by those postbacks.
        Dim tempItemCode, txSaleTaxPer As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim refreshButton As System.Web.UI.HtmlControls.HtmlInputButton
        Dim adjustItemRepeater As System.Web.UI.WebControls.Repeater
        Dim batchDetailsDiv, nilStockBatchesDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim drawTableButton As System.Web.UI.HtmlControls.HtmlInputButton
        Dim nilStockDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim reopenAdjDialog As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim backgroundDiv, displayUnitEntryDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim tempBreakableQty, tempBreakable, tempMRP, tempPRate, txCode, newTaxCode, taxDesc, modeField As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        ' The ten hidden fields are added first, in this order, before the refresh button, the
        ' item repeater and the batch areas.
        tempItemCode = __BuildControlhdnTempItemCode()
        parser.AddParsedSubObject(tempItemCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        tempBreakableQty = __BuildControlhdnTempBreakableQty()
        parser.AddParsedSubObject(tempBreakableQty)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        tempBreakable = __BuildControlhdnTempBreakable()
        parser.AddParsedSubObject(tempBreakable)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        tempMRP = __BuildControlhdnTempMRP()
        parser.AddParsedSubObject(tempMRP)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        tempPRate = __BuildControlhdnTempPRate()
        parser.AddParsedSubObject(tempPRate)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                         "))
        txCode = __BuildControlhdntxcode()
        parser.AddParsedSubObject(txCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        newTaxCode = __BuildControlhidnewtaxcode()
        parser.AddParsedSubObject(newTaxCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        taxDesc = __BuildControlhdntaxdesc()
        parser.AddParsedSubObject(taxDesc)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        modeField = __BuildControlhdnmode()
        parser.AddParsedSubObject(modeField)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        txSaleTaxPer = __BuildControlhdnTxSaleTaxPer()
        parser.AddParsedSubObject(txSaleTaxPer)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                         "))
        ' The refresh button sits inside the panel's content. If it posts back, that makes the
        ' postback an async one by default.
        refreshButton = __BuildControlbtnrefresh()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
        ' The adjustment item repeater comes after the refresh button and before the batch-details
        ' and nil-stock areas.
        adjustItemRepeater = __BuildControlRptrAdjustItem()
        parser.AddParsedSubObject(adjustItemRepeater)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        "))
        batchDetailsDiv = __BuildControldivBatchDetails()
        parser.AddParsedSubObject(batchDetailsDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        "))
        nilStockBatchesDiv = __BuildControldivNilStockBatches()
        parser.AddParsedSubObject(nilStockBatchesDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                        "))
        drawTableButton = __BuildControlbtnDrawTable()
        parser.AddParsedSubObject(drawTableButton)
        ' divErrorMessage is plain markup inside the panel, so whatever script puts into it is
        ' replaced each time the panel updates.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        <div id=""divErrorMessage"" style="""">" & vbCrLf & "                        </div>" & vbCrLf & vbCrLf & "                        "))
        nilStockDiv = __BuildControldivNilStock()
        parser.AddParsedSubObject(nilStockDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                           "))
        reopenAdjDialog = __BuildControlhdnReopenAdjDialog()
        parser.AddParsedSubObject(reopenAdjDialog)
        ' The reopen flag is inside the panel as well, so its value comes back from the server
        ' with every partial update.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                   " & vbCrLf & "   " & vbCrLf & "                        " & vbCrLf & "                           "))
        ' divBackground is added before divDisplayUnitEntry, so the overlay comes ahead of the
        ' dialog in the markup.
        backgroundDiv = __BuildControldivBackground()
        parser.AddParsedSubObject(backgroundDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                    "))
        ' The dialog is the panel's last child. Because it is inside the panel, turning its
        ' Visible on during an async postback sends it to the browser in the partial update.
        displayUnitEntryDiv = __BuildControldivDisplayUnitEntry()
        parser.AddParsedSubObject(displayUnitEntryDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "          " & vbCrLf & "                    "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control276() As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        ' Must equal the ID set on the View button. Without this trigger, its ServerClick would
        ' cause a full postback instead of refreshing only UpdatePanel1.
        trigger.ControlID = "btnViewHistory"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control277() As System.Web.UI.AsyncPostBackTrigger
        Dim trigger As System.Web.UI.AsyncPostBackTrigger = New System.Web.UI.AsyncPostBackTrigger()
        ' Must equal the ID set on the Save button. Renaming either one breaks the partial update.
        ' The Close button has no trigger, so any postback from it is a full one.
        trigger.ControlID = "btSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control275(ByVal __ctrl As System.Web.UI.UpdatePanelTriggerCollection)
        ' Both triggers go into the panel's Triggers collection. Each one matches its own control
        ' by ID, so their order does not matter.
        Dim viewHistoryTrigger As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control276()
        __ctrl.Add(viewHistoryTrigger)
        Dim saveTrigger As System.Web.UI.AsyncPostBackTrigger = __BuildControl__control277()
        __ctrl.Add(saveTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        Dim newPanel As System.Web.UI.UpdatePanel = New System.Web.UI.UpdatePanel()
        UpdatePanel1 = newPanel
        ' The content template is instantiated when the panel builds its children, not here. Until
        ' then, the controls from __BuildControl__control13 do not exist.
        newPanel.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control13))
        newPanel.ID = "UpdatePanel1"
        ' Triggers are attached while the panel is being built, before the page is processed. Both
        ' buttons are created later in form1, outside the panel, so the triggers find them only by
        ' ID at run time.
        __BuildControl__control275(newPanel.Triggers)
        Return newPanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnViewHistory() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim newButton As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        btnViewHistory = newButton
        ' type="button" stops the browser from submitting the form on click. A postback happens
        ' only through script rendered for the click.
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        newButton.ID = "btnViewHistory"
        ' Value is the visible caption. Its Alt+V hint matches the accesskey set below.
        newButton.Value = " View [Alt+V] "
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px;")
        ' Only the View button gets an accesskey here. The Alt hints in the Save and Close labels
        ' are label text; this builder sets no accesskey for them.
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("accesskey", "V")
        Return newButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim newButton As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        ' Save button. If page code handles its ServerClick, the second trigger on UpdatePanel1
        ' turns the click into an async postback.
        btSave = newButton
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        newButton.ID = "btSave"
        newButton.Value = " Save[Alt+S]"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px;")
        Return newButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseButton() As System.Web.UI.HtmlControls.HtmlInputButton
        Dim newButton As System.Web.UI.HtmlControls.HtmlInputButton = New System.Web.UI.HtmlControls.HtmlInputButton()
        CloseButton = newButton
        ' Close is the only one of the three buttons whose Name is set explicitly.
        newButton.Name = "CloseButton"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
        newButton.ID = "CloseButton"
        newButton.Value = "Close[Alt+O]"
        CType(newButton, System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 5px; height: 30px; width: 100px;")
        Return newButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim newForm As System.Web.UI.HtmlControls.HtmlForm = New System.Web.UI.HtmlControls.HtmlForm()
        form1 = newForm
        newForm.ID = "form1"
        Dim scriptManager As System.Web.UI.ScriptManager
        Dim updatePanel As System.Web.UI.UpdatePanel
        Dim viewHistoryButton, saveButton, closeButtonControl As System.Web.UI.HtmlControls.HtmlInputButton
        Dim rightCloseButtonDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim loadMessage As System.Web.UI.UpdateProgress
        Dim outletCode, actionState, itemListing As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim itemDateDiv, hospDiv, userDiv As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As System.Web.UI.IParserAccessor = newForm
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
        ' The ScriptManager is added first in the form. The UpdatePanel and UpdateProgress added
        ' after it depend on it.
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""divLoadStatus"" class=""divLoadStatus"" style=""display: none"">" & vbCrLf & "        </div>" & vbCrLf & "        "))
        rightCloseButtonDiv = __BuildControlDivRightCloseButton()
        parser.AddParsedSubObject(rightCloseButtonDiv)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        loadMessage = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        ' The static markup between the load message and the hidden fields comes from the page
        ' resource. The same applies to the other resource-based literals in this form.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14744, 506, True))
        ' The outlet code, action state and item listing fields sit outside UpdatePanel1. Their
        ' values are still posted with each async postback, because the whole form is sent.
        outletCode = __BuildControlhdnOutletCode()
        parser.AddParsedSubObject(outletCode)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        actionState = __BuildControlhdnActionState()
        parser.AddParsedSubObject(actionState)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                   "))
        itemListing = __BuildControlhdnItemListing()
        parser.AddParsedSubObject(itemListing)
        ' 15250 is 14744 + 506, the end of the previous slice. The following slices continue the
        ' chain: 15701, 15979 and 16272.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15250, 451, True))
        ' dtxt_ItemivDate, divHosp and divUser are header containers, each placed between two
        ' resource slices.
        itemDateDiv = __BuildControldtxt_ItemivDate()
        parser.AddParsedSubObject(itemDateDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15701, 278, True))
        hospDiv = __BuildControldivHosp()
        parser.AddParsedSubObject(hospDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15979, 293, True))
        userDiv = __BuildControldivUser()
        parser.AddParsedSubObject(userDiv)
        ' This literal closes the header table and its wrapper div, then opens divDetl, which
        ' holds the update panel and the button row.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                      </td>" & vbCrLf & "                   </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "            <div id=""divDetl"" style=""width:100%;box-sizing:border-box"" class=""LGBorder LGShadow"">" & vbCrLf & "                "))
        ' The panel is added between the header table and the button row. The buttons that follow
        ' are outside it and reach it only through the triggers.
        updatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        ' This slice ends at 16272 + 346 = 16618, which is exactly where the render method's first
        ' UTF-8 block begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16272, 346, True))
        ' The three buttons are added in the order View, Save, Close, which is their left-to-right
        ' order.
        viewHistoryButton = __BuildControlbtnViewHistory()
        parser.AddParsedSubObject(viewHistoryButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        saveButton = __BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        closeButtonControl = __BuildControlCloseButton()
        parser.AddParsedSubObject(closeButtonControl)
        ' Closes the button table and divDetl, which was opened before the panel.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                    </table>" & vbCrLf & "            </div>" & vbCrLf & "         " & vbCrLf & "    "))
        Return newForm
    End Function

    ''' <summary>
    ''' Builds the whole control tree: head first, then the form, and then the custom render method
    ''' is installed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_multipleitemstockadjustment_aspx)
        ' Event validation is switched off before any control exists, so it covers every postback
        ' to this page, including the async ones from UpdatePanel1.
        __ctrl.EnableEventValidation = False
        ' Culture is set before the tree is built, so any culture-sensitive formatting done while
        ' the controls are created uses the request's culture.
        InitializeCulture()
        ' The head is built and added before the form, which is what lets __Render__control1 reach
        ' it as Controls(0).
        Dim pageHead As System.Web.UI.HtmlControls.HtmlHead = __BuildControlHead1()
        Dim pageForm As System.Web.UI.HtmlControls.HtmlForm
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(pageHead)
        pageForm = __BuildControlform1()
        parser.AddParsedSubObject(pageForm)
        ' Once a render method delegate is set, the page renders its children by calling
        ' __Render__control1 instead of rendering each child in turn.
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control1))
    End Sub

    ''' <summary>
    ''' Renders the page around its two top-level children. Controls(0) is the head and Controls(1)
    ''' is the form, in the order __BuildControlTree adds them. Adding another top-level control
    ''' before the form would shift these indexes.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        ' The doctype and the opening html tag come from this method, not from any control.
        __w.Write(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        parameterContainer.Controls(0).RenderControl(__w)
        ' Reads the markup between the head and the session value from the resource as UTF-8, at
        ' this offset and length.
        Me.WriteUTF8ResourceString(__w, 16618, 14169, True)
        ' The session value is written straight into the markup between the head and the form. If
        ' the key is missing, Write receives Nothing and writes no text.
        __w.Write(Session("StoreCounter"))
        ' 16618 + 14169 = 30787, so this block continues exactly where the previous one stopped.
        ' The session value is inserted at that split point in the resource text.
        Me.WriteUTF8ResourceString(__w, 30787, 16091, True)
        ' The form is rendered last, so all of its controls appear after the session value in the
        ' output.
        parameterContainer.Controls(1).RenderControl(__w)
        ' These closing tags pair with markup written earlier in this method, so the head and form
        ' must stay between them.
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must run before the tree is built. Every CreateResourceBasedLiteralControl call
        ' reads its markup from this resource by offset and length, and would have nothing to read
        ' if the order were swapped.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Runs last, after the tree is built. Form, query string and cookie values are checked
        ' when they are first read after this call, not before.
        Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value for this page type. View state produced under a different type hash is not
        ' accepted for this page.
        Return 1369611112
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Only forwards the request to the base page handler.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace

Namespace __ASP
''' <summary>
''' Creates the page directly through a shared method, without reflection.
''' </summary>
Friend Class FastObjectFactory_app_web_multipleitemstockadjustment_aspx_90240c59

    ''' <summary>
    ''' Private, so no instance of this factory is ever created; only the shared method is used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns a new page instance on every call. Nothing is cached between requests apart from the
    ''' page's Shared fields.
    ''' </summary>
    Public Shared Function Create_ASP_pharmacystore_multipleitemstockadjustment_aspx() As Object
        Return New Global.ASP.pharmacystore_multipleitemstockadjustment_aspx()
    End Function

End Class
End Namespace
