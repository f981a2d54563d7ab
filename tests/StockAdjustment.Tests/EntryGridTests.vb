''' <summary>The entry grid's lines (add, new batch, edit, delete, clear).</summary>
Public Class EntryGridTests

    ''' <summary>
    ''' Looks in the current page HTML for the exact ShowError('Warning', message) script text, so a
    ''' message must match character for character, leading space included.
    ''' </summary>
    Private Shared Function ShowsError(page As PageClient, message As String) As Boolean
        Return page.Html.Contains("ShowError('Warning','" & message & "')")
    End Function

    <Fact>
    Public Sub AddPutsTheLineInTheGridAsExcessOrShortage()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        ' P1001 has QOH 100, so a physical 110 is an excess (E); P1002 has QOH 40, so 35 is a
        ' shortage (S). Both batches were listed with stock, hence 'O' for each.
        page.AddLine("IT001", "P1001", "110", "", "found more")
        page.AddLine("IT001", "P1002", "35")

        Assert.Equal({"P1001", "P1002"}, page.Lines("hidBatch"))
        Assert.Equal({"E", "S"}, page.Lines("hidtype"))
        Assert.Equal({"110", "35"}, page.Lines("hidPhystock"))
        Assert.Equal({"100", "40"}, page.Lines("hidQoh"))
        Assert.Equal({"found more", ""}, page.Lines("hidRemarks"))
        Assert.Equal({"O", "O"}, page.Lines("hidItcNew"))
    End Sub

    <Fact>
    Public Sub AddRefusesWithItsMessage()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        Dim entryRow = page.ChooseBatch("IT001", "P1001")
        ' The entry row is valid as it stands: 90 differs from P1001's QOH of 100.
        entryRow(page.Entry("txt_phystock")) = "90"

        ' Loose 11 is refused because IT001's breakable quantity is 10, the figure
        ' BatchLookupTests reads off the batch listing; 100 is refused because it equals P1001's
        ' QOH.
        For Each refusal In {("hdnFooterMedCode", "", "Please select any item"), ("txt_batch", "", "Please select a batch"),
                             ("txt_phystock", "", "Please enter quantity"), ("txt_phystock", "100", "Physical qty cannot be equal to QOH"),
                             ("txt_looseqtock", "11", "Loose qty must less that breakable qty"), ("txt_Store", "", " Please select any store")}
            ' Each refusal changes one field in a copy, so only that rule fails and no change
            ' carries into the next case.
            Dim changed As New Dictionary(Of String, String)(entryRow)
            changed(page.Entry(refusal.Item1)) = refusal.Item2
            Assert.True(ShowsError(page.PostBack(changed, page.Entry("StoreReqImagebtnAdd")), refusal.Item3), refusal.Item3)
        Next

        Dim notBreakable = page.ChooseBatch("IT002", "C2001")
        notBreakable(page.Entry("txt_phystock")) = "20"
        notBreakable(page.Entry("txt_looseqtock")) = "2"
        ' C2001 of IT002 is not breakable, so any loose quantity, here 2, is refused.
        Assert.True(ShowsError(page.PostBack(notBreakable, page.Entry("StoreReqImagebtnAdd")), "Item is not breakable"))
        ' None of the refused posts may have left a line in the grid.
        Assert.Empty(page.Lines("hidBatch"))

        page.AddLine("IT001", "P1001", "90")
        ' A second line for the same item and batch is refused even with another quantity, and the
        ' first line's 90 stays.
        Assert.True(ShowsError(page.AddLine("IT001", "P1001", "95"), "Request already added"))
        Assert.Equal({"90"}, page.Lines("hidPhystock"))
    End Sub

    <Fact>
    Public Sub NewBatchFillsTheEntryRowThenAddPutsItInTheGrid()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        Dim dialog As New Dictionary(Of String, String) From {
            {page.Entry("hdnFooterMedCode"), "IT006"}, {page.Entry("txt_Item"), "INSULIN GLARGINE PEN"}, {page.Entry("txt_ItemAlias"), "IT006"},
            {page.FieldName("txt_NewBatch", "rptNewBatch"), "N6001"}, {page.FieldName("txt_NewQoh", "rptNewBatch"), "25"},
            {page.FieldName("txt_NewExpiryDate", "rptNewBatch"), "31/12/2028"}, {page.FieldName("cmbPurType", "rptNewBatch"), "N"},
            {page.FieldName("txt_NewPurrate", "rptNewBatch"), "410.5"}, {page.FieldName("cmbMrpType", "rptNewBatch"), "N"},
            {page.FieldName("txt_originalMrp", "rptNewBatch"), "520"}, {page.FieldName("txt_NewMrp", "rptNewBatch"), "520"},
            {page.FieldName("hidNewTxCode", "rptNewBatch"), "TX1"}, {page.FieldName("txtNewBatchTax", "rptNewBatch"), "GST 12%"},
            {page.FieldName("hidNewSupCode", "rptNewBatch"), "SU1"}, {page.FieldName("txt_NewSupplier", "rptNewBatch"), "MEDLINE DISTRIBUTORS"},
            {page.FieldName("hidNewStoreCode", "rptNewBatch"), "ST1"}, {page.FieldName("txt_NewStore", "rptNewBatch"), "Main Store"}}
        ' Posting the dialog's Add puts no line in the grid; it fills the entry row with the new
        ' batch, its 'N' flag, store and expiry.
        page.PostBack(dialog, page.FieldName("NewBatchImagebtnAdd", "rptNewBatch"))

        Assert.Equal("N6001", page.Value(page.Entry("txt_batch")))
        Assert.Equal("N", page.Value(page.Entry("hdnItcNew")))
        Assert.Equal("ST1", page.Value(page.Entry("hidStoreCode")))
        Assert.Equal("31/12/2028", page.Value(page.Entry("hidnewexpiry")))

        ' Add is posted with no fields changed, so the line is built from what the dialog left in
        ' the entry row, and the new batch goes in as an excess (E).
        page.PostBack(New Dictionary(Of String, String), page.Entry("StoreReqImagebtnAdd"))
        Assert.Equal({"N6001"}, page.Lines("hidBatch"))
        Assert.Equal({"N"}, page.Lines("hidItcNew"))
        Assert.Equal({"E"}, page.Lines("hidtype"))
        Assert.Equal({"Main Store"}, page.Lines("hidStore"))

        ' The dialog's Clear empties its own batch field.
        page.PostBack(New Dictionary(Of String, String), page.FieldName("NewBatchImagebtnClear", "rptNewBatch"))
        Assert.Equal("", page.Value(page.FieldName("txt_NewBatch", "rptNewBatch")))
    End Sub

    <Fact>
    Public Sub EditDeleteAndClear()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        page.AddLine("IT003", "A3001", "70", "2")
        page.AddLine("IT003", "A3002", "25")

        ' ctl01 is the grid's first line and ctl02 its second, as the batches asserted here and
        ' after the delete show.
        page.PostBack(New Dictionary(Of String, String), "RptrStoreRequestTable$ctl02$DietListingimgEdit")
        Assert.Equal("A3002", page.Value(page.Entry("txt_batch")))
        Assert.Equal("25", page.Value(page.Entry("txt_phystock")))

        ' Clear empties the entry row that Edit filled.
        page.PostBack(New Dictionary(Of String, String), page.Entry("StoreReqImagebtnClear"))
        Assert.Equal("", page.Value(page.Entry("txt_batch")))
        Assert.Equal("", page.Value(page.Entry("txt_phystock")))

        page.PostBack(New Dictionary(Of String, String), "RptrStoreRequestTable$ctl01$DietListingimgDelete")
        Assert.Equal({"A3002"}, page.Lines("hidBatch"))
        ' After the first line is deleted the remaining one is numbered 1; the check depends on
        ' the markup's exact line breaks and indentation.
        Assert.Contains(">" & vbCrLf & "                                                1" & vbCrLf, page.Html)
    End Sub

End Class
