Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>One line of a stock adjustment: a batch of an item in a store and its counted stock.</summary>
    Public Class StockAdjItemList
        ''' <summary>The adjustment's number (shared by all its lines).</summary>
        Public Property Slno As Integer
        ''' <summary>E: excess (counted above the stock), S: shortage.</summary>
        Public Property ItcType As String
        Public Property StoreCode As String
        Public Property ItemCode As String
        ''' <summary>Counted quantity and loose quantity.</summary>
        Public Property PhyStock As Decimal
        Public Property LooseStock As Decimal
        ''' <summary>Quantity and loose quantity of a new batch.</summary>
        Public Property PhyQty As Decimal
        Public Property LooseQty As Decimal
        ''' <summary>O: an existing batch, N: a new batch made by this line.</summary>
        Public Property ItcNew As String
        ''' <summary>Remarks.</summary>
        Public Property StcDesc As String
        Public Property Breakable As String
        Public Property BreakQty As Decimal
        Public Property Batch As String
        Public Property ItemExpiryDate As String
        Public Property ExpiryDate As Date
        Public Property PurRate As Decimal
        Public Property ItemMrp As Decimal
        Public Property OrgMRP As Decimal
        Public Property SuppCode As String
        Public Property Docdt As Date
        Public Property ITNQOH As Decimal
        Public Property ITNLQOH As Decimal
        ''' <summary>The batch's key beside item, store and batch: the document that brought it in.</summary>
        Public Property Doctype As String
        Public Property Docno As String
        Public Property ItcSlno As String
        ''' <summary>The loose quantity the batch is left with.</summary>
        Public Property RemLooseQty As Decimal
        Public Property ItnStrip As Decimal
        Public Property ItnPack As Decimal
        Public Property MrpType As String
        Public Property Purtype As String
        Public Property TxCode As String
    End Class

End Namespace
