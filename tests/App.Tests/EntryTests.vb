Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Entering an adjustment: the batch dialog, the item grid and saving (full postbacks).</summary>
Public Class EntryTests

    ''' <summary>
    ''' The expiry date is one day after today, in the dd/MM/yyyy form the page reads. FillNewBatch
    ''' can then pass the check that expiry must be later than today. The value is fixed once, when
    ''' the class is first used.
    ''' </summary>
    Private Shared ReadOnly Tomorrow As String = DateTime.Today.AddDays(1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ''' <summary>Signs in to S01 with the default tax the page script fills in, and opens the item's batches.</summary>
    Private Shared Function OpenItem(ByVal itemCode As String, ByVal itemName As String) As PageClient
        ' The default tax fields are set before the batches open, because the dialog footer's
        ' txtFootTax and hdnTxCode take their values from them, as the first test checks.
        Dim page = PageClient.SignIn()
        page.Set("hidnewtaxcode", "T05")
        page.Set("hdntaxdesc", "GST 5%")
        page.OpenBatches(itemCode, itemName)
        Return page
    End Function

    ''' <summary>The dialog row ("rptBatchdetails$ctlNN$") that holds the batch.</summary>
    Friend Shared Function Row(ByVal page As PageClient, ByVal batch As String) As String
        ' Finds a dialog row by the value of its hidden batch field. First throws when the batch
        ' is not listed, so a missing batch fails the test here.
        Dim name = page.Fields.First(Function(f) Regex.IsMatch(f.Key, "^rptBatchdetails\$ctl\d+\$hdnBatch$") AndAlso f.Value = batch).Key
        ' Drops "hdnBatch" but keeps the trailing "$", so callers can append a field name. For
        ' example, "rptBatchdetails$ctl02$hdnBatch" gives "rptBatchdetails$ctl02$", and "txtPQty"
        ' can then be added.
        Return name.Substring(0, name.Length - "hdnBatch".Length)
    End Function

    ''' <summary>The batch's stock in the store as the dialog shows it, over all its stock rows, or Nothing when it is not listed.</summary>
    Friend Shared Function Stock(ByVal itemCode As String, ByVal itemName As String, ByVal batch As String) As Double?
        ' Reads the stock on a page of its own, so the caller's page and its fields stay
        ' untouched.
        Dim page = OpenItem(itemCode, itemName)
        Dim rows = page.Fields.Where(Function(f) Regex.IsMatch(f.Key, "^rptBatchdetails\$ctl\d+\$hdnBatch$") AndAlso f.Value = batch).ToList()
        If rows.Count = 0 Then Return Nothing
        ' Adds up txtQty over every dialog row that carries the batch, because one batch can have
        ' several stock rows; rows of 40 and 10 give 50. The invariant culture makes "12.5" parse
        ' the same anywhere.
        Return rows.Sum(Function(f) Double.Parse(page.Fields(f.Key.Replace("hdnBatch", "txtQty")), CultureInfo.InvariantCulture))
    End Function

    ''' <summary>Fills the dialog's entry row with a valid new batch.</summary>
    Friend Shared Sub FillNewBatch(ByVal page As PageClient, ByVal batch As String, ByVal qty As String, Optional ByVal rate As String = "1.5")
        ' Every value passes the dialog's checks: rate 1.5 is above zero and both MRPs of 2.5
        ' exceed it. A caller that passes a rate of 2.5 or more will fail the MRP checks.
        page.Set("txtFootSupplier", "Medline Distributors")
        page.Set("hdnSuCode", "SU01")
        page.Set("txtFootBatch", batch)
        page.Set("txtFootExpDate", Tomorrow)
        page.Set("txtFootTax", "GST 12%")
        page.Set("hdnTxCode", "T12")
        page.Set("txtFootRate", rate)
        page.Set("txtFoorOriginalMrp", "2.5")
        page.Set("txtFootMRP", "2.5")
        page.Set("txtFootPQty", qty)
    End Sub

    Friend Shared Function UniqueBatch() As String
        ' Builds the batch name from the time of day to the millisecond, so each run adds a batch
        ' the database does not hold yet. Two calls in the same millisecond would give the same
        ' name.
        Return "T" & DateTime.Now.ToString("HHmmssfff", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Adds the dialog's rows with a quantity to the footer item and commits it, as the page script does.</summary>
    Friend Shared Sub AddToGrid(ByVal page As PageClient)
        ' No browser script runs here. The test checks that the page asked for a click on the
        ' grid's btnAdd, then makes that click itself.
        page.PostBack("btnAddBatchDetails")
        Assert.Contains("$('#RptrAdjustItem_btnAdd').click();", page.Html)
        page.Click(page.Name("btnAdd"))
    End Sub

    <Fact>
    Public Sub ViewBatchesListsTheItemsStockBatchesWithTheDefaultTax()
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        Assert.Contains("PCM2401", page.DialogBatches())
        Assert.Contains("PCM2405", page.DialogBatches())
        ' The dialog lists only stock rows above zero in the signed-in store, and PCM2310 is
        ' expected to fall outside that list.
        Assert.DoesNotContain("PCM2310", page.DialogBatches())
        Assert.Equal("GST 5%", page.Value("txtFootTax"))
        Assert.Equal("T05", page.Value("hdnTxCode"))
    End Sub

    <Fact>
    Public Sub ViewBatchesKeepsToTheStoreAndRefusesNoItemOrAnItemInTheGrid()
        ' In S02 the same item shows only that store's batch, because the batch query filters on
        ' the store code.
        Dim other = PageClient.SignIn("U001", "S02")
        other.OpenBatches("I001", "Paracetamol 500mg Tablet")
        Assert.Equal({"PCM2401"}, other.DialogBatches())

        Dim page = PageClient.SignIn()
        page.Click(page.Name("btnAddBatch"))
        Assert.True(page.Shows("Warning", "Please select an item"))
        Assert.Empty(page.DialogBatches())

        ' I003 goes into the grid first, so that opening its batches again is refused.
        page.OpenBatches("I003", "Cough Syrup 100ml")
        page.Fields(Row(page, "CSY2403") & "txtPQty") = "1"
        AddToGrid(page)
        page.OpenBatches("I003", "Cough Syrup 100ml")
        Assert.True(page.Shows("Warning", "Request Item Already Added"))
    End Sub

    <Fact>
    Public Sub BatchDialogAddsEditsDeletesAndClearsBatches()
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        Dim batch = UniqueBatch()
        FillNewBatch(page, batch, "30")
        page.Click(page.Name("imgAdd"))
        Assert.Contains(batch, page.DialogBatches())
        Dim added = Row(page, batch)
        Assert.Equal("30", page.Fields(added & "txtPQty"))

        ' imgEdit loads the row back into the footer. The next imgAdd replaces that row instead of
        ' adding a second one, so the count stays at 1 with quantity 45.
        page.Click(added & "imgEdit")
        Assert.Equal(batch, page.Value("txtFootBatch"))
        page.Set("txtFootPQty", "45")
        page.Click(page.Name("imgAdd"))
        Assert.Equal(1, page.DialogBatches().Where(Function(b) b = batch).Count())
        Assert.Equal("45", page.Fields(Row(page, batch) & "txtPQty"))

        ' Deleting removes only the new batch; the stock batches stay.
        page.Click(Row(page, batch) & "imgDelete")
        Assert.DoesNotContain(batch, page.DialogBatches())
        Assert.Contains("PCM2401", page.DialogBatches())

        FillNewBatch(page, batch, "5")
        ' ImageButton4 empties the footer, hidden supplier code included.
        page.Click(page.Name("ImageButton4"))
        Assert.Equal("", page.Value("txtFootBatch"))
        Assert.Equal("", page.Value("hdnSuCode"))
    End Sub

    ''' <summary>
    ''' Each case starts from a valid new batch and breaks one field. "2028-12-31" is in the wrong
    ''' date format. "today" is swapped for today's date, which must be refused because expiry has
    ''' to be later than today.
    ''' </summary>
    <Theory>
    <InlineData("hdnSuCode", "", "Supplier not selected")>
    <InlineData("txtFootBatch", "", "Enter Batch")>
    <InlineData("txtFootBatch", "PCM2401", "Batch Already Exist")>
    <InlineData("txtFootExpDate", "", "Expiry Date Cannot be Empty")>
    <InlineData("txtFootExpDate", "2028-12-31", "Error in Expiry Date")>
    <InlineData("txtFootExpDate", "today", "Expiry Date should be greater than Sysdate")>
    <InlineData("hdnTxCode", "", "Tax Not Selected")>
    <InlineData("txtFootRate", "0", "Item Purchase Rate should be greater than Zero ")>
    <InlineData("txtFoorOriginalMrp", "1", "Original MRP should be greater than Purchase rate")>
    <InlineData("txtFootMRP", "1", "MRP should be greater than Purchase rate")>
    <InlineData("txtFootPQty", "", "Item Qty Cannot be Blank")>
    Public Sub BatchDialogAddRowRefusesAnIncompleteBatch(ByVal field As String, ByVal value As String, ByVal message As String)
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        Dim before = page.DialogBatches().Count
        FillNewBatch(page, UniqueBatch(), "10")
        page.Set(field, If(value = "today", DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), value))
        page.Click(page.Name("imgAdd"))
        ' The message doubles as the failure text, so a failing case names itself.
        Assert.True(page.Shows("Warning", message), message)
        ' An unchanged row count shows the refused batch was not added.
        Assert.Equal(before, page.DialogBatches().Count)
    End Sub

    <Fact>
    Public Sub CloseTheBatchDialog()
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        ' The dialog's markup is rendered only while it is open.
        Assert.Contains("id=""divBatchDetails""", page.Html)
        page.Click("btnBatchClose")
        Assert.DoesNotContain("id=""divBatchDetails""", page.Html)
    End Sub

    <Fact>
    Public Sub AddBatchDetailsMovesTheRowsWithAQuantityIntoTheItem()
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        ' Only rows with a quantity move into the item. Here that is stock batch PCM2401 with 2
        ' and the new batch with 30, in dialog order; ctl01 is the first grid item.
        page.Fields(Row(page, "PCM2401") & "txtPQty") = "2"
        Dim batch = UniqueBatch()
        FillNewBatch(page, batch, "30")
        page.Click(page.Name("imgAdd"))
        AddToGrid(page)
        Assert.Equal({"I001"}, page.GridItems())
        Dim batches = page.Fields.Where(Function(f) f.Key.StartsWith("RptrAdjustItem$ctl01$RptrAdjBatch$") AndAlso f.Key.EndsWith("$hdnBatch")).Select(Function(f) f.Value).ToList()
        Assert.Equal({"PCM2401", batch}, batches)
    End Sub

    <Theory>
    <InlineData("hidSuCode", "Supplier Cannot be Blank")>
    <InlineData("hidTxCode", "Tax Cannot be Blank")>
    Public Sub AddBatchDetailsStopsAtARowWithoutSupplierOrTax(ByVal field As String, ByVal message As String)
        Dim page = OpenItem("I001", "Paracetamol 500mg Tablet")
        Dim row1 = Row(page, "PCM2401")
        page.Fields(row1 & "txtPQty") = "2"
        ' Emptying the row's hidden supplier or tax code stops btnAddBatchDetails with a warning.
        ' The row stays in the dialog and nothing reaches the grid.
        page.Fields(row1 & field) = ""
        page.PostBack("btnAddBatchDetails")
        Assert.True(page.Shows("Warning", message))
        Assert.Contains("PCM2401", page.DialogBatches())
        Assert.Empty(page.GridItems())
    End Sub

    <Fact>
    Public Sub ItemGridAddsEditsDeletesAndClearsItems()
        ' The stock is read before any change, so the final check can compare against it; for
        ' example, 100 before should give 120 after.
        Dim amoxicillin = Stock("I002", "Amoxicillin 250mg Capsule", "AMX2402")
        Dim page = PageClient.SignIn()
        page.Set("hdnFootItCode", "I003")
        page.Set("txt_Item", "Cough Syrup 100ml")
        ' btnAdd with no batches chosen warns and asks the browser to click Add Batch instead.
        page.Click(page.Name("btnAdd"))
        Assert.True(page.Shows("Warning", "No Batch Selected"))
        Assert.Contains("$('#RptrAdjustItem_btnAddBatch').click();", page.Html)
        Assert.Empty(page.GridItems())

        page.OpenBatches("I003", "Cough Syrup 100ml")
        page.Fields(Row(page, "CSY2403") & "txtPQty") = "1"
        AddToGrid(page)
        page.OpenBatches("I002", "Amoxicillin 250mg Capsule")
        page.Fields(Row(page, "AMX2402") & "txtPQty") = "1"
        AddToGrid(page)
        Assert.Equal({"I003", "I002"}, page.GridItems())

        ' ctl01 is I003, the first grid item. Its dialog reopens with the saved quantity.
        ' Re-adding with 4 updates that item in place, so the grid keeps two items.
        page.Click("RptrAdjustItem$ctl01$btnViewBatch")
        Assert.Equal(1.0, Double.Parse(page.Fields(Row(page, "CSY2403") & "txtPQty"), CultureInfo.InvariantCulture))
        page.Fields(Row(page, "CSY2403") & "txtPQty") = "4"
        AddToGrid(page)
        Assert.Equal({"I003", "I002"}, page.GridItems())
        Assert.Equal(4.0, Double.Parse(page.Fields("RptrAdjustItem$ctl01$RptrAdjBatch$ctl01$txtPQty"), CultureInfo.InvariantCulture))

        ' After I003 is deleted, I002 moves up to ctl01.
        page.Click("RptrAdjustItem$ctl01$btnDelete")
        Assert.Equal({"I002"}, page.GridItems())
        ' The item that stays keeps its batch and quantity.
        Assert.Equal("AMX2402", page.Fields("RptrAdjustItem$ctl01$RptrAdjBatch$ctl01$hdnBatch"))
        Assert.Equal(1.0, Double.Parse(page.Fields("RptrAdjustItem$ctl01$RptrAdjBatch$ctl01$txtPQty"), CultureInfo.InvariantCulture))
        ' After a delete the remaining item can still be edited: 2 packs of 10 are saved.
        page.Click("RptrAdjustItem$ctl01$btnViewBatch")
        page.Fields(Row(page, "AMX2402") & "txtPQty") = "2"
        AddToGrid(page)
        Assert.False(page.Shows("Warning", "Request Item Already Added"))
        Assert.Equal({"I002"}, page.GridItems())
        page.PostBack("btSave")
        Assert.True(page.Shows("Info", "Data Saved"))
        ' The expected stock is read on a fresh page after the save, so it reflects the database
        ' rather than this page's fields.
        Assert.Equal(amoxicillin + 20, Stock("I002", "Amoxicillin 250mg Capsule", "AMX2402"))

        page.Set("hdnFootItCode", "I004")
        page.Set("txt_Item", "Cotton Roll 500g")
        ' btnClear empties both footer item fields.
        page.Click(page.Name("btnClear"))
        Assert.Equal("", page.Value("hdnFootItCode"))
        Assert.Equal("", page.Value("txt_Item"))
    End Sub

End Class
