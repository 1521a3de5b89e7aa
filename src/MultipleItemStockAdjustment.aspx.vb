Imports System.Web
Imports System.IO
Imports System.Web.HttpServerUtility
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Store_MultipleItemStockAdjustment
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Lets a store user build a stock adjustment for several items, each with its own batches,
    ''' save it in one call, and cancel saved adjustments from a history list. An item is chosen in
    ''' the footer of RptrAdjustItem, and AddBatch opens the batch dialog rptBatchdetails, whose
    ''' commands add, edit and delete batch rows. btnAddBatchDetails then moves the kept rows into
    ''' the item and clicks the item footer's AddRow on the client. Repeater data sources are not
    ''' kept between postbacks, so every handler first rebuilds DataTables from the posted controls
    ''' and then rebinds. Hidden fields such as hdnmode, hdnTempItemCode, hidAdjFootSlNo and the
    ''' hdnBatch group carry the edit state and batch defaults from one postback to the next. btSave
    ''' turns every nested batch row into a StoreStockAdjustmentDto, converting quantities and rates
    ''' with QtyAndRateTypeConvertion, and the history Delete command runs CancelStkAdjustment after
    ''' a stock check.
    ''' </summary>
    Dim _genfun As New GenFunction
    Dim _IndentBLL As New Cylaza.Mediware.CAS.Domain.IndentBLL

    ''' <summary>
    ''' Number of decimal places used for rates in QtyAndRateTypeConvertion. It is assigned in
    ''' Page_Load on every request.
    ''' </summary>
    Public InveDecimal As Integer
    ''' <summary>
    ''' Runs on every request, before any event handler of the same request. InveDecimal is an
    ''' ordinary field, so its value is gone after each request and must be read again here before a
    ''' handler reaches QtyAndRateTypeConvertion. The rest runs inside the first-load block: it sets
    ''' up the hidden settings, the header, the empty item grid, the default dates, the history and
    ''' the item listing flag once, and later postbacks do not repeat it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The session is checked before any Session value below is read.
        _genfun.CheckSession()
        Dim _PharmacyStoreBLL = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL
        ' Both tables must return a row. The Rows(0) reads here are outside any Try, so an
        ' empty result fails the page load.
        Dim dtInvSettings As Data.DataTable = _PharmacyStoreBLL.GetInventorySettingsForHospital()
        ' The cell value is converted to Integer implicitly. Unlike getHosptSetting, which falls
        ' back to 4, this line has no null check, so a null HON_INVENTORYDECIMAL makes the
        ' conversion throw and the page load fails.
        InveDecimal = dtInvSettings.Rows(0).Item("HON_INVENTORYDECIMAL")
        If Not Page.IsPostBack Then
            ' The store parameters are fetched for the StoreCounter session value, but they are
            ' read only at the end of this block, after the other setup calls, where they set
            ' hdnItemListing.
            Dim dtStkAdjParam As Data.DataTable = _PharmacyStoreBLL.GetGRNbasedParameters(Session("StoreCounter"))
            ' The three setup calls share no state with each other. getHosptSetting fills the
            ' rounding fields and ViewState("params"), LoadPageInitData fills the header, and
            ' initializeRepeater binds the empty item grid, so their order here does not matter.
            getHosptSetting()
            LoadPageInitData()
            initializeRepeater()
            ' Both dates default to today in dd/MM/yyyy, the form in which
            ' FillStockAdjustmentHistory passes them on.
            txtToDate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtFrmDate.Value = DateTime.Now.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' This call must come after the two date fields are set, because
            ' FillStockAdjustmentHistory reads txtFrmDate and txtToDate; on first load the search
            ' therefore runs with both dates set to today. It also hides divBatchDetails, so the
            ' batch dialog starts closed.
            FillStockAdjustmentHistory()
            ' A null PSC_SUPP_ITEM is stored as an empty string.
            If Not (IsDBNull(dtStkAdjParam.Rows(0).Item("PSC_SUPP_ITEM"))) Then
                hdnItemListing.Value = dtStkAdjParam.Rows(0).Item("PSC_SUPP_ITEM")
            Else
                hdnItemListing.Value = ""
            End If

        End If

    End Sub
    ''' <summary>
    ''' Rate decimals default to 4 and quantity decimals to 2 when the setting is null. When a table
    ''' has no row, the matching hidden field keeps its value from the markup.
    ''' </summary>
    Public Sub getHosptSetting()
        ' Runs the same settings query as Page_Load a second time, through a new PharmacyStoreBLL,
        ' and uses only its first row.
        Dim dtInvSettings As Data.DataTable = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetInventorySettingsForHospital()
        If dtInvSettings.Rows.Count > 0 Then
            If Not (IsDBNull(dtInvSettings.Rows(0).Item("HON_INVENTORYDECIMAL"))) Then
                ' The decimal count is kept as text in hidRateRound. The server-side rounding in
                ' QtyAndRateTypeConvertion does not use this field; it uses InveDecimal, which
                ' Page_Load reads from the same column.
                hidRateRound.Value = dtInvSettings.Rows(0).Item("HON_INVENTORYDECIMAL")
            Else
                hidRateRound.Value = 4
            End If
        End If
        ' The store parameters are fetched by the StoreCounter session value. When the store has
        ' no row, hidQtyRound keeps its markup value, but ViewState still receives the empty
        ' table.
        Dim dtStr As Data.DataTable = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))
        ' The store parameter table is kept in ViewState so it stays available on postbacks.
        ViewState("params") = dtStr
        If dtStr.Rows.Count > 0 Then
            If Not (IsDBNull(dtStr.Rows(0)("PSN_GRNQTYDECIMAL"))) Then
                ' The quantity decimal count is kept as text in hidQtyRound.
                ' QtyAndRateTypeConvertion does not round quantities at all, so server code in
                ' this page does not apply this count.
                hidQtyRound.Value = dtStr.Rows(0)("PSN_GRNQTYDECIMAL")
            Else
                hidQtyRound.Value = 2
            End If
        End If


    End Sub

    ''' <summary>
    ''' Fills the page header. Any failure, including a missing clinic row, is logged and leaves the
    ''' remaining header fields unset.
    ''' </summary>
    Public Sub LoadPageInitData()
        ' Declared outside the Try so that it exists for the whole method; the GetClinic result
        ' replaces it below.
        Dim dtClinic As New Data.DataTable
        Try
            ' This local has the same name as the page field _IndentBLL and hides it inside this
            ' method, so the clinic lookup does not go through the field.
            Dim _IndentBLL = New IndentBLL()

            ' The clinic is looked up by the HoCode session value, and only the first row of the
            ' result is used.
            dtClinic = _IndentBLL.GetClinic(Session("HoCode"))
            ' IIf evaluates both of its arguments before it chooses, so the second Rows(0) read
            ' runs in every case. Both arguments read the same cell, so this does no harm, and a
            ' DBNull description shows as an empty header.
            divHosp.InnerText = IIf(IsDBNull(dtClinic.Rows(0).Item("Mhc_Desc")), "", dtClinic.Rows(0).Item("Mhc_Desc"))

            ' StrConv with vbProperCase capitalises the first letter of each word and lowers the
            ' rest, so "STORE USER" is shown as "Store User".
            divUser.InnerText = StrConv(Session("UserName"), vbProperCase)
            ' The header date is today's date in dd/MM/yyyy, formatted through a new GenFunction
            ' instead of the page field.
            dtxt_ItemivDate.InnerText = New GenFunction().GetDateString(System.DateTime.Now, "dd/MM/yyyy")
        Catch ex As Exception
            ' A failure is logged with the method name, taken by reflection, and the request's raw
            ' URL. The other catch blocks in this page that log use the same message format.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

#Region "Stock Adjustment"

    ''' <summary>
    ''' Resets the item grid to no rows, leaving only its footer as the entry row. BatchDetails is
    ''' typed DataTable so each item row can carry its own batch table for the nested RptrAdjBatch.
    ''' </summary>
    Public Sub initializeRepeater()

        ' Every column except BatchDetails is added by name only, which makes it a String column.
        Dim dt As New Data.DataTable
        dt.Columns.Add("SlNo")
        dt.Columns.Add("Category")
        dt.Columns.Add("CatCode")
        dt.Columns.Add("Item")
        dt.Columns.Add("ItemAlias")
        dt.Columns.Add("ItemCode")
        ' DataType can be changed after Add only because the table has no rows yet.
        ' RptrAdjustItem_ItemCommand builds its grid tables with the same seven columns, so its
        ' rows bind to the same item template.
        dt.Columns.Add("BatchDetails").DataType = GetType(Data.DataTable)
        ' Binding an empty table gives no data rows and recreates the footer with empty entry
        ' fields. Every footer lookup in this page then finds its controls there.
        RptrAdjustItem.DataSource = dt
        RptrAdjustItem.DataBind()

    End Sub

    ''' <summary>
    ''' Moves the batch rows entered in the dialog into the item grid, either into the item being
    ''' edited or into the footer item.
    ''' </summary>
    Protected Sub btnAddBatchDetails_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddBatchDetails.ServerClick

        ' Holds the rows kept from the dialog. It is bound into the edited item's nested repeater
        ' or into the footer's RptrFootAdjBatch, never into both, and into neither when no row had
        ' a quantity.
        Dim dtFootbatch As New Data.DataTable
        Dim dtRowFoot As Data.DataRow
        Try
            ' Controls(Count - 1) of a repeater is its footer item, which holds the entry fields.
            ' Every footer lookup in this page depends on the repeater having a footer template.
            If rptBatchdetails.Items.Count <= 0 Then
                _genfun.RunScript(Me, "ShowError('Warning','Must add atleast one batch details ');", True)
                ' The focus goes to the batch field of the dialog's footer, where the first batch
                ' would be typed.
                CType(rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootBatch"), HtmlInputText).Focus()
                Exit Sub
            End If

            ' Columns added by name only are String columns, so the numbers Val produces below are
            ' stored as text. The set matches the batch tables that RptrAdjustItem_ItemCommand
            ' builds, except that those tables also add ST_CODE.
            dtFootbatch.Columns.Add("SLNO")
            dtFootbatch.Columns.Add("IT_CODE")
            dtFootbatch.Columns.Add("ITC_SLNO")
            dtFootbatch.Columns.Add("SU_CODE")
            dtFootbatch.Columns.Add("ITC_DOCNO")
            dtFootbatch.Columns.Add("ITD_DOCDT")
            dtFootbatch.Columns.Add("ITC_DOCTYPE")
            dtFootbatch.Columns.Add("ITN_STRIP")
            dtFootbatch.Columns.Add("ITN_PACK")
            dtFootbatch.Columns.Add("TX_CODE")
            dtFootbatch.Columns.Add("ITC_MRPTYPE")
            dtFootbatch.Columns.Add("ITC_PURTYPE")
            dtFootbatch.Columns.Add("ITN_ORIGINALMRP")
            dtFootbatch.Columns.Add("SUC_NAME")
            dtFootbatch.Columns.Add("BATCH")
            dtFootbatch.Columns.Add("ITD_EXPDATE")
            dtFootbatch.Columns.Add("ITN_QTY")
            dtFootbatch.Columns.Add("ITN_PRATE")
            dtFootbatch.Columns.Add("ITN_MRP")
            dtFootbatch.Columns.Add("PQTY")
            dtFootbatch.Columns.Add("TXC_DESC")
            dtFootbatch.Columns.Add("REMARKS")
            dtFootbatch.Columns.Add("ITC_TYPE")
            dtFootbatch.Columns.Add("ITC_NEW")
            dtFootbatch.Columns.Add("SAVED")
            dtFootbatch.Columns.Add("REMOVED")
            Dim Slno As Integer
            With rptBatchdetails
                dtFootbatch.Clear()
                For i As Integer = 0 To rptBatchdetails.Items.Count - 1

                    ' NewRow only creates a detached row. A row that fails the quantity check is
                    ' never added to the table and is simply dropped.
                    dtRowFoot = dtFootbatch.NewRow

                    'ONLY ROWS WITH A QUANTITY ARE TAKEN
                    dtRowFoot("PQTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value
                    ' Val reads the leading number and returns 0 for blank or non-numeric text, so
                    ' such rows are dropped. The rows that are kept are renumbered from 1 without
                    ' gaps.
                    If Val(dtRowFoot("PQTY")) > 0 Then
                        Slno = Slno + 1
                        dtRowFoot("SLNO") = Slno
                        ' The item, serial, supplier and tax codes are copied from the row's
                        ' hidden fields as posted, so each kept row keeps the values it was bound
                        ' with.
                        dtRowFoot("IT_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItCode"), HtmlInputHidden).Value
                        dtRowFoot("ITC_SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcSlno"), HtmlInputHidden).Value
                        dtRowFoot("SU_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSuCode"), HtmlInputHidden).Value
                        dtRowFoot("TX_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidTxCode"), HtmlInputHidden).Value

                        ' Any kept row without a supplier or tax stops the whole transfer, and
                        ' both grids stay as they were.
                        If dtRowFoot("SU_CODE") = "" Then

                            _genfun.RunScript(Me, "ShowError('Warning','Supplier Cannot be Blank');", False)
                            Exit Sub

                        End If

                        If dtRowFoot("TX_CODE") = "" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Tax Cannot be Blank');", False)
                            Exit Sub
                        End If

                        ' The document, pack, strip and unit fields pass through unchanged.
                        ' SaveData later reads them back from the nested repeater and uses the
                        ' document, serial, pack and strip as they are for batches marked O.
                        dtRowFoot("ITC_DOCNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                        dtRowFoot("ITD_DOCDT") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocDate"), HtmlInputHidden).Value
                        dtRowFoot("ITC_DOCTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocType"), HtmlInputHidden).Value
                        dtRowFoot("ITN_STRIP") = CType(rptBatchdetails.Items.Item(i).FindControl("hidStrip"), HtmlInputHidden).Value
                        dtRowFoot("ITN_PACK") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPack"), HtmlInputHidden).Value
                        dtRowFoot("ITC_MRPTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                        dtRowFoot("ITC_PURTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPurType"), HtmlInputHidden).Value

                        dtRowFoot("ITN_ORIGINALMRP") = CType(rptBatchdetails.Items.Item(i).FindControl("txtOriginalMrp"), HtmlInputText).Value
                        dtRowFoot("SUC_NAME") = CType(rptBatchdetails.Items.Item(i).FindControl("txtSupplier"), HtmlInputText).Value
                        ' The batch number comes from hdnBatch, the hidden copy, and not from a
                        ' visible field. When EditItem fills the dialog footer, it reads txtBatch
                        ' instead.
                        dtRowFoot("BATCH") = CType(rptBatchdetails.Items.Item(i).FindControl("hdnBatch"), HtmlInputHidden).Value
                        dtRowFoot("ITD_EXPDATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtExpDate"), HtmlInputText).Value
                        ' Val keeps only a leading number: "12.5" gives 12.5, "12abc" gives 12,
                        ' and blank or non-numeric text gives 0. The result is then stored as text
                        ' in the String column.
                        dtRowFoot("ITN_QTY") = Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtQty"), HtmlInputText).Value)
                        dtRowFoot("ITN_PRATE") = Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value)
                        dtRowFoot("ITN_MRP") = Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value)
                        dtRowFoot("TXC_DESC") = CType(rptBatchdetails.Items.Item(i).FindControl("txtTax"), HtmlInputText).Value
                        dtRowFoot("REMARKS") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRemarks"), HtmlInputText).Value
                        ' PQTY was stored as raw text for the check above; it is now replaced by
                        ' its Val form, so " 3 " is kept as "3".
                        dtRowFoot("PQTY") = Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value)
                        ' ITC_TYPE comes from the row's adjustment type list, while the item grid
                        ' rebuilds read hidItcType. The two agree because
                        ' rptBatchdetails_ItemDataBound selects the list from hidItcType whenever
                        ' a dialog row is bound.
                        dtRowFoot("ITC_TYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedItem.Value
                        ' ITC_NEW, SAVED and REMOVED are carried through as posted. The SAVED
                        ' mark, which hides edit and delete in the dialog, therefore stays in the
                        ' item's batch table.
                        dtRowFoot("ITC_NEW") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                        dtRowFoot("SAVED") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                        dtRowFoot("REMOVED") = CType(rptBatchdetails.Items.Item(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        dtFootbatch.Rows.Add(dtRowFoot)
                    End If
                Next
            End With

            'TO GET BATCH DETAILS ADDED USING ADD BUTTON 
            If hdnTempItemCode.Value.Trim.Length > 0 Then
                ' In edit mode the collected batches replace the nested repeater of the item being
                ' edited. If no row had a quantity, that item's batches are left as they were.
                For Each items As RepeaterItem In RptrAdjustItem.Items
                    Dim rptAdjBatch As Repeater
                    ' Trimmed item codes are compared. Exit For stops at the first match, so at
                    ' most one item's nested repeater is replaced.
                    If hdnTempItemCode.Value.Trim = CType(items.FindControl("hdnItCode"), HtmlInputHidden).Value.Trim AndAlso dtFootbatch.Rows.Count > 0 Then
                        rptAdjBatch = CType(items.FindControl("RptrAdjBatch"), Repeater)
                        rptAdjBatch.DataSource = dtFootbatch
                        rptAdjBatch.DataBind()
                        Exit For
                    End If
                Next
            Else
                ' For a new item the batches go into the footer repeater, and AddRow copies them
                ' from there into the item's row.
                If dtFootbatch.Rows.Count > 0 Then
                    Dim rptFootAdjBatch As Repeater
                    ' RptrFootAdjBatch lives in the item grid's footer. AddRow in
                    ' RptrAdjustItem_ItemCommand reads its items to build the new item's
                    ' BatchDetails and refuses a new item when it has none.
                    rptFootAdjBatch = CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("RptrFootAdjBatch"), Repeater)
                    rptFootAdjBatch.DataSource = dtFootbatch
                    rptFootAdjBatch.DataBind()
                End If
            End If
            ' The temporary fields are cleared so the next transfer goes to the footer item again.
            hdnTempBreakableQty.Value = ""
            hdnTempBreakable.Value = ""
            hdnTempItemCode.Value = ""

            divBatchDetails.Visible = False

            ' The dialog is emptied only after its rows were copied above. The copy therefore
            ' reads the posted rows before this rebind discards them.
            initializeInnerRepeater()
            ' This posts the item grid's footer AddRow, so the item is committed with these
            ' batches. It relies on the footer button rendering with the client id
            ' RptrAdjustItem_btnAdd.
            _genfun.RunScript(Me, "$('#RptrAdjustItem_btnAdd').click();", True)
        Catch ex As Exception
            ' If an exception escapes before the temporary fields are cleared, hdnTempItemCode
            ' keeps its value, and the next transfer is written again into that item's nested
            ' repeater.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Formats a value as dd/MM/yyyy. DBNull and values that are neither a Date nor a String give
    ''' an empty string. An empty string, or one that does not parse, returns Nothing; the one that
    ''' does not parse also shows a warning.
    ''' </summary>
    Protected Function DateNullCheck(ByVal ObjDate As Object) As String
        If IsDBNull(ObjDate) Then
            Return ""
        ElseIf TypeOf (ObjDate) Is Date Then
            ' A Date value is formatted to dd/MM/yyyy directly, with no parsing and no warning.
            Return _genfun.GetDateString(ObjDate, "dd/MM/yyyy")
        ElseIf TypeOf (ObjDate) Is String Then
            If ObjDate <> "" Then
                Dim tempdata As String = ObjDate
                Dim tempdate As Date
                ' The code relies on ConvertToDate returning False for text that does not fit
                ' dd/MM/yyyy, and otherwise leaving the parsed value in tempdate for the
                ' formatting below.
                If Not (_genfun.ConvertToDate(tempdata, tempdate, "dd/MM/yyyy")) Then
                    _genfun.RunScript(Me, "ShowError('Warning','Error in Expiry Date..')", False)
                Else
                    Return _genfun.GetDateString(tempdate, "dd/MM/yyyy")
                End If
            End If
        Else : Return ""
        End If
    End Function

    ''' <summary>
    ''' Empties the batch dialog. Rebinding also recreates its footer, which clears any typed
    ''' values.
    ''' </summary>
    Public Sub initializeInnerRepeater()
        ' Unlike the other batch tables in this page, this one also has ST_CODE and PSC_DESC. The
        ' table has no rows; it only gives the empty dialog its columns.
        Dim dt As New Data.DataTable
        Try

            dt.Columns.Add("SLNO")
            dt.Columns.Add("IT_CODE")
            dt.Columns.Add("ITC_SLNO")
            dt.Columns.Add("SU_CODE")
            dt.Columns.Add("ITC_DOCNO")
            dt.Columns.Add("ITD_DOCDT")
            dt.Columns.Add("ITC_DOCTYPE")
            dt.Columns.Add("ITN_STRIP")
            dt.Columns.Add("ITN_PACK")
            dt.Columns.Add("TX_CODE")
            dt.Columns.Add("ST_CODE")
            dt.Columns.Add("ITC_MRPTYPE")
            dt.Columns.Add("ITC_PURTYPE")
            dt.Columns.Add("ITN_ORIGINALMRP")
            dt.Columns.Add("SUC_NAME")
            dt.Columns.Add("BATCH")
            dt.Columns.Add("ITD_EXPDATE")
            dt.Columns.Add("ITN_QTY")
            dt.Columns.Add("ITN_PRATE")
            dt.Columns.Add("ITN_MRP")
            dt.Columns.Add("PQTY")
            dt.Columns.Add("TXC_DESC")
            dt.Columns.Add("PSC_DESC")
            dt.Columns.Add("REMARKS")
            dt.Columns.Add("ITC_TYPE")
            dt.Columns.Add("ITC_NEW")
            dt.Columns.Add("SAVED")
            dt.Columns.Add("REMOVED")

            ' With no rows, the bind leaves only the dialog's footer entry row, which every footer
            ' lookup in this page needs.
            rptBatchdetails.DataSource = dt
            rptBatchdetails.DataBind()
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Handles the batch dialog commands. Each rebuild reads the posted controls, because the table
    ''' bound earlier is not kept between postbacks.
    ''' </summary>
    Protected Sub rptBatchdetails_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptBatchdetails.ItemCommand
        ' Filled only by AddRow and DeleteRow, each of which rebuilds it from the posted dialog
        ' rows. EditItem and ClearTxt work directly on the footer controls and never fill it.
        Dim dtFootbatch As New Data.DataTable
        Dim dtRow As Data.DataRow
        Dim Saveddate As DateTime
        ' Counts rows as they are rebuilt, so a new row gets the serial number after the posted
        ' ones.
        Dim dtFooterRow As Integer = 0
        Dim i As Integer = 0
        ' Holds the trimmed expiry text only long enough to parse it into Saveddate.
        Dim strExpdate As String
        Try
            dtFootbatch.Columns.Add("SLNO")
            dtFootbatch.Columns.Add("IT_CODE")
            dtFootbatch.Columns.Add("ITC_SLNO")
            dtFootbatch.Columns.Add("SU_CODE")
            dtFootbatch.Columns.Add("ITC_DOCNO")
            dtFootbatch.Columns.Add("ITD_DOCDT")
            dtFootbatch.Columns.Add("ITC_DOCTYPE")
            dtFootbatch.Columns.Add("ITN_STRIP")
            dtFootbatch.Columns.Add("ITN_PACK")
            dtFootbatch.Columns.Add("TX_CODE")
            dtFootbatch.Columns.Add("ITC_MRPTYPE")
            dtFootbatch.Columns.Add("ITC_PURTYPE")
            dtFootbatch.Columns.Add("ITN_ORIGINALMRP")
            dtFootbatch.Columns.Add("SUC_NAME")
            dtFootbatch.Columns.Add("BATCH")
            dtFootbatch.Columns.Add("ITD_EXPDATE")
            dtFootbatch.Columns.Add("ITN_QTY")
            dtFootbatch.Columns.Add("ITN_PRATE")
            dtFootbatch.Columns.Add("ITN_MRP")
            dtFootbatch.Columns.Add("PQTY")
            dtFootbatch.Columns.Add("TXC_DESC")
            dtFootbatch.Columns.Add("REMARKS")
            dtFootbatch.Columns.Add("ITC_TYPE")
            dtFootbatch.Columns.Add("ITC_NEW")
            dtFootbatch.Columns.Add("SAVED")
            dtFootbatch.Columns.Add("REMOVED")

            ' A command name other than the four handled here does nothing beyond building the
            ' empty table.
            Select Case e.CommandName
                Case "AddRow"
                    ''this event is firing while clicking on 
                    ''add row link button on btach-details id=btnadd

                    'VALIDATION ON FOOTER CONTROL OPERATION =============================

                    With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)


                        'FOOTER ROW SUPPLIER VALIDATION  .

                        If CType(.FindControl("txtFootSupplier"), HtmlInputText).Value.Length = 0 _
                            Or CType(.FindControl("hdnSuCode"), HtmlInputHidden).Value.Length = 0 Then
                            ' The footer checks run in the order of the fields and stop at the
                            ' first failure. That failure shows one warning, focuses its field and
                            ' returns without a rebind, so the dialog keeps its posted rows. The
                            ' supplier text and its hidden code must both be set, so a supplier
                            ' name with an empty hdnSuCode is refused.
                            _genfun.RunScript(Me, "ShowError('Warning','Supplier not selected');", False)
                            CType(.FindControl("txtFootSupplier"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW BATCH VALIDATION  .
                        If CType(.FindControl("txtFootBatch"), HtmlInputText).Value.Length = 0 Then
                            ' Only an empty batch field is refused here. A batch number already
                            ' used by another row is caught later, after the posted rows have been
                            ' rebuilt.
                            _genfun.RunScript(Me, "ShowError('Warning','Enter Batch');", False)
                            CType(.FindControl("txtFootBatch"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW EXPDATE VALIDATION  .
                        If CType(.FindControl("txtFootExpDate"), HtmlInputText).Value.Trim.Length = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Expiry Date Cannot be Empty');", False)
                            CType(.FindControl("txtFootExpDate"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        If CType(.FindControl("txtFootExpDate"), HtmlInputText).Value.Trim.Length > 0 Then
                            strExpdate = CType(.FindControl("txtFootExpDate"), HtmlInputText).Value.Trim
                            ' Text that does not fit dd/MM/yyyy stops the add with its own
                            ' warning, before the date is compared with today.
                            If _genfun.ConvertToDate(strExpdate, Saveddate, "dd/MM/yyyy") = False Then
                                _genfun.RunScript(Me, "ShowError('Warning','Error in Expiry Date')", False)
                                Exit Sub
                            End If
                            ' Saveddate holds midnight of the entered day while Now carries the
                            ' time of day. An expiry of today is therefore rejected, and the
                            ' earliest accepted expiry is tomorrow.
                            If Saveddate < System.DateTime.Now Then
                                _genfun.RunScript(Me, "ShowError('Warning','Expiry Date should be greater than Sysdate')", False)
                                CType(.FindControl("txtFootExpDate"), HtmlInputText).Focus()
                                Exit Sub
                            End If
                        End If

                        'FOOTER ROW TAX LOV VALIDATION  .
                        If CType(.FindControl("txtFootTax"), HtmlInputText).Value.Length = 0 _
     Or CType(.FindControl("hdnTxCode"), HtmlInputHidden).Value.Length = 0 Then
                            ' As with the supplier, the tax text and the hidden hdnTxCode must
                            ' both be present. AddBatch prefills both from the page-level tax
                            ' fields each time the dialog opens.
                            _genfun.RunScript(Me, "ShowError('Warning','Tax Not Selected');", False)
                            CType(.FindControl("txtFootTax"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW PURCHASE RATE VALIDATION  .
                        If CType(.FindControl("txtFootRate"), HtmlInputText).Value.Trim.Length = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Purchase Rate cannot be Blank');", False)
                            CType(.FindControl("txtFootRate"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' Only exactly zero is caught: "0", "0.00" and text with no leading number
                        ' all give 0 through Val.
                        If Val(CType(.FindControl("txtFootRate"), HtmlInputText).Value) = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Purchase Rate should be greater than Zero ');", False)
                            CType(.FindControl("txtFootRate"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW ORIGINAL MRP VALIDATION  .
                        If CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value.Trim.Length = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Original MRP cannot be Blank');", False)
                            CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' This is the same zero test as for the rate. The original MRP is compared
                        ' only with the purchase rate below, never with the MRP.
                        If Val(CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value) = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Original MRP should be greater than Zero ');", False)
                            CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' Equal values pass; only an original MRP below the purchase rate is
                        ' refused. The field is then emptied so it has to be entered again.
                        If Val(CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value) < Val(CType(.FindControl("txtFootRate"), HtmlInputText).Value) Then
                            ' For example, a purchase rate of 12 with an original MRP of 10 is
                            ' refused, while 12 and 12 pass.
                            _genfun.RunScript(Me, "ShowError('Warning','Original MRP should be greater than Purchase rate');", False)
                            CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value = ""
                            CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW MRP VALIDATION  .
                        If CType(.FindControl("txtFootMRP"), HtmlInputText).Value.Trim.Length = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item MRP cannot be Blank');", False)
                            CType(.FindControl("txtFootMRP"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        If Val(CType(.FindControl("txtFootMRP"), HtmlInputText).Value) = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item MRP should be greater than Zero ');", False)
                            CType(.FindControl("txtFootMRP"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' Equal values pass here too, and the MRP field is left as typed.
                        If Val(CType(.FindControl("txtFootMRP"), HtmlInputText).Value) < Val(CType(.FindControl("txtFootRate"), HtmlInputText).Value) Then
                            ' For example, a purchase rate of 12 with an MRP of 11.5 is refused,
                            ' while an MRP of 12 passes.
                            _genfun.RunScript(Me, "ShowError('Warning','MRP should be greater than Purchase rate');", False)
                            CType(.FindControl("txtFootMRP"), HtmlInputText).Focus()
                            Exit Sub
                        End If

                        'FOOTER ROW PQTY VALIDATION  .
                        If CType(.FindControl("txtFootPQty"), HtmlInputText).Value.Trim.Length = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Qty Cannot be Blank');", False)
                            CType(.FindControl("txtFootPQty"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' The test is only against zero, so any non-zero value passes, a negative
                        ' one included.
                        If Val(CType(.FindControl("txtFootPQty"), HtmlInputText).Value) = 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Item Qty Cannot be Zero');", False)
                            CType(.FindControl("txtFootPQty"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With


                    ' Every posted row is checked again. A blank rate or MRP, or an MRP of zero,
                    ' in any row stops the add.
                    With RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0)
                        dtFootbatch.Clear()
                        ' Each posted row is rebuilt in display order and is added only after its
                        ' own checks pass. A failing row ends the whole command with no rebind.
                        For i = 0 To rptBatchdetails.Items.Count - 1
                            dtRow = dtFootbatch.NewRow
                            dtFooterRow = dtFooterRow + 1
                            dtRow("SlNo") = dtFooterRow
                            ' DataRow column lookup ignores case here, so SlNo and SLNO are the
                            ' same column. The posted hidSlno replaces the counter written on the
                            ' line above.
                            dtRow("SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSlno"), HtmlInputHidden).Value
                            dtRow("IT_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItCode"), HtmlInputHidden).Value
                            dtRow("ITC_SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcSlno"), HtmlInputHidden).Value
                            dtRow("SU_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSuCode"), HtmlInputHidden).Value
                            dtRow("ITC_DOCNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                            dtRow("ITD_DOCDT") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocDate"), HtmlInputHidden).Value
                            dtRow("ITC_DOCTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocType"), HtmlInputHidden).Value
                            dtRow("ITN_STRIP") = CType(rptBatchdetails.Items.Item(i).FindControl("hidStrip"), HtmlInputHidden).Value
                            dtRow("ITN_PACK") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPack"), HtmlInputHidden).Value
                            dtRow("TX_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidTxCode"), HtmlInputHidden).Value
                            dtRow("ITC_MRPTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                            dtRow("ITC_PURTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPurType"), HtmlInputHidden).Value
                            ' The original MRP is read from the visible txtOriginalMrp and passed
                            ' through Val, while the item grid rebuilds read it from the hidden
                            ' hidOrgMRP.
                            dtRow("ITN_ORIGINALMRP") = Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtOriginalMrp"), HtmlInputText).Value)
                            dtRow("SUC_NAME") = CType(rptBatchdetails.Items.Item(i).FindControl("txtSupplier"), HtmlInputText).Value
                            dtRow("BATCH") = CType(rptBatchdetails.Items.Item(i).FindControl("hdnBatch"), HtmlInputHidden).Value
                            dtRow("ITD_EXPDATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtExpDate"), HtmlInputText).Value
                            ' Quantity, rate, MRP and PQTY are copied here as raw text, without
                            ' Val, so the rebuilt rows show exactly what was posted.
                            dtRow("ITN_QTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtQty"), HtmlInputText).Value
                            dtRow("ITN_PRATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value
                            dtRow("ITN_MRP") = CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value
                            dtRow("PQTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value
                            dtRow("TXC_DESC") = CType(rptBatchdetails.Items.Item(i).FindControl("txtTax"), HtmlInputText).Value
                            dtRow("REMARKS") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRemarks"), HtmlInputText).Value
                            ' SAVED is copied as posted, so rows marked saved keep their edit and
                            ' delete buttons hidden after the rebind. REMOVED is not set in this
                            ' loop and is null in the rebuilt rows.
                            dtRow("SAVED") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                            dtRow("ITC_TYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedItem.Value
                            dtRow("ITC_NEW") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcNew"), HtmlInputHidden).Value

                            'ROW PURCHASE RATE VALIDATION  .
                            If CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value.Trim.Length = 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','Item Purchase Rate cannot be Blank');", False)
                                _genfun.RunScript(Me, "$('#txtFootRate');", False)
                                Exit Sub
                            End If

                            'ROW MRP VALIDATION  .
                            If CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value.Trim.Length = 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','Item MRP cannot be Blank');", False)
                                _genfun.RunScript(Me, "$('#txtFootMRP');", False)
                                Exit Sub
                            End If

                            'ROW MRP VALIDATION  .
                            If Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtMrp"), HtmlInputText).Value) = 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','Item MRP should be greater than Zero ');", False)
                                Exit Sub
                            End If


                            dtFootbatch.Rows.Add(dtRow)
                        Next
                    End With

                    ' This second footer block works on the rebuilt table. It checks the batch
                    ' number for duplicates, then updates the edited row or makes a new one.
                    With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)

                        ' A batch number may appear only once in the dialog. The row being edited,
                        ' named by the footer hdnSlno, is left out so it can keep its own number.
                        ' The batch text goes into the filter expression as typed, so a single
                        ' quote in it makes Select throw, and the exception is only logged below.
                        If dtFootbatch.Select(" BATCH='" + CType(.FindControl("txtFootBatch"), HtmlInputText).Value.Trim + "' and SLNO<>'" + CType(.FindControl("hdnSlno"), HtmlInputHidden).Value.Trim + "'  ").Count > 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Batch Already Exist');", True)
                            Exit Sub
                        End If
                        ' Example: with three posted rows and an empty hdnSlno, no row matches, so
                        ' a new row is made with SlNo 4. After EditItem on row 2, hdnSlno is 2 and
                        ' that row is overwritten instead.
                        If dtFootbatch.Select("SLNO='" + CType(.FindControl("hdnSlno"), HtmlInputHidden).Value.Trim + "'  ").Count <> 0 Then
                            ' FirstOrDefault returns the row that is still inside dtFootbatch, so
                            ' the assignments below change that row in place.
                            dtRow = dtFootbatch.Select("SLNO='" + CType(.FindControl("hdnSlno"), HtmlInputHidden).Value + "'").FirstOrDefault()
                        Else
                            dtRow = dtFootbatch.NewRow
                            dtFooterRow = dtFooterRow + 1
                            dtRow("SlNo") = dtFooterRow
                        End If
                        ' The item and document fields come from the page-level hdnBatch values,
                        ' which AddBatch copied from the item's first stock batch. They do not
                        ' come from the footer.
                        dtRow("IT_CODE") = hdnBatchItCode.Value
                        dtRow("ITC_SLNO") = hdnBatchItcSlNo.Value
                        ' The supplier and tax codes come from the footer's hidden fields, which
                        ' EditItem or AddBatch may have filled.
                        dtRow("SU_CODE") = CType(.FindControl("hdnSuCode"), HtmlInputHidden).Value
                        dtRow("ITC_DOCNO") = hdnBatchDocNo.Value
                        dtRow("ITD_DOCDT") = hdnBatchDocDate.Value
                        dtRow("ITC_DOCTYPE") = hdnBatchDocType.Value
                        dtRow("ITN_STRIP") = hdnBatchStrip.Value
                        dtRow("ITN_PACK") = hdnBatchPack.Value
                        dtRow("TX_CODE") = CType(.FindControl("hdnTxCode"), HtmlInputHidden).Value
                        ' The original MRP is stored as typed, while the rate, the MRP and both
                        ' quantities go through Val first.
                        dtRow("ITN_ORIGINALMRP") = CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value
                        dtRow("SUC_NAME") = CType(.FindControl("txtFootSupplier"), HtmlInputText).Value
                        dtRow("BATCH") = CType(.FindControl("txtFootBatch"), HtmlInputText).Value
                        dtRow("ITD_EXPDATE") = CType(.FindControl("txtFootExpDate"), HtmlInputText).Value
                        dtRow("ITN_QTY") = Val(CType(.FindControl("txtFootQty"), HtmlInputText).Value)
                        dtRow("ITN_PRATE") = Val(CType(.FindControl("txtFootRate"), HtmlInputText).Value)
                        dtRow("ITN_MRP") = Val(CType(.FindControl("txtFootMRP"), HtmlInputText).Value)
                        dtRow("PQTY") = Val(CType(.FindControl("txtFootPQty"), HtmlInputText).Value)
                        dtRow("TXC_DESC") = CType(.FindControl("txtFootTax"), HtmlInputText).Value
                        ' In the footer the remarks are read from a text area, while the rows
                        ' expose them as text inputs; EditItem copies between the two.
                        dtRow("REMARKS") = CType(.FindControl("txtFootRemarks"), HtmlTextArea).Value
                        ' Every row written from the footer, including an edited one, becomes an
                        ' unsaved new batch (N) with adjustment type E.
                        dtRow("SAVED") = 0
                        dtRow("ITC_TYPE") = "E"
                        dtRow("ITC_NEW") = "N"
                        ' These unit types are written to ITC_MRPTYPE and ITC_PURTYPE. The
                        ' rebuilds in this page read them back from the rows' hidMrpType and
                        ' hidPurType, and SaveData passes those to QtyAndRateTypeConvertion to
                        ' scale the quantity and the rates.
                        dtRow("ITC_MRPTYPE") = CType(.FindControl("cmbMRPUnit"), HtmlSelect).Value
                        dtRow("ITC_PURTYPE") = CType(.FindControl("cmbPURUnit"), HtmlSelect).Value
                        ' During an edit, the row was taken out of dtFootbatch and already updated
                        ' in place, and its batch number is found here, so it is not added a
                        ' second time. A row is added only when no row carries this batch number.
                        If dtFootbatch.Select("BATCH='" + CType(.FindControl("txtFootBatch"), HtmlInputText).Value.Trim + "'  ").Count = 0 Then
                            dtFootbatch.Rows.Add(dtRow)
                        End If
                    End With
                    ' AcceptChanges moves the added and edited rows to the Unchanged state before
                    ' the table is bound.
                    dtFootbatch.AcceptChanges()

                    rptBatchdetails.DataSource = dtFootbatch
                    ' The rebind recreates the dialog rows and the footer, so the footer fields,
                    ' hdnSlno included, start empty for the next batch.
                    rptBatchdetails.DataBind()
                    ' Rebinding empties the footer. Outside edit mode the default tax description
                    ' is put back.
                    If hdnmode.Value <> "E" Then
                        With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)
                            CType(.FindControl("txtFootTax"), HtmlInputText).Value = hdntaxdesc.Value
                        End With
                    End If

                    ' Focus returns to the footer's supplier field, so the next batch can be typed
                    ' straight away.
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()

                Case "EditItem"
                    With rptBatchdetails
                        ' The chosen row is found by comparing the command argument with each
                        ' row's hidden serial. The row stays in the list, and the next AddRow
                        ' overwrites it because hdnSlno now names it.
                        For i = 0 To rptBatchdetails.Items.Count - 1
                            If e.CommandArgument = CType(.Items().Item(i).FindControl("hidSLno"), HtmlInputHidden).Value Then
                                With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)
                                    ' Of the footer fields filled here, AddRow reads back only
                                    ' hdnSlno, hdnSuCode and hdnTxCode. hdnSlno makes the next
                                    ' AddRow update this row instead of adding a new one.
                                    CType(.FindControl("hdnSlno"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidSlno"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnItcType"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedValue
                                    CType(.FindControl("hdnSuCode"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidSuCode"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnItCode"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidItCode"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnItcSlno"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcSlno"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnDocNo"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnDocDate"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocDate"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnDocType"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocType"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnStrip"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidStrip"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnPack"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidPack"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnTxCode"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidTxCode"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnMrpType"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnPurType"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidPurType"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnOrgMRP"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidOrgMRP"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnItcNew"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                                    CType(.FindControl("hdnSaved"), HtmlInputHidden).Value = "1"
                                    CType(.FindControl("hdnRemoved"), HtmlInputHidden).Value = CType(rptBatchdetails.Items.Item(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                                    CType(.FindControl("txtFootSupplier"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtSupplier"), HtmlInputText).Value
                                    CType(.FindControl("txtFootBatch"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtBatch"), HtmlInputText).Value
                                    CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtOriginalMrp"), HtmlInputText).Value
                                    CType(.FindControl("txtFootQty"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtQty"), HtmlInputText).Value
                                    CType(.FindControl("txtFootRate"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value
                                    CType(.FindControl("txtFootMRP"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value
                                    CType(.FindControl("ddlFootAdjustType"), DropDownList).SelectedValue = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedItem.Value
                                    CType(.FindControl("txtFootPQty"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value
                                    CType(.FindControl("txtFootTax"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtTax"), HtmlInputText).Value
                                    ' The row's remarks text input is copied into the footer text
                                    ' area, which AddRow reads back as an HtmlTextArea.
                                    CType(.FindControl("txtFootRemarks"), HtmlTextArea).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtRemarks"), HtmlInputText).Value
                                    CType(.FindControl("txtFootExpDate"), HtmlInputText).Value = CType(rptBatchdetails.Items.Item(i).FindControl("txtExpDate"), HtmlInputText).Value

                                    ' The unit lists are copied, so an edit that does not change
                                    ' them writes the same purchase and MRP units back through
                                    ' AddRow.
                                    CType(.FindControl("cmbPURUnit"), HtmlSelect).Value = CType(rptBatchdetails.Items.Item(i).FindControl("cmbPURUnit"), HtmlSelect).Value
                                    CType(.FindControl("cmbMRPUnit"), HtmlSelect).Value = CType(rptBatchdetails.Items.Item(i).FindControl("cmbMRPUnit"), HtmlSelect).Value
                                End With
                            End If
                        Next
                    End With
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()
                Case "DeleteRow"
                    With rptBatchdetails
                        ' dtFootbatch is new and the counter starts at zero, so the kept rows are
                        ' numbered 1, 2, 3 in display order.
                        dtFootbatch.Clear()
                        dtFooterRow = 0
                        For i = 0 To rptBatchdetails.Items.Count - 1
                            ' A row is kept when its hidden serial differs from the command
                            ' argument. Example: deleting row 2 of three keeps rows 1 and 3, which
                            ' become 1 and 2. An argument that matches no row keeps every row.
                            If e.CommandArgument <> CType(.Items().Item(i).FindControl("hidSlno"), HtmlInputHidden).Value Then
                                dtRow = dtFootbatch.NewRow
                                dtFooterRow = dtFooterRow + 1
                                dtRow("SlNo") = dtFooterRow
                                ' Serial numbers are reassigned from 1 upward over the rows that
                                ' remain. This keeps the command arguments of later Edit and
                                ' Delete clicks in line with the rebound rows.
                                dtRow("SLNO") = dtFooterRow
                                dtRow("IT_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItCode"), HtmlInputHidden).Value
                                dtRow("ITC_SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcSlno"), HtmlInputHidden).Value
                                dtRow("SU_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSuCode"), HtmlInputHidden).Value
                                dtRow("ITC_DOCNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                                dtRow("ITD_DOCDT") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocDate"), HtmlInputHidden).Value
                                dtRow("ITC_DOCTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocType"), HtmlInputHidden).Value
                                dtRow("ITN_STRIP") = CType(rptBatchdetails.Items.Item(i).FindControl("hidStrip"), HtmlInputHidden).Value
                                dtRow("ITN_PACK") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPack"), HtmlInputHidden).Value
                                dtRow("TX_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidTxCode"), HtmlInputHidden).Value
                                dtRow("ITC_MRPTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                                dtRow("ITC_PURTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPurType"), HtmlInputHidden).Value
                                ' CDbl throws on an empty hidOrgMRP, which stops the whole delete.
                                ' The exception is logged below and the dialog keeps its rows from
                                ' before the click.
                                dtRow("ITN_ORIGINALMRP") = CDbl(CType(rptBatchdetails.Items.Item(i).FindControl("hidOrgMRP"), HtmlInputHidden).Value)
                                dtRow("SUC_NAME") = CType(rptBatchdetails.Items.Item(i).FindControl("txtSupplier"), HtmlInputText).Value
                                dtRow("BATCH") = CType(rptBatchdetails.Items.Item(i).FindControl("hdnBatch"), HtmlInputHidden).Value
                                dtRow("ITD_EXPDATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtExpDate"), HtmlInputText).Value
                                ' As in AddRow, the quantity, rate, MRP and PQTY are carried as
                                ' the raw posted text.
                                dtRow("ITN_QTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtQty"), HtmlInputText).Value
                                dtRow("ITN_PRATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value()
                                dtRow("ITN_MRP") = CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value()
                                dtRow("PQTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value
                                dtRow("TXC_DESC") = CType(rptBatchdetails.Items.Item(i).FindControl("txtTax"), HtmlInputText).Value
                                dtRow("REMARKS") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRemarks"), HtmlInputText).Value
                                dtRow("SAVED") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                                dtRow("ITC_TYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedItem.Value
                                dtRow("ITC_NEW") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcNew"), HtmlInputHidden).Value
                                dtFootbatch.Rows.Add(dtRow)
                            End If
                        Next
                    End With
                    dtFootbatch.AcceptChanges()
                    rptBatchdetails.DataSource = dtFootbatch
                    rptBatchdetails.DataBind()
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()
                Case "ClearTxt"
                    With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)
                        ' Clears the footer's entry fields and its two hidden codes. hdnSlno and
                        ' the unit lists keep their values, so after an EditItem a following
                        ' AddRow still overwrites the row that was being edited.
                        CType(.FindControl("hdnSuCode"), HtmlInputHidden).Value = String.Empty
                        CType(.FindControl("hdnTxCode"), HtmlInputHidden).Value = String.Empty
                        CType(.FindControl("txtFootSupplier"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootBatch"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootExpDate"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootQty"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootRate"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootMRP"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootPQty"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootTax"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txtFootRemarks"), HtmlTextArea).Value = String.Empty
                        CType(.FindControl("txtFoorOriginalMrp"), HtmlInputText).Value = String.Empty
                    End With
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()
            End Select
        Catch ex As Exception
            ' A failure is only logged and no message is shown. When it happens before the rebind,
            ' the dialog keeps its rows as posted.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

    ''' <summary>
    ''' Runs for each row as the batch dialog binds; the type check skips the header and footer.
    ''' Each data row then gets its buttons, adjustment type and unit lists set from its own hidden
    ''' fields.
    ''' </summary>
    Protected Sub rptBatchdetails_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptBatchdetails.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Rows marked saved cannot be edited or deleted from the dialog. This includes the
            ' nil-stock batches that btnDrawTable adds with SAVED set to 1.
            If Val(CType(e.Item.FindControl("hidSaved"), HtmlInputHidden).Value) = 1 Then
                CType(e.Item.FindControl("imgDelete"), ImageButton).Visible = False
                CType(e.Item.FindControl("imgEdit"), ImageButton).Visible = False
            End If
            ' For a new batch the adjustment type list is locked. The selection made here is
            ' replaced on the next line by hidItcType, so only the disabling lasts.
            If CType(e.Item.FindControl("hidItcNew"), HtmlInputHidden).Value = "N" Then
                CType(e.Item.FindControl("ddlAdjustType"), DropDownList).SelectedValue = "E"
                CType(e.Item.FindControl("ddlAdjustType"), DropDownList).Enabled = False
            End If
            CType(e.Item.FindControl("ddlAdjustType"), DropDownList).SelectedValue = CType(e.Item.FindControl("hidItcType"), HtmlInputHidden).Value
            ' Each row's unit lists are selected from the bound unit types held in hidmrptype and
            ' hidpurtype, which later rebuilds read back as ITC_MRPTYPE and ITC_PURTYPE.
            CType(e.Item.FindControl("cmbMRPUnit"), HtmlSelect).Value = CType(e.Item.FindControl("hidmrptype"), HtmlInputHidden).Value
            CType(e.Item.FindControl("cmbPURUnit"), HtmlSelect).Value = CType(e.Item.FindControl("hidpurtype"), HtmlInputHidden).Value


        End If
    End Sub

    ''' <summary>
    ''' Resets the batch defaults so a newly opened item does not take over the previous item's
    ''' document fields. It is called only when batches are found.
    ''' </summary>
    Public Sub ClearAllBatchValues()
        hdnBatchItCode.Value = ""
        hdnBatchItcSlNo.Value = ""
        hdnBatchDocNo.Value = ""
        hdnBatchDocDate.Value = ""
        hdnBatchDocType.Value = ""
        hdnBatchStrip.Value = ""
        hdnBatchPack.Value = ""
        ' The unit types are cleared with the rest. AddRow in the dialog, however, takes unit
        ' types from the footer lists and not from these fields.
        hdnBatchMrpType.Value = ""
        hdnBatchPurType.Value = ""
        hdnItnOriginalMrp.Value = ""
        hdnBatchrequired.Value = ""
    End Sub

    ''' <summary>
    ''' Handles the item grid commands. AddBatch opens the dialog for the footer item, AddRow
    ''' commits it, DeleteRow removes an item, EditBatch reopens one, and ClearTxt empties the
    ''' footer.
    ''' </summary>
    Protected Sub RptrAdjustItem_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptrAdjustItem.ItemCommand
        ' dtFoor is the item grid's table, rebuilt from the posted items. In AddBatch, dtbatchFoor
        ' holds the queried stock batches; in AddRow, it holds each item's batch table in turn.
        Dim dtFoor As New Data.DataTable
        Dim dtbatchFoor As New Data.DataTable
        Dim dtRowFoor As Data.DataRow
        Dim dtBatchRow As Data.DataRow
        ' Counts the rebuilt item rows, so a new item gets the next SlNo.
        Dim dtFooterRow As Integer = 0
        Dim i As Integer = 0
        Try
            dtFoor.Columns.Add("SlNo")
            dtFoor.Columns.Add("Category")
            dtFoor.Columns.Add("CatCode")
            dtFoor.Columns.Add("Item")
            dtFoor.Columns.Add("ItemAlias")
            dtFoor.Columns.Add("ItemCode")
            dtFoor.Columns.Add("BatchDetails").DataType = GetType(Data.DataTable)

            Select Case e.CommandName

                Case "AddBatch"
                    With RptrAdjustItem

                        ' A table of the item codes already in the grid. It is used only for the
                        ' duplicate check below and is cleared right after.
                        dtFoor.Clear()
                        For i = 0 To RptrAdjustItem.Items.Count - 1
                            dtRowFoor = dtFoor.NewRow
                            dtRowFoor("ItemCode") = CType(.Items().Item(i).FindControl("hdnItCode"), HtmlInputHidden).Value
                            dtFoor.Rows.Add(dtRowFoor)
                        Next
                    End With
                    With RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0)
                        'CHECK WHETHER ADD ROW ITEMCODE ALREADY EXIST IN GRID WHILE CHECKING ADD BATCH BUTTON 
                        ' In edit mode the item is already in the grid, so this duplicate check is
                        ' skipped.
                        If dtFoor.Select(" ItemCode='" + CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value + "'  ").Count > 0 And hdnmode.Value <> "E" Then
                            _genfun.RunScript(Me, "ShowError('Warning','Request Item Already Added');", False)
                            CType(.FindControl("txt_Item"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With
                    dtFoor.Clear()
                    ' The item to open comes from the footer's hidden code and not from the typed
                    ' name, so a name typed with an empty code is refused with "Please select an
                    ' item".
                    Dim ItemCode As String = CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("hdnFootItCode"), HtmlInputHidden).Value
                    ' if add row batch is clicked without selecting any item .
                    If Len(Trim(ItemCode)) <= 0 Then
                        _genfun.RunScript(Me, "ShowError('Warning','Please select an item');", True)
                        Exit Sub
                    End If


                    ' In edit mode EditBatch has already filled the dialog, so no batches are
                    ' fetched.
                    If hdnmode.Value <> "E" AndAlso ItemCode.Length > 0 Then
                        divBatchDetails.Visible = True
                        ' Stock batches are queried for this item at the StoreCounter session
                        ' store.
                        dtbatchFoor = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetBatchDetailsForMultipleItemStockAdjustment(ItemCode, Session("StoreCounter"))
                        ' The dialog is emptied before the result is bound, so no rows of a
                        ' previous item remain when the new rows are bound.
                        initializeInnerRepeater()
                        If dtbatchFoor.Rows.Count > 0 Then
                            ClearAllBatchValues()
                            ' The first row of the result supplies the batch defaults. AddRow of
                            ' the batch dialog copies these hdnBatch values into every batch typed
                            ' in its footer.
                            hdnTempMRP.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITN_MRP")), 0, dtbatchFoor.Rows(0).Item("ITN_MRP"))
                            ' When a value is null, the purchase rate, the MRP and the original
                            ' MRP default to 0, while the document, serial, pack, strip and unit
                            ' fields default to an empty string.
                            hdnTempPRate.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITN_PRATE")), 0, dtbatchFoor.Rows(0).Item("ITN_PRATE"))
                            hdnBatchItCode.Value = ItemCode
                            hdnBatchItcSlNo.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITC_SLNO")), "", dtbatchFoor.Rows(0).Item("ITC_SLNO"))
                            hdnBatchDocNo.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITC_DOCNO")), "", dtbatchFoor.Rows(0).Item("ITC_DOCNO"))
                            hdnBatchDocDate.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITD_DOCDT")), "", dtbatchFoor.Rows(0).Item("ITD_DOCDT"))
                            hdnBatchDocType.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITC_DOCTYPE")), "", dtbatchFoor.Rows(0).Item("ITC_DOCTYPE"))
                            hdnBatchStrip.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITN_STRIP")), "", dtbatchFoor.Rows(0).Item("ITN_STRIP"))
                            hdnBatchPack.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITN_PACK")), "", dtbatchFoor.Rows(0).Item("ITN_PACK"))
                            hdnBatchMrpType.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITC_MRPTYPE")), "", dtbatchFoor.Rows(0).Item("ITC_MRPTYPE"))
                            hdnBatchPurType.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITC_PURTYPE")), "", dtbatchFoor.Rows(0).Item("ITC_PURTYPE"))
                            hdnItnOriginalMrp.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("ITN_ORIGINALMRP")), 0, dtbatchFoor.Rows(0).Item("ITN_ORIGINALMRP"))
                            ' MCC_BATCHRQD defaults to 0 when null, and this handler only stores
                            ' it in the hidden field.
                            hdnBatchrequired.Value = IIf(IsDBNull(dtbatchFoor.Rows(0).Item("MCC_BATCHRQD")), 0, dtbatchFoor.Rows(0).Item("MCC_BATCHRQD"))
                            ' Columns.Add throws on a duplicate name, so the query result must
                            ' lack ITC_TYPE. It is added empty so these rows bind with the same
                            ' columns as the other batch tables.
                            dtbatchFoor.Columns.Add("ITC_TYPE")

                            rptBatchdetails.DataSource = dtbatchFoor
                            ' The rows are bound as the query returned them, so the dialog starts
                            ' with those batches before any new batch is typed.
                            rptBatchdetails.DataBind()
                            divBatchDetails.Visible = True
                        Else
                            hdnBatchItCode.Value = ItemCode
                            ' Binding an empty string clears the dialog rows before the empty
                            ' table is bound.
                            rptBatchdetails.DataSource = ""
                            rptBatchdetails.DataBind()
                            ' initializeInnerRepeater then binds the empty typed table, which
                            ' recreates the footer that the lines below fill.
                            initializeInnerRepeater()
                        End If
                    End If


                    ' Each time the dialog opens, the footer tax defaults to the page-level tax
                    ' fields hdntaxdesc, hidnewtaxcode and hdnTxSaleTaxPer.
                    With rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0)
                        CType(.FindControl("txtFootTax"), HtmlInputText).Value = hdntaxdesc.Value
                        ' The footer's hidden tax code and tax rate come from hidnewtaxcode and
                        ' hdnTxSaleTaxPer, so the tax check in the dialog's AddRow sees these
                        ' values unless the user changes them.
                        CType(.FindControl("hdnTxCode"), HtmlInputHidden).Value = hidnewtaxcode.Value
                        CType(.FindControl("hdnTxSaleTaxPer"), HtmlInputHidden).Value = hdnTxSaleTaxPer.Value
                    End With
                    ' Clearing the mode makes the next AddBatch treat its item as new.
                    hdnmode.Value = ""
                    ' Focus goes to the dialog's supplier field, the first one the dialog's AddRow
                    ' checks.
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()

                Case "AddRow"
                    'VALIDATION ON FOOTER CONTROL OPERATION =============================
                    With RptrAdjustItem
                        dtFoor.Clear()
                        For i = 0 To RptrAdjustItem.Items.Count - 1
                            dtRowFoor = dtFoor.NewRow
                            dtRowFoor("ItemCode") = CType(.Items().Item(i).FindControl("hdnItCode"), HtmlInputHidden).Value
                            dtFoor.Rows.Add(dtRowFoor)
                        Next
                    End With
                    'FOOTER ROW ITEM VALIDATION  .
                    With RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0)

                        If CType(.FindControl("txt_Item"), HtmlInputText).Value.Length = 0 _
                            Or CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value.Length = 0 Then
                            ' The item text and its hidden code must both be set. The item is
                            ' refused before any batch rows are read.
                            _genfun.RunScript(Me, "ShowError('Warning','Please select an item');", False)
                            CType(.FindControl("txt_Item"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With


                    ' Rebinding RptrAdjustItem recreates every nested batch repeater empty. So
                    ' each item's posted batches are copied into its own BatchDetails table first.
                    With RptrAdjustItem
                        dtFoor.Clear()
                        For i = 0 To RptrAdjustItem.Items.Count - 1
                            dtRowFoor = dtFoor.NewRow
                            dtFooterRow = dtFooterRow + 1
                            ' The posted items are renumbered from 1 in display order, so after
                            ' this rebuild each SlNo matches the item's position in the grid.
                            dtRowFoor("SlNo") = dtFooterRow
                            dtRowFoor("CatCode") = CType(.Items().Item(i).FindControl("hdnCatCode"), HtmlInputHidden).Value
                            dtRowFoor("ItemCode") = CType(.Items().Item(i).FindControl("hdnItCode"), HtmlInputHidden).Value
                            dtRowFoor("Item") = CType(.Items().Item(i).FindControl("hdnItName"), HtmlInputHidden).Value
                            dtRowFoor("ItemAlias") = CType(.Items().Item(i).FindControl("hdnItAlias"), HtmlInputHidden).Value
                            dtRowFoor("Category") = CType(.Items().Item(i).FindControl("hdnCatName"), HtmlInputHidden).Value
                            ' Each posted item gets its own new batch table, so the rows of one
                            ' item cannot end up in another item's BatchDetails.
                            dtbatchFoor = New Data.DataTable
                            dtbatchFoor.Columns.Add("SLNO")
                            dtbatchFoor.Columns.Add("IT_CODE")
                            dtbatchFoor.Columns.Add("ITC_SLNO")
                            dtbatchFoor.Columns.Add("SU_CODE")
                            dtbatchFoor.Columns.Add("ITC_DOCNO")
                            dtbatchFoor.Columns.Add("ITD_DOCDT")
                            dtbatchFoor.Columns.Add("ITC_DOCTYPE")
                            dtbatchFoor.Columns.Add("ITN_STRIP")
                            dtbatchFoor.Columns.Add("ITN_PACK")
                            dtbatchFoor.Columns.Add("TX_CODE")
                            dtbatchFoor.Columns.Add("ST_CODE")
                            dtbatchFoor.Columns.Add("ITC_MRPTYPE")
                            dtbatchFoor.Columns.Add("ITC_PURTYPE")
                            dtbatchFoor.Columns.Add("ITN_ORIGINALMRP")
                            dtbatchFoor.Columns.Add("SUC_NAME")
                            dtbatchFoor.Columns.Add("BATCH")
                            dtbatchFoor.Columns.Add("ITD_EXPDATE")
                            dtbatchFoor.Columns.Add("ITN_QTY")
                            dtbatchFoor.Columns.Add("ITN_PRATE")
                            dtbatchFoor.Columns.Add("ITN_MRP")
                            dtbatchFoor.Columns.Add("PQTY")
                            dtbatchFoor.Columns.Add("TXC_DESC")
                            dtbatchFoor.Columns.Add("REMARKS")
                            dtbatchFoor.Columns.Add("ITC_TYPE")
                            dtbatchFoor.Columns.Add("ITC_NEW")
                            dtbatchFoor.Columns.Add("SAVED")
                            dtbatchFoor.Columns.Add("REMOVED")
                            Dim rptAdjBatch As Repeater
                            rptAdjBatch = CType(.Items().Item(i).FindControl("RptrAdjBatch"), Repeater)
                            For Each itemdetail As RepeaterItem In rptAdjBatch.Items
                                dtBatchRow = dtbatchFoor.NewRow
                                dtBatchRow("SLNO") = CType(itemdetail.FindControl("hidSlno"), HtmlInputHidden).Value
                                dtBatchRow("IT_CODE") = CType(itemdetail.FindControl("hidItCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_SLNO") = CType(itemdetail.FindControl("hidItcSlno"), HtmlInputHidden).Value
                                dtBatchRow("SU_CODE") = CType(itemdetail.FindControl("hidSuCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_DOCNO") = CType(itemdetail.FindControl("hidDocNo"), HtmlInputHidden).Value
                                dtBatchRow("ITD_DOCDT") = CType(itemdetail.FindControl("hidDocDate"), HtmlInputHidden).Value
                                dtBatchRow("ITC_DOCTYPE") = CType(itemdetail.FindControl("hidDocType"), HtmlInputHidden).Value
                                dtBatchRow("ITN_STRIP") = CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value
                                dtBatchRow("ITN_PACK") = CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value
                                dtBatchRow("TX_CODE") = CType(itemdetail.FindControl("hidTxCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_MRPTYPE") = CType(itemdetail.FindControl("hidMrpType"), HtmlInputHidden).Value
                                dtBatchRow("ITC_PURTYPE") = CType(itemdetail.FindControl("hidPurType"), HtmlInputHidden).Value
                                dtBatchRow("ITN_ORIGINALMRP") = CType(itemdetail.FindControl("hidOrgMRP"), HtmlInputHidden).Value
                                dtBatchRow("SUC_NAME") = CType(itemdetail.FindControl("txtSupplier"), HtmlInputText).Value
                                dtBatchRow("BATCH") = CType(itemdetail.FindControl("hdnBatch"), HtmlInputHidden).Value
                                dtBatchRow("ITD_EXPDATE") = CType(itemdetail.FindControl("txtExpDate"), HtmlInputText).Value
                                dtBatchRow("ITN_QTY") = CType(itemdetail.FindControl("txtQty"), HtmlInputText).Value
                                dtBatchRow("ITN_PRATE") = CType(itemdetail.FindControl("txtRate"), HtmlInputText).Value
                                dtBatchRow("ITN_MRP") = CType(itemdetail.FindControl("txtMRP"), HtmlInputText).Value
                                dtBatchRow("PQTY") = CType(itemdetail.FindControl("txtPQty"), HtmlInputText).Value
                                dtBatchRow("TXC_DESC") = CType(itemdetail.FindControl("txtTax"), HtmlInputText).Value
                                dtBatchRow("REMARKS") = CType(itemdetail.FindControl("txtRemarks"), HtmlInputText).Value
                                dtBatchRow("SAVED") = CType(itemdetail.FindControl("hidSaved"), HtmlInputHidden).Value
                                ' The dialog rebuilds read the adjustment type from ddlAdjustType;
                                ' the item grid's batch rows carry it in hidItcType.
                                dtBatchRow("ITC_TYPE") = CType(itemdetail.FindControl("hidItcType"), HtmlInputHidden).Value
                                dtBatchRow("ITC_NEW") = CType(itemdetail.FindControl("hidItcNew"), HtmlInputHidden).Value
                                dtbatchFoor.Rows.Add(dtBatchRow)
                            Next

                            ' The table object itself is stored in the row's BatchDetails cell,
                            ' which is why that column was typed as DataTable.
                            dtRowFoor("BatchDetails") = dtbatchFoor
                            dtFoor.Rows.Add(dtRowFoor)
                        Next
                    End With
                    'CHECK WHETHER ADD ROW ITEMCODE ALREADY EXIST IN GRID WHILE CHECKING ADD ROW BUTTON 
                    With RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0)
                        ' An item may appear only once in the grid. The row being edited, named by
                        ' hidAdjFootSlNo, is left out of the check.
                        If dtFoor.Select("ItemCode='" + CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value.Trim + "' and SlNo <>'" + CType(.FindControl("hidAdjFootSlNo"), HtmlInputHidden).Value.Trim + "' ").Count > 0 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Request Item Already Added');", True)
                            Exit Sub
                        End If

                        ' When the item is already in the grid, this is an edit of the row whose
                        ' SlNo is in hidAdjFootSlNo, which EditBatch sets. Its header fields are
                        ' updated in place. Its BatchDetails come from the snapshot above, which
                        ' btnAddBatchDetails has already refreshed with the edited batches.
                        If dtFoor.Select("ItemCode='" + CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value.Trim + "' ").Count > 0 Then
                            ' Example: after EditBatch on the second item, hidAdjFootSlNo is 2, so
                            ' the row with SlNo 2 is taken and its header fields are overwritten
                            ' below. If hidAdjFootSlNo names no row, dtRowFoor is Nothing, the
                            ' first assignment below throws, and the catch reports an error.
                            dtRowFoor = dtFoor.Select("SlNo='" + CType(.FindControl("hidAdjFootSlNo"), HtmlInputHidden).Value + "'").FirstOrDefault

                        Else
                            ' hdnmode is cleared before the check below, so a new item always goes
                            ' through the branch that requires batches and copies them.
                            hdnmode.Value = ""
                            dtRowFoor = dtFoor.NewRow
                            dtFooterRow = dtFooterRow + 1
                            ' Example: with two items in the grid the counter stands at 2, so the
                            ' new item gets SlNo 3 and appears last.
                            dtRowFoor("SlNo") = dtFooterRow
                        End If

                        ' These header fields are written both for a new item and for the edited
                        ' one, so an edit can change the shown name, alias and category.
                        dtRowFoor("CatCode") = CType(.FindControl("hdnFootCatCode"), HtmlInputHidden).Value
                        dtRowFoor("ItemCode") = CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value
                        dtRowFoor("Item") = CType(.FindControl("txt_Item"), HtmlInputText).Value
                        dtRowFoor("ItemAlias") = CType(.FindControl("txt_ItemAlias"), HtmlInputText).Value
                        dtRowFoor("Category") = CType(.FindControl("txt_ItemCategory"), HtmlInputText).Value
                        Dim dtbatchFootMain As New Data.DataTable
                        dtbatchFootMain.Columns.Add("Slno")
                        dtbatchFootMain.Columns.Add("IT_CODE")
                        dtbatchFootMain.Columns.Add("ITC_SLNO")
                        dtbatchFootMain.Columns.Add("SU_CODE")
                        dtbatchFootMain.Columns.Add("ITC_DOCNO")
                        dtbatchFootMain.Columns.Add("ITD_DOCDT")
                        dtbatchFootMain.Columns.Add("ITC_DOCTYPE")
                        dtbatchFootMain.Columns.Add("ITN_STRIP")
                        dtbatchFootMain.Columns.Add("ITN_PACK")
                        dtbatchFootMain.Columns.Add("TX_CODE")
                        dtbatchFootMain.Columns.Add("ITC_MRPTYPE")
                        dtbatchFootMain.Columns.Add("ITC_PURTYPE")
                        dtbatchFootMain.Columns.Add("ITN_ORIGINALMRP")
                        dtbatchFootMain.Columns.Add("SUC_NAME")
                        dtbatchFootMain.Columns.Add("BATCH")
                        dtbatchFootMain.Columns.Add("ITD_EXPDATE")
                        dtbatchFootMain.Columns.Add("ITN_QTY")
                        dtbatchFootMain.Columns.Add("ITN_PRATE")
                        dtbatchFootMain.Columns.Add("ITN_MRP")
                        dtbatchFootMain.Columns.Add("PQTY")
                        dtbatchFootMain.Columns.Add("TXC_DESC")
                        dtbatchFootMain.Columns.Add("REMARKS")
                        dtbatchFootMain.Columns.Add("ITC_TYPE")
                        dtbatchFootMain.Columns.Add("ITC_NEW")
                        dtbatchFootMain.Columns.Add("SAVED")
                        dtbatchFootMain.Columns.Add("REMOVED")

                        Dim rptFootAdjBatch As Repeater
                        ' RptrFootAdjBatch holds the batches that btnAddBatchDetails bound for a
                        ' new item. Its rows are copied into the new item's own batch table below.
                        rptFootAdjBatch = CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("RptrFootAdjBatch"), Repeater)

                        ' A new item must carry at least one batch. With none, the warning is
                        ' shown and the batch dialog is opened again by clicking btnAddBatch on
                        ' the client.
                        If hdnmode.Value <> "E" Then
                            If rptFootAdjBatch.Items.Count <= 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','No Batch Selected')", False)
                                _genfun.RunScript(Me, "$('#RptrAdjustItem_btnAddBatch').click();", True)
                                Exit Sub
                            End If

                            For Each ItemDetail As RepeaterItem In rptFootAdjBatch.Items
                                dtBatchRow = dtbatchFootMain.NewRow
                                ' The footer rows are copied field by field, with the same mapping
                                ' used for the posted items' batches above.
                                dtBatchRow("SLNO") = CType(ItemDetail.FindControl("hidSlno"), HtmlInputHidden).Value
                                dtBatchRow("IT_CODE") = CType(ItemDetail.FindControl("hidItCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_SLNO") = CType(ItemDetail.FindControl("hidItcSlno"), HtmlInputHidden).Value
                                dtBatchRow("SU_CODE") = CType(ItemDetail.FindControl("hidSuCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_DOCNO") = CType(ItemDetail.FindControl("hidDocNo"), HtmlInputHidden).Value
                                dtBatchRow("ITD_DOCDT") = CType(ItemDetail.FindControl("hidDocDate"), HtmlInputHidden).Value
                                dtBatchRow("ITC_DOCTYPE") = CType(ItemDetail.FindControl("hidDocType"), HtmlInputHidden).Value
                                dtBatchRow("ITN_STRIP") = CType(ItemDetail.FindControl("hidStrip"), HtmlInputHidden).Value
                                dtBatchRow("ITN_PACK") = CType(ItemDetail.FindControl("hidPack"), HtmlInputHidden).Value
                                dtBatchRow("TX_CODE") = CType(ItemDetail.FindControl("hidTxCode"), HtmlInputHidden).Value
                                dtBatchRow("ITC_MRPTYPE") = CType(ItemDetail.FindControl("hidMrpType"), HtmlInputHidden).Value
                                dtBatchRow("ITC_PURTYPE") = CType(ItemDetail.FindControl("hidPurType"), HtmlInputHidden).Value
                                dtBatchRow("ITN_ORIGINALMRP") = CType(ItemDetail.FindControl("hidOrgMRP"), HtmlInputHidden).Value
                                dtBatchRow("SUC_NAME") = CType(ItemDetail.FindControl("txtSupplier"), HtmlInputText).Value
                                dtBatchRow("BATCH") = CType(ItemDetail.FindControl("hdnBatch"), HtmlInputHidden).Value
                                dtBatchRow("ITD_EXPDATE") = CType(ItemDetail.FindControl("txtExpDate"), HtmlInputText).Value
                                dtBatchRow("ITN_QTY") = CType(ItemDetail.FindControl("txtQty"), HtmlInputText).Value
                                dtBatchRow("ITN_PRATE") = CType(ItemDetail.FindControl("txtRate"), HtmlInputText).Value
                                dtBatchRow("ITN_MRP") = CType(ItemDetail.FindControl("txtMRP"), HtmlInputText).Value
                                dtBatchRow("PQTY") = CType(ItemDetail.FindControl("txtPQty"), HtmlInputText).Value
                                dtBatchRow("TXC_DESC") = CType(ItemDetail.FindControl("txtTax"), HtmlInputText).Value
                                dtBatchRow("REMARKS") = CType(ItemDetail.FindControl("txtRemarks"), HtmlInputText).Value
                                dtBatchRow("SAVED") = CType(ItemDetail.FindControl("hidSaved"), HtmlInputHidden).Value
                                dtBatchRow("ITC_TYPE") = CType(ItemDetail.FindControl("hidItcType"), HtmlInputHidden).Value
                                dtBatchRow("ITC_NEW") = CType(ItemDetail.FindControl("hidItcNew"), HtmlInputHidden).Value
                                dtbatchFootMain.Rows.Add(dtBatchRow)
                            Next

                            dtRowFoor("BatchDetails") = dtbatchFootMain
                            ' Only a new item is added here. An edited item is already a row of
                            ' dtFoor and keeps its place in the grid.
                            dtFoor.Rows.Add(dtRowFoor)
                        End If
                        ' An edit ends here, so the next AddBatch treats its item as new.
                        hdnmode.Value = ""
                    End With
                    dtFoor.AcceptChanges()
                    ' The bind recreates the footer, so the footer's item fields, its hidden codes
                    ' and RptrFootAdjBatch come back empty, ready for the next item.
                    RptrAdjustItem.DataSource = dtFoor
                    RptrAdjustItem.DataBind()
                    ' Each nested repeater is rebound from its row's BatchDetails, found by item
                    ' code. The uniqueness check above keeps that match single, and Select(...)(0)
                    ' throws if no row matches.
                    For Each items As RepeaterItem In RptrAdjustItem.Items
                        Dim rptAdjBatch As Repeater
                        rptAdjBatch = CType(items.FindControl("RptrAdjBatch"), Repeater)
                        rptAdjBatch.DataSource = CType(dtFoor.Select("ItemCode='" + CType(items.FindControl("hdnItCode"), HtmlInputHidden).Value.Trim + "'")(0)("BatchDetails"), Data.DataTable)
                        rptAdjBatch.DataBind()
                    Next

                Case "DeleteRow"
                    With rptBatchdetails
                        dtFoor.Clear()

                        dtFooterRow = 0
                        dtFoor.Clear()
                        ' Each kept item is rebuilt from its hidden header fields and gets its own
                        ' batch table, copied from its nested repeater with the same mapping as in
                        ' AddRow.
                        For m As Integer = 0 To RptrAdjustItem.Items.Count - 1
                            With RptrAdjustItem
                                ' Items are removed by item code, which the AddBatch and AddRow
                                ' checks keep unique in the grid.
                                If e.CommandArgument <> CType(.Items().Item(m).FindControl("hdnItCode"), HtmlInputHidden).Value Then
                                    dtRowFoor = dtFoor.NewRow
                                    dtFooterRow = dtFooterRow + 1
                                    ' Example: deleting the second of three items renumbers the
                                    ' remaining two as 1 and 2.
                                    dtRowFoor("SlNo") = dtFooterRow
                                    dtRowFoor("CatCode") = CType(.Items().Item(m).FindControl("hdnCatCode"), HtmlInputHidden).Value
                                    dtRowFoor("ItemCode") = CType(.Items().Item(m).FindControl("hdnItCode"), HtmlInputHidden).Value
                                    dtRowFoor("Item") = CType(.Items().Item(m).FindControl("hdnItName"), HtmlInputHidden).Value
                                    dtRowFoor("ItemAlias") = CType(.Items().Item(m).FindControl("hdnItAlias"), HtmlInputHidden).Value
                                    dtRowFoor("Category") = CType(.Items().Item(m).FindControl("hdnCatName"), HtmlInputHidden).Value
                                    Dim dtbatchFootMain As New Data.DataTable
                                    dtbatchFootMain.Columns.Add("SLNO")
                                    dtbatchFootMain.Columns.Add("IT_CODE")
                                    dtbatchFootMain.Columns.Add("ITC_SLNO")
                                    dtbatchFootMain.Columns.Add("SU_CODE")
                                    dtbatchFootMain.Columns.Add("ITC_DOCNO")
                                    dtbatchFootMain.Columns.Add("ITD_DOCDT")
                                    dtbatchFootMain.Columns.Add("ITC_DOCTYPE")
                                    dtbatchFootMain.Columns.Add("ITN_STRIP")
                                    dtbatchFootMain.Columns.Add("ITN_PACK")
                                    dtbatchFootMain.Columns.Add("TX_CODE")
                                    dtbatchFootMain.Columns.Add("ST_CODE")
                                    dtbatchFootMain.Columns.Add("ITC_MRPTYPE")
                                    dtbatchFootMain.Columns.Add("ITC_PURTYPE")
                                    dtbatchFootMain.Columns.Add("ITN_ORIGINALMRP")
                                    dtbatchFootMain.Columns.Add("SUC_NAME")
                                    dtbatchFootMain.Columns.Add("BATCH")
                                    dtbatchFootMain.Columns.Add("ITD_EXPDATE")
                                    dtbatchFootMain.Columns.Add("ITN_QTY")
                                    dtbatchFootMain.Columns.Add("ITN_PRATE")
                                    dtbatchFootMain.Columns.Add("ITN_MRP")
                                    dtbatchFootMain.Columns.Add("PQTY")
                                    dtbatchFootMain.Columns.Add("TXC_DESC")
                                    dtbatchFootMain.Columns.Add("REMARKS")
                                    dtbatchFootMain.Columns.Add("ITC_TYPE")
                                    dtbatchFootMain.Columns.Add("ITC_NEW")
                                    dtbatchFootMain.Columns.Add("SAVED")
                                    dtbatchFootMain.Columns.Add("REMOVED")

                                    Dim rptAdjBatch As Repeater
                                    rptAdjBatch = CType(.Items().Item(m).FindControl("RptrAdjBatch"), Repeater)

                                    For Each ItemDetail As RepeaterItem In rptAdjBatch.Items
                                        dtBatchRow = dtbatchFootMain.NewRow

                                        dtBatchRow("SLNO") = CType(ItemDetail.FindControl("hidSlno"), HtmlInputHidden).Value
                                        dtBatchRow("IT_CODE") = CType(ItemDetail.FindControl("hidItCode"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_SLNO") = CType(ItemDetail.FindControl("hidItcSlno"), HtmlInputHidden).Value
                                        dtBatchRow("SU_CODE") = CType(ItemDetail.FindControl("hidSuCode"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_DOCNO") = CType(ItemDetail.FindControl("hidDocNo"), HtmlInputHidden).Value
                                        dtBatchRow("ITD_DOCDT") = CType(ItemDetail.FindControl("hidDocDate"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_DOCTYPE") = CType(ItemDetail.FindControl("hidDocType"), HtmlInputHidden).Value
                                        dtBatchRow("ITN_STRIP") = CType(ItemDetail.FindControl("hidStrip"), HtmlInputHidden).Value
                                        dtBatchRow("ITN_PACK") = CType(ItemDetail.FindControl("hidPack"), HtmlInputHidden).Value
                                        dtBatchRow("TX_CODE") = CType(ItemDetail.FindControl("hidTxCode"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_MRPTYPE") = CType(ItemDetail.FindControl("hidMrpType"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_PURTYPE") = CType(ItemDetail.FindControl("hidPurType"), HtmlInputHidden).Value
                                        dtBatchRow("ITN_ORIGINALMRP") = CType(ItemDetail.FindControl("hidOrgMRP"), HtmlInputHidden).Value
                                        dtBatchRow("SUC_NAME") = CType(ItemDetail.FindControl("txtSupplier"), HtmlInputText).Value
                                        dtBatchRow("BATCH") = CType(ItemDetail.FindControl("hdnBatch"), HtmlInputHidden).Value
                                        dtBatchRow("ITD_EXPDATE") = CType(ItemDetail.FindControl("txtExpDate"), HtmlInputText).Value
                                        dtBatchRow("ITN_QTY") = CType(ItemDetail.FindControl("txtQty"), HtmlInputText).Value
                                        dtBatchRow("ITN_PRATE") = CType(ItemDetail.FindControl("txtRate"), HtmlInputText).Value
                                        dtBatchRow("ITN_MRP") = CType(ItemDetail.FindControl("txtMRP"), HtmlInputText).Value
                                        dtBatchRow("PQTY") = CType(ItemDetail.FindControl("txtPQty"), HtmlInputText).Value
                                        dtBatchRow("TXC_DESC") = CType(ItemDetail.FindControl("txtTax"), HtmlInputText).Value
                                        dtBatchRow("REMARKS") = CType(ItemDetail.FindControl("txtRemarks"), HtmlInputText).Value
                                        dtBatchRow("SAVED") = CType(ItemDetail.FindControl("hidSaved"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_TYPE") = CType(ItemDetail.FindControl("hidItcType"), HtmlInputHidden).Value
                                        dtBatchRow("ITC_NEW") = CType(ItemDetail.FindControl("hidItcNew"), HtmlInputHidden).Value
                                        dtbatchFootMain.Rows.Add(dtBatchRow)
                                    Next

                                    dtRowFoor("BatchDetails") = dtbatchFootMain
                                    dtFoor.Rows.Add(dtRowFoor)
                                End If
                            End With
                        Next
                    End With

                    dtFoor.AcceptChanges()
                    RptrAdjustItem.DataSource = dtFoor
                    RptrAdjustItem.DataBind()
                    ' The DataBind recreates every nested batch repeater empty, so each remaining
                    ' item's RptrAdjBatch is rebound from its own BatchDetails, in row order.
                    For Each items As RepeaterItem In RptrAdjustItem.Items
                        ' ItemIndex equals the row index in dtFoor, because the repeater was bound
                        ' from dtFoor just above, in the same order.
                        CType(items.FindControl("RptrAdjBatch"), Repeater).DataSource = CType(dtFoor.Rows(items.ItemIndex)("BatchDetails"), Data.DataTable)
                        CType(items.FindControl("RptrAdjBatch"), Repeater).DataBind()
                    Next
                Case "EditBatch"
                    ' hdnTempItemCode tells btnAddBatchDetails to write the batches back into this
                    ' item's row instead of into the footer.
                    hdnTempItemCode.Value = e.CommandArgument
                    ' Edit mode E makes the next AddBatch skip its duplicate check and its stock
                    ' query. It also makes AddRow update the item in place without copying footer
                    ' batches.
                    hdnmode.Value = "E"
                    Dim dtbatchFootMain As New Data.DataTable
                    Dim batchRowmain As Data.DataRow
                    ' Filled below from the chosen item's nested batches and bound into the
                    ' dialog, so the edit starts from the item's batch list as it stands rather
                    ' than from a new stock query.
                    dtbatchFootMain.Columns.Add("Slno")
                    dtbatchFootMain.Columns.Add("IT_CODE")
                    dtbatchFootMain.Columns.Add("ITC_SLNO")
                    dtbatchFootMain.Columns.Add("SU_CODE")
                    dtbatchFootMain.Columns.Add("ITC_DOCNO")
                    dtbatchFootMain.Columns.Add("ITD_DOCDT")
                    dtbatchFootMain.Columns.Add("ITC_DOCTYPE")
                    dtbatchFootMain.Columns.Add("ITN_STRIP")
                    dtbatchFootMain.Columns.Add("ITN_PACK")
                    dtbatchFootMain.Columns.Add("TX_CODE")
                    dtbatchFootMain.Columns.Add("ITC_MRPTYPE")
                    dtbatchFootMain.Columns.Add("ITC_PURTYPE")
                    dtbatchFootMain.Columns.Add("ITN_ORIGINALMRP")
                    dtbatchFootMain.Columns.Add("SUC_NAME")
                    dtbatchFootMain.Columns.Add("BATCH")
                    dtbatchFootMain.Columns.Add("ITD_EXPDATE")
                    dtbatchFootMain.Columns.Add("ITN_QTY")
                    dtbatchFootMain.Columns.Add("ITN_PRATE")
                    dtbatchFootMain.Columns.Add("ITN_MRP")
                    dtbatchFootMain.Columns.Add("PQTY")
                    dtbatchFootMain.Columns.Add("TXC_DESC")
                    dtbatchFootMain.Columns.Add("REMARKS")
                    dtbatchFootMain.Columns.Add("ITC_TYPE")
                    dtbatchFootMain.Columns.Add("ITC_NEW")
                    dtbatchFootMain.Columns.Add("SAVED")
                    dtbatchFootMain.Columns.Add("REMOVED")
                    For Each batchmain As RepeaterItem In RptrAdjustItem.Items
                        ' The command argument is compared with the trimmed hidden item code. The
                        ' first match is loaded, and Exit For ends the search.
                        If e.CommandArgument = CType(batchmain.FindControl("hdnItCode"), HtmlInputHidden).Value.Trim Then
                            ' The item's header values are copied into the footer, so AddRow later
                            ' writes them back onto the same row.
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("txt_Item"), HtmlInputText).Value = CType(batchmain.FindControl("hdnItName"), HtmlInputHidden).Value
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("hdnFootItCode"), HtmlInputHidden).Value = CType(batchmain.FindControl("hdnItCode"), HtmlInputHidden).Value
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("hdnFootCatCode"), HtmlInputHidden).Value = CType(batchmain.FindControl("hdnCatCode"), HtmlInputHidden).Value
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("txt_ItemCategory"), HtmlInputText).Value = CType(batchmain.FindControl("hdnCatName"), HtmlInputHidden).Value
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("txt_ItemAlias"), HtmlInputText).Value = CType(batchmain.FindControl("hdnItAlias"), HtmlInputHidden).Value
                            ' hidAdjFootSlNo lets the following AddRow recognise this item as an
                            ' edit and leave it out of its duplicate check.
                            CType(RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0).FindControl("hidAdjFootSlNo"), HtmlInputHidden).Value = CType(batchmain.FindControl("hdnAdjSlno"), HtmlInputHidden).Value

                            Dim rptAdjBatch As Repeater = CType(batchmain.FindControl("RptrAdjBatch"), Repeater)
                            For Each batchItemDetail As RepeaterItem In rptAdjBatch.Items
                                batchRowmain = dtbatchFootMain.NewRow
                                batchRowmain("SLNO") = CType(batchItemDetail.FindControl("hidSlno"), HtmlInputHidden).Value
                                batchRowmain("IT_CODE") = CType(batchItemDetail.FindControl("hidItCode"), HtmlInputHidden).Value
                                batchRowmain("ITC_SLNO") = CType(batchItemDetail.FindControl("hidItcSlno"), HtmlInputHidden).Value
                                batchRowmain("SU_CODE") = CType(batchItemDetail.FindControl("hidSuCode"), HtmlInputHidden).Value
                                batchRowmain("ITC_DOCNO") = CType(batchItemDetail.FindControl("hidDocNo"), HtmlInputHidden).Value
                                batchRowmain("ITD_DOCDT") = CType(batchItemDetail.FindControl("hidDocDate"), HtmlInputHidden).Value
                                batchRowmain("ITC_DOCTYPE") = CType(batchItemDetail.FindControl("hidDocType"), HtmlInputHidden).Value
                                batchRowmain("ITN_STRIP") = CType(batchItemDetail.FindControl("hidStrip"), HtmlInputHidden).Value
                                batchRowmain("ITN_PACK") = CType(batchItemDetail.FindControl("hidPack"), HtmlInputHidden).Value
                                batchRowmain("TX_CODE") = CType(batchItemDetail.FindControl("hidTxCode"), HtmlInputHidden).Value
                                batchRowmain("ITC_MRPTYPE") = CType(batchItemDetail.FindControl("hidMrpType"), HtmlInputHidden).Value
                                batchRowmain("ITC_PURTYPE") = CType(batchItemDetail.FindControl("hidPurType"), HtmlInputHidden).Value
                                batchRowmain("ITN_ORIGINALMRP") = CType(batchItemDetail.FindControl("hidOrgMRP"), HtmlInputHidden).Value
                                batchRowmain("SUC_NAME") = CType(batchItemDetail.FindControl("txtSupplier"), HtmlInputText).Value
                                batchRowmain("BATCH") = CType(batchItemDetail.FindControl("hdnBatch"), HtmlInputHidden).Value
                                batchRowmain("ITD_EXPDATE") = CType(batchItemDetail.FindControl("txtExpDate"), HtmlInputText).Value
                                batchRowmain("ITN_QTY") = CType(batchItemDetail.FindControl("txtQty"), HtmlInputText).Value
                                batchRowmain("ITN_PRATE") = CType(batchItemDetail.FindControl("txtRate"), HtmlInputText).Value
                                batchRowmain("ITN_MRP") = CType(batchItemDetail.FindControl("txtMRP"), HtmlInputText).Value
                                batchRowmain("PQTY") = CType(batchItemDetail.FindControl("txtPQty"), HtmlInputText).Value
                                batchRowmain("TXC_DESC") = CType(batchItemDetail.FindControl("txtTax"), HtmlInputText).Value
                                batchRowmain("REMARKS") = CType(batchItemDetail.FindControl("txtRemarks"), HtmlInputText).Value
                                batchRowmain("SAVED") = CType(batchItemDetail.FindControl("hidSaved"), HtmlInputHidden).Value
                                batchRowmain("ITC_TYPE") = CType(batchItemDetail.FindControl("hidItcType"), HtmlInputHidden).Value
                                batchRowmain("ITC_NEW") = CType(batchItemDetail.FindControl("hidItcNew"), HtmlInputHidden).Value
                                dtbatchFootMain.Rows.Add(batchRowmain)
                                dtbatchFootMain.AcceptChanges()
                            Next
                            Exit For
                        End If
                    Next


                    ' If no item matched, the table stays empty and the dialog opens with no rows,
                    ' while hdnmode is still E.
                    rptBatchdetails.DataSource = dtbatchFootMain
                    rptBatchdetails.DataBind()
                    divBatchDetails.Visible = True
                    rptBatchdetails.Controls(rptBatchdetails.Controls.Count - 1).Controls(0).FindControl("txtFootSupplier").Focus()
                Case "ClearTxt"

                    With RptrAdjustItem.Controls(RptrAdjustItem.Controls.Count - 1).Controls(0)
                        CType(.FindControl("txt_ItemCategory"), HtmlInputText).Value = String.Empty
                        ' With hidAdjFootSlNo and the codes cleared, the next AddRow finds no
                        ' edited row and treats the footer as a new item. hdnmode is not reset
                        ' here.
                        CType(.FindControl("hidAdjFootSlNo"), HtmlInputHidden).Value = String.Empty
                        CType(.FindControl("hdnFootCatCode"), HtmlInputHidden).Value = String.Empty
                        CType(.FindControl("hdnFootItCode"), HtmlInputHidden).Value = String.Empty
                        CType(.FindControl("txt_ItemAlias"), HtmlInputText).Value = String.Empty
                        CType(.FindControl("txt_Item"), HtmlInputText).Value = String.Empty
                        ' The batch dialog is hidden as well, but its rows are not cleared.
                        divBatchDetails.Visible = False
                    End With
            End Select

        Catch ex As Exception
            ' Unlike the other handlers, failures here are also shown to the user.
            _genfun.RunScript(Me, "ShowError('Error','Error');", True)
            ' The exception is also logged, in the same format as the other handlers.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try

    End Sub

    ''' <summary>
    ''' Saves every batch of every item in one call. The only check made before SaveData is the
    ''' empty-grid check; SaveData returns False for any failure, and each outcome shows one
    ''' message.
    ''' </summary>
    Protected Sub btSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.ServerClick
        If RptrAdjustItem.Items.Count = 0 Then
            _genfun.RunScript(Me, "ShowError('Warning','Add Any Item');", False)
            ' Every exit path re-enables btSave on the client, including this early one.
            _genfun.RunScript(Me, "$('#btSave').removeAttr('disabled');", False)
            Exit Sub
        End If

        ' The history is refreshed only after a successful save.
        If SaveData() = True Then
            ' The history is reloaded with the dates currently in the two date fields.
            FillStockAdjustmentHistory()
            _genfun.RunScript(Me, "ShowError('Info','Data Saved');", False)
        Else
            _genfun.RunScript(Me, "ShowError('Error','Error Cannot Save');", False)
        End If
        _genfun.RunScript(Me, "$('#btSave').removeAttr('disabled');", False)
    End Sub

    ''' <summary>
    ''' Builds one DTO for each batch row across all items, sends the list to the BLL in one call,
    ''' and returns True only when the BLL answers with a Boolean True. Any exception, including a
    ''' failed conversion of posted text, makes it return False.
    ''' </summary>
    Public Function SaveData() As Boolean
        Try
            ' The list is built for all items before the save, so a conversion failure in any row
            ' stops everything before the BLL is called.
            Dim lines As New List(Of StoreStockAdjustmentDto)
            Dim saved As Object


            For i As Integer = 0 To RptrAdjustItem.Items.Count - 1
                Dim rptrow = RptrAdjustItem.Items(i)
                Dim line As StoreStockAdjustmentDto
                Dim rptAdjBatch As Repeater
                rptAdjBatch = CType(rptrow.FindControl("RptrAdjBatch"), Repeater)

                ' Every row of the item's nested repeater becomes one line; none is skipped here.
                For Each itemdetail As RepeaterItem In rptAdjBatch.Items

                    line = New StoreStockAdjustmentDto
                    ' Posted text is converted to the DTO and parameter types implicitly. A blank
                    ' quantity, rate or MRP throws on conversion to Double, and SaveData then
                    ' returns False.
                    line.StockSlNo = CType(itemdetail.FindControl("hidSlno"), HtmlInputHidden).Value
                    line.SupplierCode = CType(itemdetail.FindControl("hidSuCode"), HtmlInputHidden).Value
                    ' The item code comes from the outer grid row, not from the batch row's
                    ' hidItCode.
                    line.ItemCode = CType(rptrow.FindControl("hdnItCode"), HtmlInputHidden).Value
                    line.ItemType = CType(itemdetail.FindControl("hidItcType"), HtmlInputHidden).Value
                    ' The batch number comes from the hidden hdnBatch copy, as in the other
                    ' rebuilds.
                    line.ItemBatchNo = CType(itemdetail.FindControl("hdnBatch"), HtmlInputHidden).Value
                    ' The expiry text is parsed as dd/MM/yyyy straight into the DTO's ItemExpDate,
                    ' and the result of ConvertToDate is not checked here.
                    _genfun.ConvertToDate(CType(itemdetail.FindControl("txtExpDate"), HtmlInputText).Value, line.ItemExpDate, "dd/MM/yyyy")
                    line.ItcNew = CType(itemdetail.FindControl("hidItcNew"), HtmlInputHidden).Value
                    ' Quantities are turned into base units and rates into per-unit values, which
                    ' is why the saved purchase and MRP types are N. Example with pack 10 and
                    ' strip 5: 2 boxes (B) become 2 * 10 * 5 = 100, and a box rate of 500 becomes
                    ' 500 / 10 / 5 = 10.
                    line.Qty = QtyAndRateTypeConvertion(CType(itemdetail.FindControl("txtPQty"), HtmlInputText).Value, _
                            CType(itemdetail.FindControl("hidPurType"), HtmlInputHidden).Value, _
                           Val(CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value), _
                            Val(CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value), "QTY")
                    line.PurType = "N"
                    ' Example with pack 10, strip 5 and purchase type P: a pack rate of 30 becomes
                    ' 30 / 10 = 3, and 4 packs become 40.
                    line.PurRate = QtyAndRateTypeConvertion(CType(itemdetail.FindControl("txtRate"), HtmlInputText).Value, _
                            CType(itemdetail.FindControl("hidPurType"), HtmlInputHidden).Value, _
                            Val(CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value), _
                            Val(CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value), "RATE")
                    line.MrpType = "N"

                    ' The original MRP comes from the hidden hidOrgMRP and the MRP from the
                    ' visible txtMRP. Both are scaled by the MRP type, not by the purchase type.
                    line.OrgMrp = QtyAndRateTypeConvertion(CType(itemdetail.FindControl("hidOrgMRP"), HtmlInputHidden).Value, _
                            CType(itemdetail.FindControl("hidMrpType"), HtmlInputHidden).Value, _
                            Val(CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value), _
                            Val(CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value), "RATE")
                    line.Mrp = QtyAndRateTypeConvertion(CType(itemdetail.FindControl("txtMRP"), HtmlInputText).Value, _
                            CType(itemdetail.FindControl("hidMrpType"), HtmlInputHidden).Value, _
                             Val(CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value), _
                             Val(CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value), "RATE")
                    line.TaxCode = CType(itemdetail.FindControl("hidTxCode"), HtmlInputHidden).Value
                    ' UserCode, StoreCounter and HoCode are read from the session for each line,
                    ' so all lines of one save carry the same user, store and HoCode.
                    line.UserCode = Session("UserCode")
                    line.StcDesc = CType(itemdetail.FindControl("txtRemarks"), HtmlInputText).Value
                    If Len(Trim(CType(itemdetail.FindControl("hidMrpType"), HtmlInputHidden).Value)) = 0 Then
                        line.MrpType = "N"
                    End If
                    line.StCode = Session("StoreCounter")
                    line.MhCode = Session("HoCode")
                    ' PhysicalStock is sent as 0 on every line from this page.
                    line.PhysicalStock = 0.0
                    ' A batch that already has stock (O) keeps the document, serial, pack and
                    ' strip it came with.
                    If line.ItcNew = "O" Then
                        line.ItemDocType = CType(itemdetail.FindControl("hidDocType"), HtmlInputHidden).Value
                        line.ItemSlNo = CType(itemdetail.FindControl("hidItcSlno"), HtmlInputHidden).Value
                        line.ItemDocDate = CType(itemdetail.FindControl("hidDocDate"), HtmlInputHidden).Value
                        line.ItemDocNo = CType(itemdetail.FindControl("hidDocNo"), HtmlInputHidden).Value
                        ' The pack and strip of an O batch come from the row's own hidden fields,
                        ' the same values the conversions above used.
                        line.Strip = Val(CType(itemdetail.FindControl("hidStrip"), HtmlInputHidden).Value)
                        line.Pack = Val(CType(itemdetail.FindControl("hidPack"), HtmlInputHidden).Value)
                    Else
                        ' A new batch is filed under document type A with serial 001 and no
                        ' document. Its pack and strip come from the item record and default to 1
                        ' when missing. CancelStkAdjustment looks up new batches by this document
                        ' type A.
                        line.ItcNew = "N"
                        line.ItemDocType = "A"
                        line.ItemSlNo = "001"
                        line.ItemDocDate = Nothing
                        line.ItemDocNo = ""
                        ' The pack and strip of a new batch are looked up by the batch row's own
                        ' hidItCode, while ItemCode above comes from the outer grid row.
                        Dim dtstkadj = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetPackStripQty(CType(itemdetail.FindControl("hidItCode"), HtmlInputHidden).Value.Trim)
                        If Not (IsNothing(dtstkadj)) And dtstkadj.Rows.Count > 0 Then
                            If Not (IsDBNull(dtstkadj.Rows(0).Item("itn_pack"))) Then
                                ' Example: a null itn_pack with an itn_strip of 10 gives pack 1
                                ' and strip 10, and no row at all gives 1 and 1.
                                line.Pack = dtstkadj.Rows(0).Item("itn_pack")
                            Else
                                line.Pack = 1
                            End If
                            If Not (IsDBNull(dtstkadj.Rows(0).Item("itn_strip"))) Then
                                line.Strip = dtstkadj.Rows(0).Item("itn_strip")
                            Else
                                line.Strip = 1
                            End If
                        Else
                            line.Pack = 1
                            line.Strip = 1
                        End If

                    End If

                    lines.Add(line)

                Next
            Next
            ' All batch rows of all items go to the BLL in a single call.
            saved = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().SaveMultipleStockAdjustment(lines)
            ' Only a Boolean True counts as saved. Any other result falls through to the end of
            ' the function, which returns the default False. After a success the item grid is
            ' emptied.
            If TypeOf (saved) Is Boolean Then
                If (saved) Then
                    ' After a successful save the item grid is reset to no rows, so pressing Save
                    ' again finds an empty grid and is refused.
                    initializeRepeater()
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            ' The exception is not logged here; the caller only reports that the data could not be
            ' saved.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the nil-stock list and fills it with the nil-quantity batches of the item last opened
    ''' in the batch dialog, at the StoreCounter store.
    ''' </summary>
    Protected Sub btnNillBatch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNillBatch.ServerClick

        Try
            _genfun.RunScript(Me, "ShowNilStock();", True)

            ' hdnBatchItCode holds the item that AddBatch last opened in the dialog.
            Dim dtNilqty As Data.DataTable = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetNilQtyBatchesForMultiStockAdjByItemCode(Session("StoreCounter").ToString.Trim, hdnBatchItCode.Value)
            ' With no nil-stock batches, the repeater keeps whatever it showed before.
            If dtNilqty.Rows.Count > 0 Then
                RptNilStock.DataSource = dtNilqty
                RptNilStock.DataBind()
            End If
        Catch ex As Exception
            ' A failure here is only logged, and the list keeps what it showed before.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the ticked nil-stock batches to the batch dialog as new rows with zero quantity, after
    ''' it rebuilds and checks the rows the dialog already posted. A failed check or a duplicate
    ''' stops it, and nothing is rebound.
    ''' </summary>
    Protected Sub btnDrawTable_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDrawTable.ServerClick

        ' Counts the rebuilt rows, then goes on counting for the appended nil-stock rows, so their
        ' SlNo follows the posted ones.
        Dim dtFooterRow As Integer = 0
        Dim i As Integer = 0
        Dim dtFootbatch As New Data.DataTable
        Dim dtRow As Data.DataRow
        Try
            dtFootbatch.Columns.Add("SLNO")
            dtFootbatch.Columns.Add("IT_CODE")
            dtFootbatch.Columns.Add("ITC_SLNO")
            dtFootbatch.Columns.Add("SU_CODE")
            dtFootbatch.Columns.Add("ITC_DOCNO")
            dtFootbatch.Columns.Add("ITD_DOCDT")
            dtFootbatch.Columns.Add("ITC_DOCTYPE")
            dtFootbatch.Columns.Add("ITN_STRIP")
            dtFootbatch.Columns.Add("ITN_PACK")
            dtFootbatch.Columns.Add("TX_CODE")
            dtFootbatch.Columns.Add("ITC_MRPTYPE")
            dtFootbatch.Columns.Add("ITC_PURTYPE")
            dtFootbatch.Columns.Add("ITN_ORIGINALMRP")
            dtFootbatch.Columns.Add("SUC_NAME")
            dtFootbatch.Columns.Add("BATCH")
            dtFootbatch.Columns.Add("ITD_EXPDATE")
            dtFootbatch.Columns.Add("ITN_QTY")
            dtFootbatch.Columns.Add("ITN_PRATE")
            dtFootbatch.Columns.Add("ITN_MRP")
            dtFootbatch.Columns.Add("PQTY")
            dtFootbatch.Columns.Add("TXC_DESC")
            dtFootbatch.Columns.Add("REMARKS")
            dtFootbatch.Columns.Add("ITC_TYPE")
            dtFootbatch.Columns.Add("ITC_NEW")
            dtFootbatch.Columns.Add("SAVED")
            dtFootbatch.Columns.Add("REMOVED")



            ' The posted dialog rows are rebuilt first, with the same rate and MRP checks as
            ' AddRow, so the checked batches come after them.
            For i = 0 To rptBatchdetails.Items.Count - 1
                dtRow = dtFootbatch.NewRow
                dtFooterRow = dtFooterRow + 1
                dtRow("SlNo") = dtFooterRow
                dtRow("SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSlno"), HtmlInputHidden).Value
                dtRow("IT_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItCode"), HtmlInputHidden).Value
                dtRow("ITC_SLNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcSlno"), HtmlInputHidden).Value
                dtRow("SU_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSuCode"), HtmlInputHidden).Value
                dtRow("ITC_DOCNO") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                dtRow("ITD_DOCDT") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocDate"), HtmlInputHidden).Value
                dtRow("ITC_DOCTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidDocType"), HtmlInputHidden).Value
                dtRow("ITN_STRIP") = CType(rptBatchdetails.Items.Item(i).FindControl("hidStrip"), HtmlInputHidden).Value
                dtRow("ITN_PACK") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPack"), HtmlInputHidden).Value
                dtRow("TX_CODE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidTxCode"), HtmlInputHidden).Value
                dtRow("ITC_MRPTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                dtRow("ITC_PURTYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("hidPurType"), HtmlInputHidden).Value
                ' CDbl throws on a blank or non-numeric hidOrgMRP. That ends the whole draw in the
                ' catch, with only a log entry.
                dtRow("ITN_ORIGINALMRP") = CDbl(CType(rptBatchdetails.Items.Item(i).FindControl("hidOrgMRP"), HtmlInputHidden).Value)
                dtRow("SUC_NAME") = CType(rptBatchdetails.Items.Item(i).FindControl("txtSupplier"), HtmlInputText).Value
                dtRow("BATCH") = CType(rptBatchdetails.Items.Item(i).FindControl("hdnBatch"), HtmlInputHidden).Value
                dtRow("ITD_EXPDATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtExpDate"), HtmlInputText).Value
                dtRow("ITN_QTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtQty"), HtmlInputText).Value
                dtRow("ITN_PRATE") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value
                dtRow("ITN_MRP") = CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value
                dtRow("PQTY") = CType(rptBatchdetails.Items.Item(i).FindControl("txtPQty"), HtmlInputText).Value
                dtRow("TXC_DESC") = CType(rptBatchdetails.Items.Item(i).FindControl("txtTax"), HtmlInputText).Value
                dtRow("REMARKS") = CType(rptBatchdetails.Items.Item(i).FindControl("txtRemarks"), HtmlInputText).Value
                dtRow("SAVED") = CType(rptBatchdetails.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value
                dtRow("ITC_TYPE") = CType(rptBatchdetails.Items.Item(i).FindControl("ddlAdjustType"), DropDownList).SelectedItem.Value
                dtRow("ITC_NEW") = CType(rptBatchdetails.Items.Item(i).FindControl("hidItcNew"), HtmlInputHidden).Value

                'ROW PURCHASE RATE VALIDATION  .
                If CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Value.Trim.Length = 0 Then
                    _genfun.RunScript(Me, "ShowError('Warning','Item Purchase Rate cannot be Blank');", False)
                    ' Unlike the dialog's AddRow, these checks focus the failing row's own field.
                    CType(rptBatchdetails.Items.Item(i).FindControl("txtRate"), HtmlInputText).Focus()
                    Exit Sub
                End If
                'ROW MRP VALIDATION  .
                If CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Value.Trim.Length = 0 Then
                    _genfun.RunScript(Me, "ShowError('Warning','Item MRP cannot be Blank');", False)
                    CType(rptBatchdetails.Items.Item(i).FindControl("txtMRP"), HtmlInputText).Focus()
                    Exit Sub
                End If
                'ROW MRP VALIDATION  .
                If Val(CType(rptBatchdetails.Items.Item(i).FindControl("txtMrp"), HtmlInputText).Value) = 0 Then
                    _genfun.RunScript(Me, "ShowError('Warning','Item MRP should be greater than Zero ');", False)
                    CType(rptBatchdetails.Items.Item(i).FindControl("txtMrp"), HtmlInputText).Focus()
                    Exit Sub
                End If

                dtFootbatch.Rows.Add(dtRow)
            Next

            With RptNilStock

                ' Each checked nil-stock batch is appended unless the dialog already holds the
                ' same batch for the same item, serial, document type and document number. The
                ' first such duplicate stops the whole draw, and nothing is rebound.
                For i = 0 To RptNilStock.Items.Count - 1
                    With .Items.Item(i)
                        If CType(.FindControl("chkSelect"), HtmlInputCheckBox).Checked Then

                            dtRow = dtFootbatch.NewRow
                            ' The same batch number under a different document number, document
                            ' type or serial is not a duplicate and is added.
                            If dtFootbatch.Select(" BATCH='" + CType(.FindControl("hidBatchNo"), HtmlInputHidden).Value.Trim + "' and IT_CODE='" + CType(.FindControl("hidItem"), HtmlInputHidden).Value.Trim + "' and ITC_SLNO='" + CType(.FindControl("hiditcslno"), HtmlInputHidden).Value.Trim + "' and ITC_DOCTYPE='" + CType(.FindControl("hiddoctype"), HtmlInputHidden).Value.Trim + "' and ITC_DOCNO='" + CType(.FindControl("hiddocno"), HtmlInputHidden).Value.Trim + "' ").Count > 0 Then
                                _genfun.RunScript(Me, "ShowError('Warning','Batch Already Exist')", False)
                                Exit Sub
                            End If

                            ' A fresh row replaces the one made before the duplicate check, and
                            ' its SlNo continues the count after the posted rows.
                            dtRow = dtFootbatch.NewRow
                            dtFooterRow = dtFooterRow + 1
                            dtRow("SlNo") = dtFooterRow
                            dtRow("IT_CODE") = CType(.FindControl("hidItem"), HtmlInputHidden).Value
                            dtRow("ITC_SLNO") = CType(.FindControl("hiditcslno"), HtmlInputHidden).Value
                            dtRow("SU_CODE") = CType(.FindControl("hidsucode"), HtmlInputHidden).Value
                            dtRow("ITC_DOCNO") = CType(.FindControl("hiddocno"), HtmlInputHidden).Value
                            Dim Saveddate As DateTime = Nothing
                            ' If the document date does not parse, Saveddate keeps the default
                            ' DateTime, and that value is stored.
                            _genfun.ConvertToDate(CType(.FindControl("hiddocdate"), HtmlInputHidden).Value, Saveddate, "dd/MM/yyyy")
                            ' The String column stores the parsed DateTime as text.
                            dtRow("ITD_DOCDT") = Saveddate
                            dtRow("ITC_DOCTYPE") = CType(.FindControl("hiddoctype"), HtmlInputHidden).Value
                            dtRow("ITN_STRIP") = CType(.FindControl("hidItnStrip"), HtmlInputHidden).Value
                            dtRow("ITN_PACK") = CType(.FindControl("hidItnPack"), HtmlInputHidden).Value

                            dtRow("TX_CODE") = CType(.FindControl("hidtaxcode"), HtmlInputHidden).Value
                            dtRow("ITC_MRPTYPE") = CType(.FindControl("hidmrptype"), HtmlInputHidden).Value
                            dtRow("ITC_PURTYPE") = CType(.FindControl("hidpurtype"), HtmlInputHidden).Value
                            ' Val turns a blank or non-numeric hdnOriginalMrp into 0, where the
                            ' CDbl above would throw.
                            dtRow("ITN_ORIGINALMRP") = Val(CType(.FindControl("hdnOriginalMrp"), HtmlInputHidden).Value)
                            dtRow("SUC_NAME") = CType(.FindControl("hdnSupName"), HtmlInputHidden).Value
                            dtRow("BATCH") = CType(.FindControl("hidBatchNo"), HtmlInputHidden).Value
                            dtRow("ITD_EXPDATE") = CType(.FindControl("hidexpdate"), HtmlInputHidden).Value
                            ' Quantities start at zero. btnAddBatchDetails drops rows whose
                            ' adjusted quantity is still zero.
                            dtRow("ITN_QTY") = "0.0"
                            ' The purchase rate and MRP are read from the rendered label text and
                            ' trimmed.
                            dtRow("ITN_PRATE") = CType(.FindControl("lblPurRate"), HtmlGenericControl).InnerText.Trim
                            dtRow("ITN_MRP") = CType(.FindControl("lblMrpRate"), HtmlGenericControl).InnerText.Trim
                            dtRow("PQTY") = "0"
                            ' GetTax is called with an empty search text, the same method the tax
                            ' lookup calls with the user's text. The tax rows are fetched again
                            ' for each ticked row.
                            Dim dtTax = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetTax("")

                            ' The tax description is matched on TX_CODE. A code with no match
                            ' gives an empty description.
                            Dim taxrows As Data.DataRow() = dtTax.Select("TX_CODE='" & dtRow("TX_CODE") & "'")
                            If taxrows.Count > 0 Then
                                dtRow("TXC_DESC") = taxrows(0)("TXC_DESC")
                            Else
                                dtRow("TXC_DESC") = ""
                            End If

                            dtRow("REMARKS") = ""
                            ' Nil-stock rows get adjustment type E, like batches typed in the
                            ' dialog footer.
                            dtRow("ITC_TYPE") = "E"
                            ' These rows are marked new (N), so SaveData files them under document
                            ' type A and replaces the document fields copied above.
                            dtRow("ITC_NEW") = "N"
                            ' SAVED is 1, so the dialog hides edit and delete for these rows.
                            dtRow("SAVED") = "1"
                            dtRow("REMOVED") = ""

                            dtFootbatch.Rows.Add(dtRow)
                        End If
                    End With
                Next

            End With
            dtFootbatch.AcceptChanges()
            ' The dialog is rebound with the posted rows and the appended rows together, and its
            ' footer is recreated empty.
            rptBatchdetails.DataSource = dtFootbatch
            rptBatchdetails.DataBind()

            For Each items As RepeaterItem In RptrAdjustItem.Items
                Dim rptAdjBatch As Repeater
                rptAdjBatch = CType(items.FindControl("RptrAdjBatch"), Repeater)
                rptAdjBatch.DataSource = CType(dtFootbatch.Select("ItemCode='" + CType(items.FindControl("hdnItCode"), HtmlInputHidden).Value.Trim + "'")(0)("BatchDetails"), Data.DataTable)
                rptAdjBatch.DataBind()
            Next


        Catch ex As Exception
            ' A failure is only logged; the dialog keeps its posted rows when the failure comes
            ' before the rebind.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Convert.ToInt32 rounds halves to the even number: 2.5 gives 2 and 3.5 gives 4. Values
    ''' outside the Int32 range throw OverflowException.
    ''' </summary>
    Function ConvertInteger(ByVal x As Decimal) As Integer
        Return Convert.ToInt32(x)
    End Function

#End Region

    ''' <summary>
    ''' Binds the history for the store counter between the two typed dates, which arrive in
    ''' dd/MM/yyyy as set in Page_Load. It also hides the batch dialog, so every call closes it.
    ''' </summary>
    Public Sub FillStockAdjustmentHistory()
        divBatchDetails.Visible = False
        ' The two date fields are passed as typed text, without parsing here, together with an
        ' empty last argument.
        Dim dtHistory As Data.DataTable = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetStockAdjustmentHistory(Session("StoreCounter"), txtFrmDate.Value, txtToDate.Value, "")

        If Not (IsNothing(dtHistory)) And dtHistory.Rows.Count > 0 Then
            ' divcontent is made visible in both branches, so a found history and an empty one
            ' differ only in the repeater's rows.
            divcontent.Visible = True
            rptStockAdjustmentHistory.DataSource = dtHistory
            rptStockAdjustmentHistory.DataBind()
        Else
            ' An empty string is an empty sequence, so binding it clears the repeater. divcontent
            ' stays visible either way.
            rptStockAdjustmentHistory.DataSource = ""
            rptStockAdjustmentHistory.DataBind()
            divcontent.Visible = True
        End If
        ' Focus goes to the search button after every fill, the one in Page_Load included.
        btnSearchHistory.Focus()
    End Sub

    ''' <summary>
    ''' Runs the history search again with the dates now in the two fields; a failure is only
    ''' logged.
    ''' </summary>
    Protected Sub btnSearchHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchHistory.ServerClick
        Try
            FillStockAdjustmentHistory()
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Handles commands from the history rows. Only Delete does anything, and the cancel it starts
    ''' shows its own messages.
    ''' </summary>
    Protected Sub rptStockAdjustmentHistory_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptStockAdjustmentHistory.ItemCommand
        Try
            Select Case e.CommandName
                ' CommandArgument carries the adjustment serial that CancelStkAdjustment cancels.
                Case "Delete"
                    CancelStkAdjustment(e.CommandArgument.ToString())
            End Select
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            ' On failure the client SetDatatable function is also called again.
            _genfun.RunScript(Me, "SetDatatable();", True)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels an adjustment only when the stock row it affected still holds at least the adjusted
    ''' quantity.
    ''' </summary>
    Public Sub CancelStkAdjustment(ByVal stkAdjSlNo As String)
        Try
            Dim dtStockAdj As Data.DataTable
            Dim dtItemDoc As New Data.DataTable
            Dim data_Success As Object
            ' The adjustment is fetched by its serial and the StoreCounter store, and only its
            ' first row is used below.
            dtStockAdj = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetStockAdjustmentByID(stkAdjSlNo, Session("StoreCounter"))
            ' If the adjustment is not found, dtItemDoc stays the empty table created above, and
            ' the "Stock Not Found" branch below handles it.
            If Not (IsNothing(dtStockAdj)) And dtStockAdj.Rows.Count > 0 Then
                ' A new batch has no source document of its own. SaveData files it under document
                ' type A with the adjustment serial as its document number, so its stock row is
                ' looked up by that pair. A batch that already had stock is looked up by the
                ' document it came from.
                If dtStockAdj.Rows(0).Item("ITC_NEW") = "N" Then ''THIS CONDITION CHECKING WHETHER IT'S NEW ITEM OR NOT 
                    ' Example: a new batch saved under adjustment serial S is looked up by item
                    ' code, document number S and document type A at the same store.
                    dtItemDoc = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetItemDetailsByItemCode_DocNo_DocType(dtStockAdj.Rows(0).Item("IT_CODE"), stkAdjSlNo, "A", Session("StoreCounter"))
                Else
                    ' A batch that already had stock is looked up by the document number and type
                    ' stored with the adjustment.
                    dtItemDoc = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().GetItemDetailsByItemCode_DocNo_DocType(dtStockAdj.Rows(0).Item("IT_CODE"), dtStockAdj.Rows(0).Item("ITC_DOCNO"), dtStockAdj.Rows(0).Item("ITC_DOCTYPE"), Session("StoreCounter"))
                End If
            End If
            'THEN CHECK WITH THE ORIGINAL DOCUMNET QUANTITY HAVE ENOUGH STOCK COMPARING TO THAT DOCUMENT QUANTITY
            If Not (IsNothing(dtItemDoc)) And dtItemDoc.Rows.Count > 0 Then
                If Not (Convert.ToDouble(dtStockAdj.Rows(0).Item("ITN_QTY") > Convert.ToDouble(dtItemDoc.Rows(0).Item("ITN_QTY"))) = 0) Then
                    _genfun.RunScript(Me, "ShowError('Warning','Stock Not Found Cannot Delete')", False)
                    Exit Sub
                End If

                ' The serial is trimmed for the cancel call, while the lookups above used it as it
                ' was passed.
                data_Success = New Cylaza.Mediware.CAS.Domain.PharmacyStoreBLL().CancelStockAdjustment(stkAdjSlNo.Trim, Session("StoreCounter"))
                ' A result that is not a Boolean shows no message and leaves the history as it
                ' was.
                If TypeOf (data_Success) Is Boolean Then
                    If CBool(data_Success) Then
                        _genfun.RunScript(Me, "ShowError('Info','Cancelled Successfully');", True)
                        ' The history is refreshed only when the cancel reports success.
                        FillStockAdjustmentHistory()
                    Else
                        _genfun.RunScript(Me, "ShowError('Error','There is an Error');", True)
                    End If
                End If
            Else
                ' Reached when the adjustment itself is missing and also when its stock row is.
                _genfun.RunScript(Me, "ShowError('Warning','Stock Not Found Cannot Delete')", True)
                Exit Sub
            End If

            ' This is set only after CancelStockAdjustment has been called, whatever it returned.
            ' The early exits above leave hdnReopenAdjDialog unchanged.
            hdnReopenAdjDialog.Value = "Y"
        Catch ex As Exception
            ' A failure is only logged, and hdnReopenAdjDialog keeps its value.
            _genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the history search button, by reusing its handler and therefore its error
    ''' logging.
    ''' </summary>
    Protected Sub btnrefresh_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrefresh.ServerClick
        ' The handler does not use its sender or arguments, so Nothing is passed.
        btnSearchHistory_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the history panel: it makes the two server-side containers visible, reloads the
    ''' history, and asks a client script to show the overlay.
    ''' </summary>
    Protected Sub btnViewHistory_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewHistory.ServerClick
        divDisplayUnitEntry.Visible = True
        divBackground.Visible = True
        FillStockAdjustmentHistory()
        ' The overlay is shown and raised to z-index 2, while divDictionary is hidden.
        _genfun.RunScript(Me, "$('#divOverlaymsg').show();$('#divDictionary').hide();$('#divOverlaymsg').css('z-index','2');", True)
    End Sub

    ''' <summary>
    ''' Reverses btnViewHistory by hiding both containers and the overlay. divDictionary, hidden
    ''' when the panel opened, is not shown again here.
    ''' </summary>
    Protected Sub btnCloseRemarks_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnCloseRemarks.Click
        divDisplayUnitEntry.Visible = False
        _genfun.RunScript(Me, "$('#divOverlaymsg').hide();", True)
        divBackground.Visible = False
    End Sub


    ''' <summary>
    ''' Only hides the batch dialog. Its rows and the temporary hidden fields, such as
    ''' hdnTempItemCode and hdnmode, keep their values.
    ''' </summary>
    Protected Sub btnBatchClose_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnBatchClose.Click
        divBatchDetails.Visible = False
    End Sub

    ''' <summary>
    ''' Page methods of the entry fields' lookups: each answers the rows whose text contains the
    ''' search text, as name/value objects.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function GetItems(ByVal searchText As String) As List(Of Dictionary(Of String, Object))
        ' Shared page methods run without a page instance, so no controls or instance fields can
        ' be used, and each call creates its own PharmacyStoreBLL.
        Return LookupRows(New PharmacyStoreBLL().GetItems(searchText))
    End Function

    ''' <summary>
    ''' Supplier lookup, built in the same way as GetItems.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function GetSuppliers(ByVal searchText As String) As List(Of Dictionary(Of String, Object))
        Return LookupRows(New PharmacyStoreBLL().GetSuppliers(searchText))
    End Function

    ''' <summary>
    ''' The tax lookup calls GetTax, the same BLL method that btnDrawTable calls with an empty
    ''' search text.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function GetTaxes(ByVal searchText As String) As List(Of Dictionary(Of String, Object))
        Return LookupRows(New PharmacyStoreBLL().GetTax(searchText))
    End Function

    ''' <summary>
    ''' Turns each row into a dictionary keyed by column name, in column order, so a page method
    ''' returns one name/value object per row. An empty table gives an empty list.
    ''' </summary>
    Private Shared Function LookupRows(ByVal table As Data.DataTable) As List(Of Dictionary(Of String, Object))
        Dim rows As New List(Of Dictionary(Of String, Object))
        For Each row As Data.DataRow In table.Rows
            ' Cast is needed because DataColumnCollection is not a generic collection, and
            ' ToDictionary needs a typed sequence.
            rows.Add(table.Columns.Cast(Of Data.DataColumn)().ToDictionary(Function(c) c.ColumnName, Function(c) row(c)))
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Converts a quantity to base units, or a rate to a per-unit rate. Type B multiplies or
    ''' divides by both PackQty and StripQty, P by PackQty only, and N leaves the value as it is. Any
    ''' other type, including blank, gives 0, and the type match is case-sensitive. Pack and strip
    ''' arrive from Val as Double and are rounded to Integer on the call, with halves going to the
    ''' even number, so 2.5 becomes 2.
    ''' </summary>
    Private Function QtyAndRateTypeConvertion(ByVal value As Double, ByVal valType As String, ByVal PackQty As Integer, ByVal StripQty As Integer, ByVal ConvertionFor As String) As Double
        ' Starts at 0, which is the result for any unmatched type or conversion kind.
        Dim converted As Double = 0
        ' ConvertionFor is upper-cased, so "qty" and "Qty" also work, while valType must match
        ' exactly. Quantities are never rounded; only the rate branches round.
        If ConvertionFor.ToUpper = "QTY" Then
            Select Case valType
                Case "B"
                    converted = value * PackQty * StripQty
                Case "P"
                    ' Example: 3 packs with a PackQty of 10 give 30 base units.
                    converted = value * PackQty
                Case "N"
                    converted = value
            End Select
        ElseIf ConvertionFor.ToUpper = "RATE" Then
            Select Case valType
                Case "B"
                    ' FormatNumber returns text rounded to InveDecimal places with no digit
                    ' grouping, and that text is converted back to Double. With InveDecimal 4, a
                    ' rate of 10 split over a pack of 3 gives 3.3333.
                    converted = FormatNumber(value / PackQty / StripQty, InveDecimal, TriState.True, TriState.False, TriState.False)
                Case "P"
                    ' Example: with InveDecimal 4, a pack rate of 45 with a PackQty of 10 becomes
                    ' 4.5.
                    converted = FormatNumber(value / PackQty, InveDecimal, TriState.True, TriState.False, TriState.False)
                Case "N"
                    ' Type N is only rounded: 12.34567 at 4 decimals becomes 12.3457.
                    converted = FormatNumber(value, InveDecimal, TriState.True, TriState.False, TriState.False)
            End Select
        End If
        Return converted
    End Function


End Class
