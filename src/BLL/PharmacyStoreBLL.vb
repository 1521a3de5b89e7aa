Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Pharmacy store data for the stock adjustment page: settings, batches, the tax list, and
    ''' saving and cancelling adjustments. Stock quantities are in base units.
    ''' </summary>
    Public Class PharmacyStoreBLL

        Private Const DbDate As String = "yyyy-MM-dd HH:mm:ss"

        ''' <summary>The inventory settings of the signed-in user's hospital.</summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return Query("InventorySettings", "SELECT HON_INVENTORYDECIMAL FROM MST_HOSPITAL WHERE MH_CODE = @ho", "@ho", Web.HttpContext.Current.Session("HoCode"))
        End Function

        Public Function GetGRNbasedParameters(ByVal storeCode As String) As DataTable
            Return Query("GRNParameters", "SELECT PSC_SUPP_ITEM FROM MST_STORE WHERE ST_CODE = @st", "@st", storeCode)
        End Function

        Public Function GetStoreParams(ByVal storeCode As String) As DataTable
            Return Query("StoreParams", "SELECT PSN_GRNQTYDECIMAL FROM MST_STORE WHERE ST_CODE = @st", "@st", storeCode)
        End Function

        ''' <summary>
        ''' The item's batches that have stock in the store, earliest expiry first. The first row
        ''' gives the page its batch defaults.
        ''' </summary>
        Public Function GetBatchDetailsForMultipleItemStockAdjustment(ByVal itemCode As String, ByVal storeCode As String) As DataTable
            Return Query("BatchDetails", "SELECT ROW_NUMBER() OVER (ORDER BY s.ITD_EXPDATE, s.ITD_DOCDT, s.ITC_DOCNO, s.ITC_SLNO) AS SLNO, s.IT_CODE, s.ITC_SLNO, s.SU_CODE, s.ITC_DOCNO, s.ITD_DOCDT, s.ITC_DOCTYPE, s.ITN_STRIP, s.ITN_PACK, s.TX_CODE, s.ITC_MRPTYPE, s.ITC_PURTYPE, '1' AS SAVED, '' AS REMOVED, 'O' AS ITC_NEW, p.SUC_NAME, s.ITC_BATCHNO AS BATCH, s.ITD_EXPDATE, t.TXC_DESC, s.ITN_QTY, s.ITN_PRATE, s.ITN_ORIGINALMRP, s.ITN_MRP, NULL AS PQTY, '' AS REMARKS, i.MCC_BATCHRQD" &
                " FROM INV_STOCK s JOIN MST_ITEM i ON i.IT_CODE = s.IT_CODE JOIN MST_SUPPLIER p ON p.SU_CODE = s.SU_CODE JOIN MST_TAX t ON t.TX_CODE = s.TX_CODE" &
                " WHERE s.ST_CODE = @st AND s.IT_CODE = @it AND s.ITN_QTY > 0 ORDER BY SLNO", "@st", storeCode, "@it", itemCode)
        End Function

        ''' <summary>The item's batches with no stock left in the store.</summary>
        Public Function GetNilQtyBatchesForMultiStockAdjByItemCode(ByVal storeCode As String, ByVal itemCode As String) As DataTable
            Return Query("NilStock", "SELECT s.ITC_BATCHNO, i.MCC_BATCHRQD, s.SU_CODE, p.SUC_NAME, s.ITC_PURTYPE, s.ITC_MRPTYPE, s.IT_CODE, s.ITC_DOCNO, s.ITD_DOCDT, s.ITC_DOCTYPE, s.ITC_SLNO, s.ITD_EXPDATE, s.TX_CODE, s.ITN_STRIP, s.ITN_PACK, s.ITN_ORIGINALMRP, s.ITN_PRATE, s.ITN_MRP" &
                " FROM INV_STOCK s JOIN MST_ITEM i ON i.IT_CODE = s.IT_CODE JOIN MST_SUPPLIER p ON p.SU_CODE = s.SU_CODE" &
                " WHERE s.ST_CODE = @st AND s.IT_CODE = @it AND s.ITN_QTY = 0 ORDER BY s.ITD_EXPDATE, s.ITC_DOCNO, s.ITC_SLNO", "@st", storeCode, "@it", itemCode)
        End Function

        Public Function GetPackStripQty(ByVal itemCode As String) As DataTable
            Return Query("PackStrip", "SELECT ITN_PACK AS itn_pack, ITN_STRIP AS itn_strip FROM MST_ITEM WHERE IT_CODE = @it", "@it", itemCode)
        End Function

        ''' <summary>The items whose name, alias or category contains the text, for the item lookup.</summary>
        Public Function GetItems(ByVal searchText As String) As DataTable
            Return Query("Items", "SELECT i.IT_CODE, i.ITC_DESC, i.ITC_ALIAS, i.CAT_CODE, c.CAT_DESC FROM MST_ITEM i JOIN MST_CATEGORY c ON c.CAT_CODE = i.CAT_CODE" &
                " WHERE i.ITC_DESC LIKE @f OR i.ITC_ALIAS LIKE @f OR c.CAT_DESC LIKE @f ORDER BY i.ITC_DESC", "@f", "%" & searchText & "%")
        End Function

        ''' <summary>The suppliers whose code or name contains the text, for the supplier lookup.</summary>
        Public Function GetSuppliers(ByVal searchText As String) As DataTable
            Return Query("Suppliers", "SELECT SU_CODE, SUC_NAME FROM MST_SUPPLIER WHERE SU_CODE LIKE @f OR SUC_NAME LIKE @f ORDER BY SUC_NAME", "@f", "%" & searchText & "%")
        End Function

        ''' <summary>The taxes whose code or description contains the text; all of them for "".</summary>
        Public Function GetTax(ByVal searchText As String) As DataTable
            Return Query("Tax", "SELECT TX_CODE, TXC_DESC, TXN_SALETAXPER FROM MST_TAX WHERE TX_CODE LIKE @f OR TXC_DESC LIKE @f ORDER BY TX_CODE", "@f", "%" & searchText & "%")
        End Function

        ''' <summary>
        ''' Saves every row in one transaction; True only when all are saved. An existing batch (O)
        ''' gains stock for excess (E) and loses it for short (S), never below zero. A new batch (N,
        ''' always excess) gets a stock row of document type A, serial 001, whose document number is
        ''' the adjustment serial.
        ''' </summary>
        Public Function SaveMultipleStockAdjustment(ByVal lines As List(Of StoreStockAdjustmentDto)) As Boolean
            Using connection As SqliteConnection = Open(), transaction As SqliteTransaction = connection.BeginTransaction()
                Dim now As String = DateTime.Now.ToString(DbDate, CultureInfo.InvariantCulture)
                For Each line As StoreStockAdjustmentDto In lines
                    If line.ItemType <> "E" AndAlso (line.ItemType <> "S" OrElse line.ItcNew <> "O") Then Return False
                    Dim expiry As Object = If(line.ItemExpDate = Date.MinValue, Nothing, line.ItemExpDate.ToString(DbDate, CultureInfo.InvariantCulture))
                    Dim docNo As String = If(line.ItemDocNo, "").Trim()
                    Dim serial As Long = CLng(Command(connection, "INSERT INTO INV_STOCK_ADJ (ST_CODE, STD_DATE, IT_CODE, ITC_TYPE, ITC_NEW, ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO, ITC_BATCHNO, ITD_EXPDATE, ITN_QTY, ITN_PRATE, ITN_MRP, STC_DESC, STC_USER)" &
                        " VALUES (@st, @now, @it, @type, @new, @doctype, @docno, @slno, @batch, @exp, @qty, @rate, @mrp, @desc, @user); SELECT last_insert_rowid();",
                        "@st", line.StCode, "@now", now, "@it", line.ItemCode, "@type", line.ItemType, "@new", line.ItcNew, "@doctype", line.ItemDocType, "@docno", docNo, "@slno", line.ItemSlNo,
                        "@batch", line.ItemBatchNo, "@exp", expiry, "@qty", line.Qty, "@rate", line.PurRate, "@mrp", line.Mrp, "@desc", line.StcDesc, "@user", line.UserCode).ExecuteScalar())
                    If line.ItcNew = "N" Then
                        docNo = serial.ToString(CultureInfo.InvariantCulture)
                        Command(connection, "UPDATE INV_STOCK_ADJ SET ITC_DOCNO = @docno WHERE ST_SLNO = @id", "@docno", docNo, "@id", serial).ExecuteNonQuery()
                        Command(connection, "INSERT INTO INV_STOCK (ST_CODE, IT_CODE, ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO, ITD_DOCDT, ITC_BATCHNO, ITD_EXPDATE, SU_CODE, TX_CODE, ITN_QTY, ITN_PRATE, ITC_PURTYPE, ITN_MRP, ITN_ORIGINALMRP, ITC_MRPTYPE, ITN_PACK, ITN_STRIP)" &
                            " VALUES (@st, @it, @doctype, @docno, @slno, @now, @batch, @exp, @su, @tx, @qty, @rate, @purtype, @mrp, @orgmrp, @mrptype, @pack, @strip)",
                            "@st", line.StCode, "@it", line.ItemCode, "@doctype", line.ItemDocType, "@docno", docNo, "@slno", line.ItemSlNo, "@now", now, "@batch", line.ItemBatchNo, "@exp", expiry,
                            "@su", line.SupplierCode, "@tx", line.TaxCode, "@qty", line.Qty, "@rate", line.PurRate, "@purtype", line.PurType, "@mrp", line.Mrp, "@orgmrp", line.OrgMrp,
                            "@mrptype", line.MrpType, "@pack", Math.Max(line.Pack, 1), "@strip", Math.Max(line.Strip, 1)).ExecuteNonQuery()
                    ElseIf Command(connection, "UPDATE INV_STOCK SET ITN_QTY = ITN_QTY + @change WHERE ST_CODE = @st AND IT_CODE = @it AND ITC_DOCTYPE = @doctype AND ITC_DOCNO = @docno AND ITC_SLNO = @slno AND ITN_QTY + @change >= 0",
                            "@change", If(line.ItemType = "E", line.Qty, -line.Qty), "@st", line.StCode, "@it", line.ItemCode, "@doctype", line.ItemDocType, "@docno", docNo, "@slno", line.ItemSlNo).ExecuteNonQuery() <> 1 Then
                        Return False
                    End If
                Next
                transaction.Commit()
            End Using
            Return True
        End Function

        ''' <summary>
        ''' The store's adjustments from the first to the last day given (dd/MM/yyyy), cancelled
        ''' ones included, newest first. A non-empty filter keeps one item code. Dates that do not
        ''' parse give no rows.
        ''' </summary>
        Public Function GetStockAdjustmentHistory(ByVal storeCode As String, ByVal fromDate As String, ByVal toDate As String, ByVal filter As String) As DataTable
            Dim first, last As Date
            Dim valid As Boolean = Date.TryParseExact(fromDate, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, first) And
                                   Date.TryParseExact(toDate, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, last)
            Return Query("History", "SELECT a.ST_SLNO, a.IT_CODE, a.ITC_DOCNO, a.ITC_DOCTYPE, a.STD_DATE, i.ITC_DESC, i.MCC_BATCHRQD, a.ITC_BATCHNO, a.ITC_TYPE, a.ITN_QTY, a.ITN_PRATE, a.STC_DESC, COALESCE(u.USC_NAME, a.STC_USER) AS USC_NAME, a.STC_CANCEL, 'N' AS verified" &
                " FROM INV_STOCK_ADJ a JOIN MST_ITEM i ON i.IT_CODE = a.IT_CODE LEFT JOIN MST_USER u ON u.USC_CODE = a.STC_USER" &
                " WHERE @valid = 1 AND a.ST_CODE = @st AND a.STD_DATE >= @from AND a.STD_DATE < @to AND (@f = '' OR a.IT_CODE = @f) ORDER BY a.ST_SLNO DESC",
                "@valid", If(valid, 1, 0), "@st", storeCode, "@from", first.ToString(DbDate, CultureInfo.InvariantCulture), "@to", last.AddDays(1).ToString(DbDate, CultureInfo.InvariantCulture), "@f", If(filter, ""))
        End Function

        Public Function GetStockAdjustmentByID(ByVal stkAdjSlNo As String, ByVal storeCode As String) As DataTable
            Return Query("Adjustment", "SELECT IT_CODE, ITC_NEW, ITC_DOCNO, ITC_DOCTYPE, ITN_QTY FROM INV_STOCK_ADJ WHERE ST_SLNO = @id AND ST_CODE = @st", "@id", stkAdjSlNo.Trim(), "@st", storeCode)
        End Function

        ''' <summary>The item's stock rows of one document in the store.</summary>
        Public Function GetItemDetailsByItemCode_DocNo_DocType(ByVal itemCode As Object, ByVal docNo As Object, ByVal docType As Object, ByVal storeCode As String) As DataTable
            Return Query("ItemDocument", "SELECT ITN_QTY FROM INV_STOCK WHERE ST_CODE = @st AND IT_CODE = @it AND ITC_DOCNO = @docno AND ITC_DOCTYPE = @doctype ORDER BY ITC_SLNO",
                "@st", storeCode, "@it", itemCode, "@docno", Convert.ToString(docNo).Trim(), "@doctype", docType)
        End Function

        ''' <summary>
        ''' Reverses an adjustment that is not yet cancelled on the stock row it changed and marks it
        ''' cancelled. False when it is not found, already cancelled, or the stock would go below zero.
        ''' </summary>
        Public Function CancelStockAdjustment(ByVal stkAdjSlNo As String, ByVal storeCode As String) As Boolean
            Using connection As SqliteConnection = Open(), transaction As SqliteTransaction = connection.BeginTransaction()
                If Command(connection, "UPDATE INV_STOCK SET ITN_QTY = ITN_QTY - (SELECT CASE a.ITC_TYPE WHEN 'E' THEN a.ITN_QTY ELSE -a.ITN_QTY END FROM INV_STOCK_ADJ a WHERE a.ST_SLNO = @id)" &
                        " WHERE (ST_CODE, IT_CODE, ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO) IN (SELECT ST_CODE, IT_CODE, ITC_DOCTYPE, ITC_DOCNO, ITC_SLNO FROM INV_STOCK_ADJ WHERE ST_SLNO = @id AND ST_CODE = @st AND STC_CANCEL = 'N')" &
                        " AND ITN_QTY - (SELECT CASE a.ITC_TYPE WHEN 'E' THEN a.ITN_QTY ELSE -a.ITN_QTY END FROM INV_STOCK_ADJ a WHERE a.ST_SLNO = @id) >= 0",
                        "@id", stkAdjSlNo.Trim(), "@st", storeCode).ExecuteNonQuery() <> 1 Then
                    Return False
                End If
                Command(connection, "UPDATE INV_STOCK_ADJ SET STC_CANCEL = 'Y', STD_CANCELDATE = @now WHERE ST_SLNO = @id", "@now", DateTime.Now.ToString(DbDate, CultureInfo.InvariantCulture), "@id", stkAdjSlNo.Trim()).ExecuteNonQuery()
                transaction.Commit()
            End Using
            Return True
        End Function

    End Class

End Namespace
