''' <summary>Searching, viewing, cancelling, printing previous adjustments, and Back.</summary>
Public Class PreviousAdjustmentTests

    ''' <summary>
    ''' Adds one line, saves it, and returns that save's adjustment number as text so it can be
    ''' compared with hdnSerial or posted back. max(st_slno) picks this save's number even when the
    ''' batch already has rows, because a later save gets a higher number.
    ''' </summary>
    Private Shared Function Saved(page As PageClient, item As String, batch As String, physical As String) As String
        page.AddLine(item, batch, physical).PostBack(New Dictionary(Of String, String), "SaveButton")
        Return CStr(PageClient.Query("SELECT max(st_slno) FROM stock_adjustment WHERE stc_batch = $1", batch).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Rows(0) fails when the batch has no batch_stock row, so each caller passes a batch that
    ''' exists.
    ''' </summary>
    Private Shared Function Qty(batch As String) As Decimal
        Return CDec(PageClient.Query("SELECT phn_qty FROM batch_stock WHERE phc_batch = $1", batch).Rows(0)(0))
    End Function

    ''' <summary>
    ''' When fromDate is Nothing it defaults to today, but an empty string is posted unchanged to
    ''' trigger the missing-date check. txtItem is cleared so that only the alias filters.
    ''' </summary>
    Private Shared Function Search(page As PageClient, itemAlias As String, Optional fromDate As String = Nothing) As PageClient
        Return page.PostBack(New Dictionary(Of String, String) From {
            {"txtFDate", If(fromDate, Date.Today.ToString("dd/MM/yyyy"))}, {"txtTDate", Date.Today.ToString("dd/MM/yyyy")}, {"txtAlias", itemAlias}, {"txtItem", ""}}, "PendingSearch")
    End Function

    <Fact>
    Public Sub SearchByDateAliasAndName()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        Saved(page, "IT002", "C2001", "20")

        Search(page, "cefs")
        Assert.Contains("CEFIXIME SYRUP 50ML", page.Html)
        ' The search answer includes the script call that switches to the list view, spelled as
        ' the page emits it.
        Assert.Contains("ChagePageView();", page.Html)
        Search(page, "cefs", "")
        Assert.Contains("ShowError('Warning','Enter From Date')", page.Html)
        Assert.Contains("CEFIXIME SYRUP 50ML", page.Html) ' no search ran: the listed adjustments stay
        Search(page, "PARA")
        Assert.DoesNotContain("CEFIXIME SYRUP 50ML", page.Html)
        ' The range starts tomorrow and so leaves out today's save; matching on the item name
        ' alone brings back nothing.
        page.PostBack(New Dictionary(Of String, String) From {{"txtFDate", Date.Today.AddDays(1).ToString("dd/MM/yyyy")}, {"txtTDate", Date.Today.AddDays(2).ToString("dd/MM/yyyy")}, {"txtAlias", ""}, {"txtItem", "cefixime"}}, "PendingSearch")
        Assert.DoesNotContain("CEFIXIME SYRUP 50ML", page.Html)
    End Sub

    <Fact>
    Public Sub ViewCancelAndCancelAgain()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        Dim number = Saved(page, "IT005", "T5001", "50")
        Assert.Equal(50D, Qty("T5001"))

        Search(page, "PANTO40")
        ' The ctl number in a listing row's name depends on how many rows are listed, so the view
        ' button's name is found by pattern rather than written out.
        Dim view = Regex.Match(page.Html, "name=""(RptrStoreReqHistory\$ctl\d+\$ListingimgEdit)""").Groups(1).Value
        page.PostBack(New Dictionary(Of String, String), view)
        ' Viewing loads the saved adjustment into the grid and the header, and hdnSerial carries
        ' its number for the later MsgButton posts.
        Assert.Equal({"T5001"}, page.Lines("hidBatch"))
        Assert.Equal(number, page.Value("hdnSerial"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), page.Text("div_date"))
        Assert.Equal("Anita Kumar", page.Text("div_user"))
        Assert.Equal("Main Pharmacy", page.Text("div_outlet"))
        Assert.Contains("id=""BtnCancel""", page.Html)
        Assert.Contains("id=""btnPrint""", page.Html)
        ' A viewed adjustment offers Cancel and Print but not temporary save.
        Assert.DoesNotContain("id=""btnTempSave""", page.Html)

        ' MsgButton posts the answer to a confirmation, and hdnActionState chooses what happens.
        ' Print answers with script that clicks btnPrint.
        page.PostBack(New Dictionary(Of String, String) From {{"hdnActionState", "Print"}}, "MsgButton")
        Assert.Contains("$('#btnPrint').trigger('click');", page.Html)

        page.PostBack(New Dictionary(Of String, String) From {{"hdnActionState", "CancelMasterEntry"}, {"hdnDeleteReason", "counted twice"}}, "MsgButton")
        Assert.Contains("ShowError('Info','Cancelled successfully ')", page.Html)
        ' Cancelling takes the adjustment back out of the batch: the stock moves from the saved 50
        ' to 45, and the line is marked Y with the given reason.
        Assert.Equal(45D, Qty("T5001"))
        Dim line = PageClient.Query("SELECT stc_cancel, stc_cancelreason FROM stock_adjustment WHERE st_slno = $1", CLng(number)).Rows(0)
        Assert.Equal({"Y", "counted twice"}, {CStr(line(0)), CStr(line(1))})
        Assert.Contains("<b>Cancelled</b>", page.Html)
        Assert.Contains("display:none;padding: 2px;margin-top:0px;", page.Html)

        ' A second cancel, posted without a reason, is refused and leaves the stock at 45, so the
        ' stock is taken back only once.
        page.PostBack(New Dictionary(Of String, String) From {{"hdnActionState", "CancelMasterEntry"}}, "MsgButton")
        Assert.Contains("ShowError('Warning','Already cancelled.')", page.Html)
        Assert.Equal(45D, Qty("T5001"))
    End Sub

    <Fact>
    Public Sub CancelWithoutTheStockToTakeBack()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        Dim number = Saved(page, "IT003", "A3001", "90")
        ' The save set the batch to 90, and it is then cut to 5. Cancelling needs stock the batch
        ' no longer holds.
        PageClient.Execute("UPDATE batch_stock SET phn_qty = 5 WHERE phc_batch = 'A3001'")

        ' hdnSerial is posted directly, so the cancel runs without first viewing the adjustment.
        page.PostBack(New Dictionary(Of String, String) From {{"hdnSerial", number}, {"hdnActionState", "CancelMasterEntry"}, {"hdnDeleteReason", "late"}}, "MsgButton")
        Assert.Contains("ShowError('Warning','Stock not found')", page.Html)
        ' The refused cancel changes nothing: the stock stays 5 and the line stays N.
        Assert.Equal(5D, Qty("A3001"))
        Assert.Equal("N", CStr(PageClient.Query("SELECT stc_cancel FROM stock_adjustment WHERE st_slno = $1", CLng(number)).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub BackShowsTheListAndAnEmptyEntryView()
        Dim page = New PageClient().SignIn("U1", "OP1").Open()
        page.AddLine("IT002", "C2002", "10")
        ' Back is sent as the __EVENTTARGET, as a script postback sends it, not as a posted button
        ' field.
        page.PostBack(New Dictionary(Of String, String), Nothing, "BackButton")

        Assert.Contains("changeToPageLoadView();", page.Html)
        ' The added line is dropped and the entry view returns, with temporary save and without
        ' Cancel.
        Assert.Empty(page.Lines("hidBatch"))
        Assert.Contains("id=""btnTempSave""", page.Html)
        Assert.DoesNotContain("id=""BtnCancel""", page.Html)
    End Sub

End Class
