Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The history dialog and cancelling an adjustment.</summary>
Public Class HistoryTests

    Private Shared ReadOnly Today As String = DateTime.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)

    ''' <summary>The history rows' text, newest first, tags removed.</summary>
    Friend Shared Function HistoryRows(ByVal page As PageClient) As List(Of String)
        ' The lazy, Singleline match spans line breaks and stops at the first closing table tag.
        ' If the table is absent, Value is empty and no rows are returned.
        Dim table = Regex.Match(page.Html, "<table id=""tblHistory"".*?</table>", RegexOptions.Singleline).Value
        ' Skip(1) drops the header row. Each row then loses its hidden divs, every remaining tag
        ' becomes a space, and runs of whitespace collapse to one. This gives text such as "1
        ' <today> Cough Syrup 100ml CSY2403 Excess 2.00 ...". The hidden divs must be cut first,
        ' or their text would stay in the row once the tags around it are gone.
        Return Regex.Matches(table, "<tr>.*?</tr>", RegexOptions.Singleline).Cast(Of Match)().Skip(1).
            Select(Function(m) Regex.Replace(Regex.Replace(Regex.Replace(m.Value, "<div[^>]*display:none[^>]*>.*?</div>", "", RegexOptions.Singleline), "<[^>]+>", " "), "\s+", " ").Trim()).ToList()
    End Function

    ''' <summary>Saves one adjustment of a batch and opens the history, where it is the first row.</summary>
    Friend Shared Function SaveAndViewHistory(ByVal itemCode As String, ByVal itemName As String, ByVal batch As String, ByVal qty As String, ByVal type As String) As PageClient
        ' Each call signs in anew with the default user and store. The batch row gets a quantity,
        ' an adjustment type and the remark "damaged" before it is added to the grid and saved.
        Dim page = PageClient.SignIn()
        page.OpenBatches(itemCode, itemName)
        Dim row = EntryTests.Row(page, batch)
        page.Fields(row & "txtPQty") = qty
        page.Fields(row & "ddlAdjustType") = type
        page.Fields(row & "txtRemarks") = "damaged"
        EntryTests.AddToGrid(page)
        page.PostBack("btSave")
        ' Asserting the save here means a failed save fails at this point rather than as a wrong
        ' history row.
        Assert.True(page.Shows("Info", "Data Saved"))
        page.PostBack("btnViewHistory")
        Return page
    End Function

    <Fact>
    Public Sub ViewHistoryShowsTodaysAdjustmentsOfTheStore()
        ' The newest row comes first, so row 0 is this save; type "E" with quantity 2 is shown as
        ' "Excess 2.00".
        Dim page = SaveAndViewHistory("I003", "Cough Syrup 100ml", "CSY2403", "2", "E")
        Assert.Contains("$('#divOverlaymsg').show();", page.Html)
        Assert.Equal(Today, page.Value("txtFrmDate"))
        Assert.Equal("1 " & Today & " Cough Syrup 100ml CSY2403 Excess 2.00 55.00 damaged ravi kumar", HistoryRows(page)(0))

        ' A session in store S02 must not see these rows. All remarks saved through
        ' SaveAndViewHistory go to the default store S01.
        Dim other = PageClient.SignIn("U001", "S02")
        other.PostBack("btnViewHistory")
        Assert.DoesNotContain(HistoryRows(other), Function(r) r.Contains("damaged"))
    End Sub

    <Fact>
    Public Sub SearchHistoryListsTheAdjustmentsBetweenTheDates()
        Dim page = SaveAndViewHistory("I003", "Cough Syrup 100ml", "CSY2403", "1", "E")
        ' A range of yesterday only must exclude the adjustment just saved today.
        Dim yesterday = DateTime.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        page.Set("txtFrmDate", yesterday)
        page.Set("txtToDate", yesterday)
        page.PostBack("btnSearchHistory")
        Assert.Empty(HistoryRows(page))
        ' The test expects the refresh button to apply the From and To dates as well.
        page.Set("txtToDate", Today)
        page.PostBack("btnrefresh")
        Assert.Contains(HistoryRows(page), Function(r) r.Contains("Cough Syrup 100ml"))
        ' An unparseable To date must give an empty list. An error page with a non-OK status would
        ' already throw inside PostBack.
        page.Set("txtToDate", "not a date")
        page.PostBack("btnSearchHistory")
        Assert.Empty(HistoryRows(page))
    End Sub

    <Fact>
    Public Sub CloseTheHistoryDialog()
        Dim page = PageClient.SignIn()
        page.PostBack("btnViewHistory")
        Assert.Contains("id=""divDisplayUnitEntry""", page.Html)
        ' The close control is an image button, so it is sent as a click with x and y rather than
        ' as a postback target.
        page.Click("btnCloseRemarks")
        Assert.DoesNotContain("id=""divDisplayUnitEntry""", page.Html)
        Assert.Contains("$('#divOverlaymsg').hide();", page.Html)
    End Sub

    <Fact>
    Public Sub CancelReversesTheAdjustmentAndMarksItCancelled()
        ' Stock is read first so the checks are relative to whatever earlier tests left.
        Dim before = EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403")
        Dim page = SaveAndViewHistory("I003", "Cough Syrup 100ml", "CSY2403", "3", "E")
        Assert.Equal(before + 3, EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403"))
        ' ctl01 is the repeater's first data row, the adjustment just saved.
        page.Click("rptStockAdjustmentHistory$ctl01$imgView")
        Assert.True(page.Shows("Info", "Cancelled Successfully"))
        Assert.EndsWith("ravi kumar CN", HistoryRows(page)(0))
        Assert.Equal(before, EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403"))

        ' A second cancel of the same row must fail and leave the stock unchanged, so a reversal
        ' is never applied twice.
        page.Click("rptStockAdjustmentHistory$ctl01$imgView")
        Assert.True(page.Shows("Error", "There is an Error"))
        Assert.Equal(before, EntryTests.Stock("I003", "Cough Syrup 100ml", "CSY2403"))
    End Sub

    <Fact>
    Public Sub CancelOfANewBatchEmptiesItsStockRowUnlessItWasUsed()
        Dim page = PageClient.SignIn()
        page.OpenBatches("I001", "Paracetamol 500mg Tablet")
        Dim batch = EntryTests.UniqueBatch()
        EntryTests.FillNewBatch(page, batch, "5")
        ' Name returns the last control ending in imgAdd, the footer's add button.
        page.Click(page.Name("imgAdd"))
        EntryTests.AddToGrid(page)
        page.PostBack("btSave")
        ' A short of 2 on the new batch of 5 leaves 3.
        page = SaveAndViewHistory("I001", "Paracetamol 500mg Tablet", batch, "2", "S")
        Assert.Equal(3, EntryTests.Stock("I001", "Paracetamol 500mg Tablet", batch))

        ' ctl02 is the older row, the batch's creation. It cannot be cancelled while the short
        ' taken from it still stands.
        page.Click("rptStockAdjustmentHistory$ctl02$imgView")
        Assert.True(page.Shows("Warning", "Stock Not Found Cannot Delete"))
        Assert.Equal(3, EntryTests.Stock("I001", "Paracetamol 500mg Tablet", batch))

        page.Click("rptStockAdjustmentHistory$ctl01$imgView")
        Assert.True(page.Shows("Info", "Cancelled Successfully"))
        page.Click("rptStockAdjustmentHistory$ctl02$imgView")
        Assert.True(page.Shows("Info", "Cancelled Successfully"))
        ' Once both are cancelled the batch's stock row is gone, so Stock gives Nothing rather
        ' than 0.
        Assert.Null(EntryTests.Stock("I001", "Paracetamol 500mg Tablet", batch))
    End Sub

End Class
