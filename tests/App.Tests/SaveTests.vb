Imports System.Globalization
Imports Xunit

''' <summary>Saving the grid's adjustments (btSave).</summary>
Public Class SaveTests

    ''' <summary>
    ''' Unlike SaveAndViewHistory, this reuses the given page and sets no remark, so several items
    ''' can share one save.
    ''' </summary>
    Private Shared Function Adjust(ByVal page As PageClient, ByVal itemCode As String, ByVal itemName As String, ByVal batch As String, ByVal qty As String, ByVal type As String) As PageClient
        page.OpenBatches(itemCode, itemName)
        Dim row = EntryTests.Row(page, batch)
        page.Fields(row & "txtPQty") = qty
        page.Fields(row & "ddlAdjustType") = type
        EntryTests.AddToGrid(page)
        Return page
    End Function

    <Fact>
    Public Sub SaveFilesTheAdjustmentsAndEmptiesTheGrid()
        Dim before = EntryTests.Stock("I001", "Paracetamol 500mg Tablet", "PCM2401")
        Dim page = PageClient.SignIn()
        page.OpenBatches("I001", "Paracetamol 500mg Tablet")
        ' Only the quantity is set, so the row keeps its default adjustment type; the +20 expected
        ' below shows that the default adds stock.
        page.Fields(EntryTests.Row(page, "PCM2401") & "txtPQty") = "2"
        Dim batch = EntryTests.UniqueBatch()
        EntryTests.FillNewBatch(page, batch, "30", "1.25")
        page.Click(page.Name("imgAdd"))
        EntryTests.AddToGrid(page)

        page.PostBack("btSave")
        Assert.True(page.Shows("Info", "Data Saved"))
        ' After saving, the page re-enables the save button by script.
        Assert.Contains("$('#btSave').removeAttr('disabled');", page.Html)
        Assert.Empty(page.GridItems())
        ' 2 packs of 10 are 20 units; the new batch is filed with its own stock and rate per unit.
        Assert.Equal(before + 20, EntryTests.Stock("I001", "Paracetamol 500mg Tablet", "PCM2401"))
        Assert.Equal(30, EntryTests.Stock("I001", "Paracetamol 500mg Tablet", batch))
        ' A fresh session reads the rate as it was filed, not as it is held in this page's fields.
        Dim reopened = PageClient.SignIn()
        reopened.OpenBatches("I001", "Paracetamol 500mg Tablet")
        Assert.Equal("1.25", reopened.Fields(EntryTests.Row(reopened, batch) & "txtRate"))
    End Sub

    <Fact>
    Public Sub SaveTakesAShortOffTheStockInBaseUnits()
        Dim before = EntryTests.Stock("I002", "Amoxicillin 250mg Capsule", "AMX2402")
        Dim page = Adjust(PageClient.SignIn(), "I002", "Amoxicillin 250mg Capsule", "AMX2402", "1", "S")
        page.PostBack("btSave")
        Assert.True(page.Shows("Info", "Data Saved"))
        ' A short of 1 pack of 10 removes 10 base units.
        Assert.Equal(before - 10, EntryTests.Stock("I002", "Amoxicillin 250mg Capsule", "AMX2402"))
    End Sub

    <Fact>
    Public Sub SaveAsksForAnItemOnAnEmptyGrid()
        Dim page = PageClient.SignIn()
        page.PostBack("btSave")
        Assert.True(page.Shows("Warning", "Add Any Item"))
        Assert.Contains("$('#btSave').removeAttr('disabled');", page.Html)
    End Sub

    <Fact>
    Public Sub SaveKeepsNothingWhenARowCannotBeSaved()
        Dim syrup = EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403")
        ' This item has no batches, so its batch is the empty string.
        Dim cotton = EntryTests.Stock("I004", "Cotton Roll 500g", "")
        Dim page = Adjust(PageClient.SignIn(), "I003", "Cough Syrup 100ml", "CSY2403", "1", "E")
        ' The short is one more than the stock, so this row cannot be saved.
        Adjust(page, "I004", "Cotton Roll 500g", "", CStr(cotton + 1), "S")
        Assert.Equal({"I003", "I004"}, page.GridItems())
        page.PostBack("btSave")
        Assert.True(page.Shows("Error", "Error Cannot Save"))
        ' Neither row is kept: the syrup's excess is rolled back with the failed short.
        Assert.Equal(syrup, EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403"))
        Assert.Equal(cotton, EntryTests.Stock("I004", "Cotton Roll 500g", ""))
    End Sub

End Class
