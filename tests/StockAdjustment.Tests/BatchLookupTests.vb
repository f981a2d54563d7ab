''' <summary>An item's batches (BindBatch) and its nil-stock batches (BindNillBatchSearch, then BindBatch with days).</summary>
Public Class BatchLookupTests

    <Fact>
    Public Sub BatchesWithStockInTheOutletWithRatesAndTotals()
        Dim html = New PageClient().SignIn("U1", "OP1").CallMethod("BindBatch", "{""itemCode"":""IT001"",""dayVal"":0}")

        ' Counting both the hidden batch fields and the clickable rows checks that each listed
        ' batch gives exactly one row.
        Assert.Equal(2, Regex.Matches(html, "id='hdn_batch' value='([^']*)'").Count)
        Assert.Equal(2, Regex.Matches(html, "<tr  title='Click on  the row to select Batch'").Count)
        Assert.Contains("id='hdn_batch' value='P1001'", html)
        Assert.Contains("id='hdn_batch' value='P1002'", html)
        Assert.DoesNotContain("P1005", html) ' the other outlet's batch
        Assert.DoesNotContain("P1003", html) ' no stock left
        Assert.Contains(">Purchase Rate</th>", html)
        Assert.Contains("Breakable Qty : 10", html)
        ' 140 is the two listed batches' QOH added: 100 for P1001 and 40 for P1002, as the hidQoh
        ' values in EntryGridTests show. The trailing space keeps a larger figure such as 1400
        ' from matching.
        Assert.Contains("Total Qty : 140 ", html)
        Assert.Contains("Total Loose Qty : 5", html)
        Assert.Contains("New Batch", html)
        Assert.Contains("Nil Batch", html)
        ' With dayVal 0 the listing marks its batches 'O'; the nil-stock listing below marks them
        ' 'N'.
        Assert.Contains("id='hdnITC_NEW' value='O'", html)
    End Sub

    <Fact>
    Public Sub PurchaseRateOnlyWithTheRight()
        ' Same item and outlet as above, but signed in as U2: the batch still lists and only the
        ' purchase-rate column goes, so that column follows the user, not the outlet.
        Dim html = New PageClient().SignIn("U2", "OP1").CallMethod("BindBatch", "{""itemCode"":""IT001"",""dayVal"":0}")
        Assert.Contains("id='hdn_batch' value='P1001'", html)
        Assert.DoesNotContain("Purchase Rate", html)
    End Sub

    <Fact>
    Public Sub ItemWithoutStockOffersNewAndNilBatchOnly()
        Dim html = New PageClient().SignIn("U1", "OP1").CallMethod("BindBatch", "{""itemCode"":""IT006"",""dayVal"":0}")
        Assert.Contains("New Batch", html)
        Assert.Contains("Nil Batch", html)
        Assert.Contains("id='hdnItemCode' value='IT006'", html)
        Assert.DoesNotContain("getItemDetails", html)
    End Sub

    <Fact>
    Public Sub UnknownItemHasNoData()
        Dim page = New PageClient().SignIn("U1", "OP1")
        Assert.Contains("No data found !", page.CallMethod("BindBatch", "{""itemCode"":""NOSUCH"",""dayVal"":0}"))
        ' A known item also has no data when its day-bounded listing, here 30 days, finds nothing.
        Assert.Contains("No data found !", page.CallMethod("BindBatch", "{""itemCode"":""IT004"",""dayVal"":30}"))
    End Sub

    <Fact>
    Public Sub NilStockBatchesWithinTheBackDays()
        Dim page = New PageClient().SignIn("U1", "OP1")
        Assert.Contains("value='30' id='txtValue'", page.CallMethod("BindNillBatchSearch", "{}"))

        ' With dayVal 30 only P1003 comes back, the batch left out of the stock listing above for
        ' having no stock, and this listing offers no Nil Batch.
        Dim html = page.CallMethod("BindBatch", "{""itemCode"":""IT001"",""dayVal"":30}")
        Assert.Equal(1, Regex.Matches(html, "id='hdn_batch'").Count)
        Assert.Contains("id='hdn_batch' value='P1003'", html)
        Assert.Contains("id='hdnITC_NEW' value='N'", html)
        Assert.DoesNotContain("Nil Batch", html)

        ' Widening the window to 120 days brings in P1004 as well.
        Dim longer = page.CallMethod("BindBatch", "{""itemCode"":""IT001"",""dayVal"":120}")
        Assert.Contains("value='P1004'", longer)
    End Sub

End Class
