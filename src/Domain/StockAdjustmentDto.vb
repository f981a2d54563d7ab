Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>One stock adjustment to save: its lines.</summary>
    Public Class StockAdjustmentDto
        Public Property stockAdj As New List(Of StockAdjItemList)
    End Class

End Namespace
