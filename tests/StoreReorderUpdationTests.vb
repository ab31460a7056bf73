''' <summary>
''' The page's jobs, run against the served site. Each test works at a store counter of its own,
''' in a category whose code holds a quote, as the page's quoted category list must carry it.
''' </summary>
Public Class StoreReorderUpdationTests

    ''' <summary>
    ''' The code holds a quote so that it must pass through the page's quoted category list ('T''Q')
    ''' and come back out of it unchanged.
    ''' </summary>
    Private Const Category As String = "T'Q"
    ''' <summary>
    ''' Both ends of the period count, so 01/03 to 10/03 gives the issue query 10 days.
    ''' </summary>
    Private Const FromDate As String = "01/03/2026"
    Private Const ToDate As String = "10/03/2026"
    ''' <summary>
    ''' These are in the order that Selection fills them and that the store_reorder_params columns
    ''' hold: minimum stock days, maximum stock days, then the minimum, medium and maximum reorder
    ''' days.
    ''' </summary>
    Private Shared ReadOnly DayFields As String() = {"txtMinDays", "txtMaxDays", "txtReOrderMin", "txtReOrderMedium", "txtReOrderMax"}

    Public Sub New()
        ' ON CONFLICT DO NOTHING lets this shared setup run again before every test without
        ' failing on rows that already exist.
        Db.Execute("INSERT INTO med_category VALUES (@p0, 'Test Category') ON CONFLICT DO NOTHING", Category)
        Db.Execute("INSERT INTO item VALUES ('TQ1', 'Test Item One', @p0, 10, 2), ('TQ2', 'Test Item Two', @p0, 1, 1) ON CONFLICT DO NOTHING", Category)
        Db.Execute("INSERT INTO rack VALUES ('TR1', 'Test Rack 1'), ('TR2', 'Test Rack 2') ON CONFLICT DO NOTHING")
    End Sub

    ''' <summary>A counter with nothing saved or issued yet.</summary>
    Private Shared Function Fresh(ByVal counter As String) As String
        ' Leftover issues, levels or parameters from an earlier run would change what Show lists
        ' and what Levels reads, so all three are cleared for the counter.
        Db.Execute("DELETE FROM store_issue WHERE si_counter = @p0", counter)
        Db.Execute("DELETE FROM store_reorder_level WHERE srl_counter = @p0", counter)
        Db.Execute("DELETE FROM store_reorder_params WHERE psn_counter = @p0", counter)
        Return counter
    End Function

    Private Shared Sub Issue(ByVal counter As String, ByVal item As String, ByVal day As String, ByVal qty As Integer)
        ' The day is parsed as dd/MM/yyyy with the invariant culture, the same format that the
        ' page's period fields take.
        Db.Execute("INSERT INTO store_issue (si_counter, it_code, si_date, si_qty) VALUES (@p0, @p1, @p2, @p3)", counter, item, Date.ParseExact(day, "dd/MM/yyyy", CultureInfo.InvariantCulture), qty)
    End Sub

    Private Shared Function Levels(ByVal counter As String) As List(Of String)
        ' Db.Rows turns a NULL rack into an empty string, so a row saved without a rack ends in
        ' "|".
        Return Db.Rows("SELECT it_code, srl_min_qty, srl_max_qty, srl_min_reqty, srl_med_reqty, srl_max_reqty, rk_code FROM store_reorder_level WHERE srl_counter = @p0 ORDER BY it_code", counter)
    End Function

    ''' <summary>Signs in, fills the period and the five day fields and ticks the test category.</summary>
    Private Shared Function Selection(ByVal counter As String, ParamArray days As String()) As PageClient
        Dim _page = PageClient.SignIn(counter)
        _page.Fields("txtFromDate") = FromDate
        _page.Fields("txtToDate") = ToDate
        ' Each value fills the field at the same position in DayFields. Fields past the last value
        ' keep what the page loaded.
        For _i As Integer = 0 To days.Length - 1
            _page.Fields(DayFields(_i)) = days(_i)
        Next
        ' The tick comes after sign-in, because PageClient's Load rebuilds Fields from the HTML
        ' that is returned.
        _page.Tick(Category)
        Return _page
    End Function

    <Fact>
    Public Sub OpeningListsTheCategoriesTodayAndTheCountersSavedDays()
        Dim _counter = Fresh("TOPEN")
        Db.Execute("INSERT INTO store_reorder_params VALUES (@p0, 5, 30, 7, 10, 15)", _counter)
        Dim _page = PageClient.SignIn(_counter)

        Assert.Contains("<table id=""tblCategory"" class=""display"">", _page.Html)
        For Each _description In Db.Rows("SELECT medcatdesc FROM med_category")
            Assert.Contains(WebUtility.HtmlEncode(_description), _page.Html)
        Next
        Dim _today = Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        ' The period fields open on today's date. The day fields show the counter's saved
        ' parameters in DayFields order.
        Assert.Equal({_today, _today, "5", "30", "7", "10", "15"}, {"txtFromDate", "txtToDate"}.Concat(DayFields).Select(Function(f) _page.Fields(f)))

        ' A counter with no saved parameters gets blank day fields.
        Assert.Equal("", PageClient.SignIn(Fresh("TBLANK")).Fields("txtReOrderMax"))
    End Sub

    <Fact>
    Public Sub ASessionWithoutACounterIsSentToSignIn()
        ' No sign-in happens here, so the session has no counter. Automatic redirects are off, so
        ' the 302 from CheckSession can be seen.
        Dim _response = New PageClient().Send(HttpMethod.Get, PageClient.PagePath, Nothing)
        Assert.Equal(HttpStatusCode.Found, _response.StatusCode)
        Assert.Equal("/Login.aspx", _response.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub ShowListsTheLevelsFromWhatWasIssuedInThePeriod()
        Dim _counter = Fresh("TSHOW")
        ' This issue falls on the day before FromDate, so it lies outside the period and is left
        ' out.
        Issue(_counter, "TQ1", "28/02/2026", 100)
        Issue(_counter, "TQ1", FromDate, 10)
        Issue(_counter, "TQ1", ToDate, 20)
        Db.Execute("INSERT INTO store_reorder_level (srl_counter, it_code, rk_code) VALUES (@p0, 'TQ1', 'TR2')", _counter)
        Dim _page = Selection(_counter, "5", "30", "7", "10", "15")

        _page.Click("btnShow")

        Assert.True(_page.EntryShown)
        Assert.Empty(_page.Messages)
        Assert.Contains("<span id=""lblIssueFrom"" class=""labelHead"" style=""font-weight: bold; width: 15%"">01/03/2026</span>", _page.Html)
        Assert.Matches(">\s*30.00\s*<", _page.Html)
        ' 10+20 = 30 issued over 10 days gives 3 a day. Times 5, 30, 7, 10 and 15 days, that is
        ' 15, 90, 21, 30 and 45. The rack TR2 comes from the level row saved earlier.
        Assert.Equal({"15", "90", "21", "30", "45", "TR2"}, {"txtMinStock", "txtMaxStock", "txtReorderMin", "txtReorderMedium", "txtReorderMax", "CmbRack"}.Select(Function(f) _page.Fields(PageClient.RowField(0, f))))
        ' TQ2 had no issues in the period, so only one row is listed.
        Assert.False(_page.Fields.ContainsKey(PageClient.RowField(1, "txtMinStock")))
    End Sub

    <Fact>
    Public Sub SaveChecksEveryRowThenStoresThemAllAndGoesBackToTheSelection()
        Dim _counter = Fresh("TSAVE")
        Issue(_counter, "TQ1", FromDate, 30)
        ' TQ2 gives 10/10 = 1 a day, so its levels start at 5, 30, 7, 10 and 15.
        Issue(_counter, "TQ2", FromDate, 10)
        Dim _page = Selection(_counter, "5", "30", "7", "10", "15")
        _page.Click("btnShow")
        _page.Fields(PageClient.RowField(0, "txtMinStock")) = "12"
        _page.Fields(PageClient.RowField(0, "txtMaxStock")) = "80"
        _page.Fields(PageClient.RowField(0, "txtReorderMin")) = "20"
        _page.Fields(PageClient.RowField(0, "CmbRack")) = "TR1"

        ' The second row breaks a rule: nothing is saved, the first row included.
        _page.Fields(PageClient.RowField(1, "txtReorderMin")) = "12"
        ' A reorder minimum of 12 is above the medium of 10.
        _page.Click("btSave")
        Assert.Equal({"Warning: (Item-Test Item Two) Minimum reorder level must not be greater than medium reorder level"}, _page.Messages)
        Assert.True(_page.EntryShown)
        ' Every row is checked before anything is stored, so the valid first row is not saved
        ' either.
        Assert.Empty(Levels(_counter))

        _page.Fields(PageClient.RowField(1, "txtReorderMin")) = "7"
        _page.Click("btSave")
        Assert.Equal({"Info: Data saved successfully"}, _page.Messages)
        Assert.False(_page.EntryShown)
        ' TQ1 keeps the values edited into it and takes the computed 30 and 45. TQ2 was saved with
        ' no rack, so it reads back empty.
        Assert.Equal({"TQ1|12|80|20|30|45|TR1", "TQ2|5|30|7|10|15|"}, Levels(_counter))
    End Sub

    <Fact>
    Public Sub CancelGoesBackToTheSelectionWithoutSaving()
        Dim _counter = Fresh("TCANCEL")
        Issue(_counter, "TQ1", FromDate, 30)
        Dim _page = Selection(_counter, "5", "30", "7", "10", "15")
        _page.Click("btnShow")

        _page.Click("btnClose")

        Assert.False(_page.EntryShown)
        Assert.Contains("id=""divReorderUpdation""", _page.Html)
        Assert.Empty(Levels(_counter))
    End Sub

    <Fact>
    Public Sub SetReorderLevelAsZeroZeroesTheThreeLevelsOfTheIssuedItemsOnceConfirmed()
        Dim _counter = Fresh("TZERO")
        Issue(_counter, "TQ1", FromDate, 30)
        ' TQ2 has no issues in the period, so it stays out of the zeroing. Its values show that it
        ' is left untouched.
        Db.Execute("INSERT INTO store_reorder_level VALUES (@p0, 'TQ1', 100, 600, 140, 200, 300, 'TR1'), (@p0, 'TQ2', 1, 9, 2, 3, 4, NULL)", _counter)
        ' No day values are given, so this job runs with the day fields as the page loaded them.
        Dim _page = Selection(_counter)

        ' Declined: SetConfirm puts "0" in hidConfirm and nothing changes.
        _page.Fields("hidConfirm") = "0"
        _page.Click("btnSetRlevel")
        Assert.Empty(_page.Messages)
        Assert.Equal({"TQ1|100|600|140|200|300|TR1", "TQ2|1|9|2|3|4|"}, Levels(_counter))

        _page.Fields("hidConfirm") = "1"
        _page.Click("btnSetRlevel")
        Assert.Equal({"Info: Data saved successfully"}, _page.Messages)
        ' Only the three reorder levels of TQ1 become 0. Its stock levels and rack stay as they
        ' were.
        Assert.Equal({"TQ1|100|600|0|0|0|TR1", "TQ2|1|9|2|3|4|"}, Levels(_counter))
    End Sub

    <Fact>
    Public Sub ShowChecksTheDayFieldsOneWarningAtATime()
        Dim _counter = Fresh("TDAYS")
        Issue(_counter, "TQ1", FromDate, 30)

        ' The blank fourth value is the medium reorder days field, and its warning is the only one
        ' shown.
        Dim _blank = Selection(_counter, "5", "30", "7", "", "15")
        _blank.Click("btnShow")
        Assert.Equal({"Warning: Enter medium re-order level stock in days"}, _blank.Messages)
        Assert.False(_blank.EntryShown)

        ' The minimum stock days of 8 are more than the minimum reorder days of 7.
        Dim _order = Selection(_counter, "8", "30", "7", "10", "15")
        _order.Click("btnShow")
        Assert.Equal({"Warning: Minimum qty must be less than or equal to minimum reorder level"}, _order.Messages)
        Assert.False(_order.EntryShown)
    End Sub

    <Fact>
    Public Sub NoCategoryTickedWarns()
        Dim _page = PageClient.SignIn(Fresh("TNOCAT"))
        ' All five day fields are filled, so the only thing missing is a ticked category.
        Array.ForEach(DayFields, Sub(f) _page.Fields(f) = "5")
        _page.Click("btnShow")
        Assert.Equal({"Warning: Please select a category"}, _page.Messages)

        _page.Fields("hidConfirm") = "1"
        _page.Click("btnSetRlevel")
        Assert.Equal({"Warning: Please select a category"}, _page.Messages)
    End Sub

    <Fact>
    Public Sub APeriodWithNoIssuesHasNoRecords()
        Dim _counter = Fresh("TNONE")
        ' 11/03 falls after ToDate, so the period has no issues.
        Issue(_counter, "TQ1", "11/03/2026", 30)
        Dim _page = Selection(_counter, "5", "30", "7", "10", "15")
        _page.Click("btnShow")
        Assert.Equal({"Warning: No records found for these values"}, _page.Messages)
        Assert.False(_page.EntryShown)

        _page.Fields("hidConfirm") = "1"
        ' Setting the levels to zero reports the same warning when the period has nothing issued.
        _page.Click("btnSetRlevel")
        Assert.Equal({"Warning: No records found for these values"}, _page.Messages)
    End Sub

End Class
