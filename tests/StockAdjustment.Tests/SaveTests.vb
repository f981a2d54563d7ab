''' <summary>The monthly-process check, then Save.</summary>
Public Class SaveTests

    ''' <summary>
    ''' Gives the batch's quantity and loose count as "qty/loose", with at most three decimals and
    ''' no trailing zeros. For example, 160 and 0 give "160/0".
    ''' </summary>
    Private Shared Function Stock(batch As String) As String
        Dim row = PageClient.Query("SELECT phn_qty, phn_loose FROM batch_stock WHERE phc_batch = $1", batch).Rows(0)
        Return CDec(row(0)).ToString("0.###") & "/" & CDec(row(1)).ToString("0.###")
    End Function

    ''' <summary>
    ''' No fields change here, so the save uses the grid lines the page already holds in its form
    ''' fields.
    ''' </summary>
    Private Shared Function SaveButton(page As PageClient) As PageClient
        Return page.PostBack(New Dictionary(Of String, String), "SaveButton")
    End Function

    <Fact>
    Public Sub SaveStoresEveryLineUnderOneNumberAndSetsTheStock()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        ' V4001 is counted at 160 against 150 on hand. The checks below expect it stored as type E
        ' with its remark, and V4002 as type S.
        page.AddLine("IT004", "V4001", "160", "", "extra found")
        page.AddLine("IT004", "V4002", "55")
        SaveButton(page)

        Assert.Contains("ShowError('Info','Data saved successfully')", page.Html)
        ' A successful save empties the grid.
        Assert.Empty(page.Lines("hidBatch"))
        Assert.Equal("160/0", Stock("V4001"))
        Assert.Equal("55/0", Stock("V4002"))
        Dim lines = PageClient.Query("SELECT st_slno, stc_batch, stc_type, stn_oldqty, stn_newqty, stc_remarks, stc_uscode, stc_oucode, stc_mhcode FROM stock_adjustment WHERE stc_itcode = 'IT004' ORDER BY stc_batch")
        Assert.Equal(2, lines.Rows.Count)
        ' Both lines of one save share a single adjustment number.
        Assert.Equal(CLng(lines.Rows(0)("st_slno")), CLng(lines.Rows(1)("st_slno")))
        Assert.Equal({"E", "S"}, {CStr(lines.Rows(0)("stc_type")), CStr(lines.Rows(1)("stc_type"))})
        Assert.Equal(150D, CDec(lines.Rows(0)("stn_oldqty")))
        Assert.Equal("extra found", CStr(lines.Rows(0)("stc_remarks")))
        Assert.Equal({"U1", "OP1", "H1"}, {CStr(lines.Rows(0)("stc_uscode")), CStr(lines.Rows(0)("stc_oucode")), CStr(lines.Rows(0)("stc_mhcode"))})
        Assert.Contains("IV CANNULA 20G", page.Html) ' the list shows the new lines

        ' The item now has exactly two saves. Sorted, the second number is the first plus one, so
        ' numbers are handed out in sequence.
        page.AddLine("IT004", "V4001", "158")
        SaveButton(page)
        Dim numbers = PageClient.Query("SELECT DISTINCT st_slno FROM stock_adjustment WHERE stc_itcode = 'IT004' ORDER BY 1")
        Assert.Equal(CLng(numbers.Rows(0)(0)) + 1, CLng(numbers.Rows(1)(0)))
    End Sub

    <Fact>
    Public Sub NewBatchLineCreatesItsBatch()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        ' C2003 is picked from BindBatch's list, called with a day value of 30. The added line is
        ' marked N in hidItcNew.
        Dim nilBatch = page.ChooseBatch("IT002", "C2003", 30)
        nilBatch(page.Entry("txt_phystock")) = "12"
        page.PostBack(nilBatch, page.Entry("StoreReqImagebtnAdd"))
        Assert.Equal({"N"}, page.Lines("hidItcNew"))
        SaveButton(page)

        Assert.Contains("ShowError('Info','Data saved successfully')", page.Html)
        ' Saving the N line creates a batch_stock row of doctype A. Its docno is the adjustment
        ' number, its slno is "001", it holds the counted 12 and it sits in store ST1.
        Dim made = PageClient.Query("SELECT b.phc_doctype, b.phc_docno, b.phc_slno, b.phn_qty, b.phc_stcode, a.st_slno FROM batch_stock b JOIN stock_adjustment a ON a.stc_batch = b.phc_batch AND a.stc_docno = b.phc_docno WHERE b.phc_batch = 'C2003' AND b.phc_doctype = 'A'")
        Assert.Equal(1, made.Rows.Count)
        Assert.Equal("001", CStr(made.Rows(0)("phc_slno")))
        Assert.Equal(CStr(made.Rows(0)("st_slno")), CStr(made.Rows(0)("phc_docno")))
        Assert.Equal(12D, CDec(made.Rows(0)("phn_qty")))
        Assert.Equal("ST1", CStr(made.Rows(0)("phc_stcode")))
    End Sub

    <Fact>
    Public Sub FailingSaveKeepsNothing()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        page.AddLine("IT005", "T5002", "33")
        page.AddLine("IT005", "T5003", "10")
        ' Renaming T5003's batch row after both lines are added makes the second line fail at
        ' save. The checks then show the first line's stock change and insert were undone too.
        ' Finally renames it back even if the post throws, so later tests find the batch.
        PageClient.Execute("UPDATE batch_stock SET phc_batch = 'T5003-GONE' WHERE phc_batch = 'T5003'")
        Try
            SaveButton(page)
        Finally
            PageClient.Execute("UPDATE batch_stock SET phc_batch = 'T5003' WHERE phc_batch = 'T5003-GONE'")
        End Try

        Assert.Contains("ShowError('Error','Error cannot save')", page.Html)
        Assert.Equal("30/0", Stock("T5002"))
        Assert.Equal(0L, CLng(PageClient.Query("SELECT count(*) FROM stock_adjustment WHERE stc_batch = 'T5002'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub EmptyGridIsNotSaved()
        ' Save with an empty grid is refused with a warning.
        Dim page = SaveButton(New PageClient().SignIn("U1", "OP1").Open())
        Assert.Contains("ShowError('Warning','Add any item ')", page.Html)
    End Sub

    <Fact>
    Public Sub MonthlyProcessCheckAnswers()
        Dim page = New PageClient().SignIn("U1", "OP1")
        ' The answer depends on the date: a future date gives 0, 15/01/2020 gives 1 for OP1, and
        ' the invalid 31/02/2026 gives 2.
        Assert.Equal("0", page.CallMethod("CheckMonthlyProcessexists", "{""paramData"":""15/12/2026""}"))
        Assert.Equal("1", page.CallMethod("CheckMonthlyProcessexists", "{""paramData"":""15/01/2020""}"))
        Assert.Equal("2", page.CallMethod("CheckMonthlyProcessexists", "{""paramData"":""31/02/2026""}"))
        ' With the table renamed, the lookup fails and the method answers 3. Finally restores the
        ' name for other tests.
        PageClient.Execute("ALTER TABLE monthly_process RENAME TO monthly_process_away")
        Try
            Assert.Equal("3", page.CallMethod("CheckMonthlyProcessexists", "{""paramData"":""15/01/2020""}"))
        Finally
            PageClient.Execute("ALTER TABLE monthly_process_away RENAME TO monthly_process")
        End Try
        ' The same 2020 date gives 0 for outlet OP2, so the check depends on the signed-in outlet.
        Assert.Equal("0", New PageClient().SignIn("U1", "OP2").CallMethod("CheckMonthlyProcessexists", "{""paramData"":""15/01/2020""}"))
    End Sub

End Class
