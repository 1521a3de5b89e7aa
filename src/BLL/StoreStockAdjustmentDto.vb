Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>One batch row of a stock adjustment, as SaveData fills it.</summary>
    Public Class StoreStockAdjustmentDto
        Public Property StockSlNo As String
        Public Property SupplierCode As String
        Public Property ItemCode As String
        ''' <summary>E for excess (stock goes up), S for short (stock goes down).</summary>
        Public Property ItemType As String
        Public Property ItemBatchNo As String
        ''' <summary>Date.MinValue when no expiry was entered.</summary>
        Public Property ItemExpDate As Date
        ''' <summary>O for a batch that has a stock row, N for a new batch.</summary>
        Public Property ItcNew As String
        ''' <summary>Quantity in base units.</summary>
        Public Property Qty As Double
        Public Property PurType As String
        ''' <summary>Purchase rate per base unit.</summary>
        Public Property PurRate As Double
        Public Property MrpType As String
        Public Property OrgMrp As Double
        Public Property Mrp As Double
        Public Property TaxCode As String
        Public Property UserCode As String
        Public Property StcDesc As String
        Public Property StCode As String
        Public Property MhCode As String
        Public Property PhysicalStock As Double
        Public Property ItemDocType As String
        Public Property ItemSlNo As String
        Public Property ItemDocDate As Object
        Public Property ItemDocNo As String
        Public Property Strip As Integer
        Public Property Pack As Integer
    End Class

End Namespace
