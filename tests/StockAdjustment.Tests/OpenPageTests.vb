''' <summary>Opening the page.</summary>
Public Class OpenPageTests

    <Fact>
    Public Sub WithoutSessionSendsToSignIn()
        ' A fresh client has no session cookie, so opening the page follows the redirect and ends
        ' on the sign-in page's HTML.
        Dim page = New PageClient().Open()
        Assert.Contains("Sign in (stand-in)", page.Html)
    End Sub

    <Fact>
    Public Sub SignedInShowsHeaderSettingsAndTodaysAdjustments()
        Dim page As New PageClient()
        ' The line belongs to user U2 and is dated today. ON CONFLICT DO NOTHING lets the insert
        ' run again on the same database without a duplicate-key failure.
        PageClient.Execute("INSERT INTO stock_adjustment (st_slno, stn_lineno, std_date, stc_uscode, stc_oucode, stc_mhcode, stc_itcode, stc_stcode, stc_batch, stc_doctype, stc_docno, stc_itcslno, stc_new, stc_type, stn_oldqty, stn_oldloose, stn_newqty, stn_newloose, stc_remarks, stc_cancel) " &
                           "VALUES (100000001, 1, current_date, 'U2', 'OP1', 'H1', 'IT002', 'ST2', 'C2002', 'P', 'GRN102', '1', 'O', 'S', 12, 0, 12, 0, 'opening check', 'N') ON CONFLICT DO NOTHING")
        page.SignIn("U1", "OP1")

        ' The header and hidden rounding fields are read from the page rendered for U1 at outlet
        ' OP1.
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), page.Text("div_date"))
        Assert.Equal("Main Pharmacy", page.Text("div_outlet"))
        Assert.Equal("CITY GENERAL HOSPITAL", page.Text("div_hosp"))
        Assert.Equal("Anita Kumar", page.Text("div_user"))
        Assert.Equal("3", page.Value("hdnInvDecimal"))
        Assert.Equal("2", page.Value("hdnHonDecimal"))
        Assert.Equal("3", page.Value("hidQtyRound"))
        Assert.Equal("2", page.Value("hidRateRound"))
        ' The seeded line was entered by U2, yet it is listed for U1, so today's list is not
        ' limited to the signed-in user.
        Assert.Contains("CEFIXIME SYRUP 50ML", page.Html)
        Assert.Contains("Remarks : opening check", page.Html)
    End Sub

End Class
