Imports Xunit

''' <summary>Nil-stock batches: listing them, drawing them into the dialog and saving them as new batches.</summary>
Public Class NilStockTests

    ''' <summary>
    ''' Opens the item's batch dialog, then the nil-stock list, which the page shows through a
    ''' ShowNilStock script call.
    ''' </summary>
    Private Shared Function ListNilStock(ByVal itemCode As String, ByVal itemName As String) As PageClient
        Dim page = PageClient.SignIn()
        page.OpenBatches(itemCode, itemName)
        page.PostBack("btnNillBatch")
        Assert.Contains("ShowNilStock();", page.Html)
        Return page
    End Function

    Private Shared Function NilBatches(ByVal page As PageClient) As List(Of String)
        ' Reads the hidden batch numbers of the nil-stock repeater rows, in field order.
        Return page.Fields.Where(Function(f) f.Key.StartsWith("RptNilStock$") AndAlso f.Key.EndsWith("$hidBatchNo")).Select(Function(f) f.Value).ToList()
    End Function

    <Fact>
    Public Sub NilStockListsTheItemsEmptyBatchesInTheStore()
        Dim page = ListNilStock("I001", "Paracetamol 500mg Tablet")
        Assert.Contains("PCM2310", NilBatches(page))
        ' PCM2310 is empty and listed, PCM2401 is not, and the syrup has no empty batch.
        Assert.DoesNotContain("PCM2401", NilBatches(page))
        Assert.Empty(NilBatches(ListNilStock("I003", "Cough Syrup 100ml")))
    End Sub

    <Fact>
    Public Sub DrawnNilStockBatchesSaveAsNewBatchesOfTheItem()
        ' If turns a missing stock row (Nothing) into 0.
        Dim before = If(EntryTests.Stock("I005", "Cetirizine 10mg Tablet", "CTZ2302"), 0)
        Dim page = ListNilStock("I005", "Cetirizine 10mg Tablet")
        Assert.Equal({"CTZ2302"}, NilBatches(page))
        Dim listed = page.DialogBatches().Count
        page.Fields("RptNilStock$ctl01$chkSelect") = "on"
        page.PostBack("btnDrawTable")
        Assert.Equal(listed + 1, page.DialogBatches().Count)
        ' Rows are named from ctl01 with two digits, so the drawn row follows the listed ones; for
        ' example, 3 listed gives "rptBatchdetails$ctl04$".
        Dim drawn = "rptBatchdetails$ctl" & (listed + 1).ToString("00") & "$"
        Assert.Equal("CTZ2302", page.Fields(drawn & "hdnBatch"))

        ' Drawing the same batch a second time is refused with a warning instead of adding a
        ' duplicate row.
        page.Fields("RptNilStock$ctl01$chkSelect") = "on"
        page.PostBack("btnDrawTable")
        Assert.True(page.Shows("Warning", "Batch Already Exist"))

        page.Fields(drawn & "txtPQty") = "1"
        EntryTests.AddToGrid(page)
        page.PostBack("btSave")
        Assert.True(page.Shows("Info", "Data Saved"))
        ' A box of 10 packs of 5 is 50 units, filed as a new batch of the item.
        Assert.Equal(before + 50, EntryTests.Stock("I005", "Cetirizine 10mg Tablet", "CTZ2302"))
    End Sub

End Class
