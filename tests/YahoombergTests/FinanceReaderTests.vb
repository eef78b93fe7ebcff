Imports FinanceFrameworkNet

''' <summary>
''' The readers through the stand-in finance server (stubs/finance-server), which .ci/run starts
''' and names in http_proxy.
''' </summary>
Public Class FinanceReaderTests

    ''' <summary>
    ''' Steps back one day at a time while the date is a Saturday or Sunday, so a Sunday returns the
    ''' Friday two days earlier and any weekday returns unchanged; holidays are not skipped.
    ''' </summary>
    Private Shared Function LastWeekday(ByVal datDay As Date) As Date
        Do While datDay.DayOfWeek = DayOfWeek.Saturday Or datDay.DayOfWeek = DayOfWeek.Sunday
            datDay = datDay.AddDays(-1)
        Loop
        Return datDay
    End Function

    ''' <summary>
    ''' Builds a TimeList from datFrom through today in the given unit ("d", "w" and "m" are used
    ''' below) with a five-second timeout, and returns it after ReportGet so callers can read
    ''' ResultStatus and the lists.
    ''' </summary>
    Private Shared Function History(ByVal strCode As String, ByVal datFrom As Date, ByVal strUnit As String) As TimeList
        Dim objList As New TimeList
        objList.FinanceCode = strCode
        objList.FromDate = datFrom
        objList.ToDate = Today
        objList.Unit = strUnit
        objList.TimeOut = 5
        objList.ReportGet()
        Return objList
    End Function

    <Fact>
    Public Sub BasisReportReadsFiguresTextAndDashes()
        Dim objReport As New BasisReport
        objReport.TimeOut = 5
        objReport.FinanceCode = "4689.t"
        objReport.ReportGet()
        Assert.True(objReport.ResultStatus)
        Assert.Equal("ヤフー", objReport.FinanceName)
        Assert.Equal("東証1部", objReport.ShijyouMei)
        Assert.IsType(Of Decimal)(objReport.TorihikiNe)
        ' ZenHiNe must equal the current price minus the previous close exactly, which only holds
        ' because both values come back as Decimals rather than text.
        Assert.Equal(objReport.TorihikiNe - objReport.ZenOwari, objReport.ZenHiNe)
        Assert.Equal(5800000000D, objReport.Hakkzumi)
        ' A value missing on the page comes back as the string "---" instead of a number, so these
        ' properties are compared as Object.
        Assert.Equal("---", objReport.UriKehai)
        ' Equal(Of Object) compares the boxed values, so only a Decimal 8.86 passes; a Double or
        ' the text "8.86" would fail.
        Assert.Equal(Of Object)(8.86D, objReport.OneKabuHaito)
        Assert.Equal("2026/3/01", objReport.Kessan)
        Assert.Equal(100D, objReport.TangenKabu)

        ' The same object is reused: setting a new FinanceCode and calling ReportGet again must
        ' replace every value read for the previous code.
        objReport.FinanceCode = "7203.t"
        objReport.ReportGet()
        Assert.Equal(Of Object)(75D, objReport.OneKabuHaito)

        objReport.FinanceCode = "6758.t"
        objReport.ReportGet()
        Assert.Equal(Of Object)(20D, objReport.OneKabuHaito)
        Assert.Equal("---", objReport.TyouseiOneKabueki)
    End Sub

    <Fact>
    Public Sub BasisReportGivesDashesForLabelsMissingFromThePage()
        Dim objReport As New BasisReport
        Dim enmFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The page text and its start position are written into private fields through reflection,
        ' so the getters parse this HTML without any fetch; the body holds only a timestamp and
        ' none of the labels the getters look for.
        GetType(BasisReport).GetField("mstrBodyHTML", enmFlags).SetValue(objReport, "<HTML><BODY>現在の日時：12月15日 9時00分</BODY></HTML>")
        GetType(BasisReport).GetField("mlngStartHTML", enmFlags).SetValue(objReport, 1L)
        ' With a label absent from the page, each getter gives "---" rather than throwing or
        ' returning zero.
        Assert.Equal("---", objReport.TorihikiNe)
        Assert.Equal("---", objReport.ZenHiR)
        Assert.Equal("---", objReport.OneKabuHaito)
    End Sub

    <Fact>
    Public Sub BasisReportFailsOnUnknownCodeAndCodeWithoutDot()
        Dim objReport As New BasisReport
        objReport.TimeOut = 5
        ' An unknown code makes ReportGet fail, and so does a code without a dot, which is the
        ' same rule gbooFncCheckFinanceCode checks.
        objReport.FinanceCode = "1111.t"
        objReport.ReportGet()
        Assert.False(objReport.ResultStatus)
        objReport.FinanceCode = "4689"
        objReport.ReportGet()
        Assert.False(objReport.ResultStatus)
    End Sub

    <Fact>
    Public Sub TimeListReadsWeekdaysNewestFirstAgreeingWithTheQuote()
        Dim objList As TimeList = History("4689.t", Today.AddDays(-14), "d")
        Dim objReport As New BasisReport
        Dim intI As Integer
        Assert.True(objList.ResultStatus)
        ' Row 0 is the newest row: today on a weekday, otherwise the Friday before.
        Assert.Equal(LastWeekday(Today), objList.ListDate(0))
        ' The range holds 15 days, today included. If today is a Wednesday, that is two full weeks
        ' plus one weekday, giving 11 rows; if today is a Saturday, it gives 10.
        Assert.InRange(objList.ListCount, 10, 11)
        For intI = 0 To objList.ListCount - 1
            Assert.NotEqual(DayOfWeek.Saturday, objList.ListDate(intI).DayOfWeek)
            Assert.NotEqual(DayOfWeek.Sunday, objList.ListDate(intI).DayOfWeek)
            ' Dates fall strictly from row to row, so no day repeats and the rows run newest
            ' first.
            If intI > 0 Then Assert.True(objList.ListDate(intI) < objList.ListDate(intI - 1))
            ' Each close must lie between that day's low and high.
            Assert.InRange(objList.OwariNe(intI), objList.YasuNe(intI), objList.TakaNe(intI))
        Next
        objReport.TimeOut = 5
        objReport.FinanceCode = "4689.t"
        objReport.ReportGet()
        ' The quote's current price and volume must match the newest history row, so the two
        ' readers agree on the same day.
        Assert.Equal(objReport.TorihikiNe, objList.OwariNe(0))
        Assert.Equal(objReport.Dekidaka, objList.Dekidaka(0))
    End Sub

    <Fact>
    Public Sub TimeListPagesPastFiftyRows()
        ' Counts every weekday from datFrom through today inclusive; each of those days must
        ' appear as a row.
        Dim datFrom As Date = Today.AddDays(-120)
        Dim intWeekdays As Integer = 0
        Dim datDay As Date = datFrom
        Do While datDay <= Today
            If datDay.DayOfWeek <> DayOfWeek.Saturday And datDay.DayOfWeek <> DayOfWeek.Sunday Then intWeekdays += 1
            datDay = datDay.AddDays(1)
        Loop
        ' 7203.t's first page holds a split notice, which takes one of its 50 rows.
        For Each strCode As String In {"6758.t", "7203.t"}
            Dim objList As TimeList = History(strCode, datFrom, "d")
            Assert.True(objList.ResultStatus)
            ' The row count must equal the weekday count exactly, so the pages are joined with no
            ' gap and no duplicate row.
            Assert.Equal(intWeekdays, objList.ListCount)
            Assert.True(objList.ListDate(objList.ListCount - 1) >= datFrom)
            ' Rows 49 and 50 sit on either side of the first 50-row page boundary; equal dates
            ' there would mean the next page repeated the last row.
            Assert.NotEqual(objList.ListDate(49), objList.ListDate(50))
        Next
    End Sub

    <Fact>
    Public Sub TimeListReadsMonthsAndWeeks()
        ' Starts on the first of the month five months back, so six month rows are expected, the
        ' current month included.
        Dim objMonths As TimeList = History("4689.t", New Date(Today.Year, Today.Month, 1).AddMonths(-5), "m")
        Dim objWeeks As TimeList = History("4689.t", Today.AddDays(-27), "w")
        Assert.Equal(6, objMonths.ListCount)
        ' Month rows are dated on the first of their month, with the newest first.
        Assert.Equal(New Date(Today.Year, Today.Month, 1), objMonths.ListDate(0))
        Assert.Equal(New Date(Today.Year, Today.Month, 1).AddMonths(-5), objMonths.ListDate(5))
        ' 27 days back through today spans 28 days, which yields four or five week rows depending
        ' on where the week boundaries fall.
        Assert.InRange(objWeeks.ListCount, 4, 5)
        ' The two newest week rows are between 3 and 7 days apart.
        Assert.InRange((objWeeks.ListDate(0) - objWeeks.ListDate(1)).Days, 3, 7)
    End Sub

    <Fact>
    Public Sub TimeListReadsTheSplitDayOnceAfterItsNotice()
        ' Walks 12 weekdays back from the last weekday to reach the split day, then starts the
        ' list a week before it.
        Dim datSplit As Date = LastWeekday(Today)
        Dim intI As Integer
        For intI = 1 To 12
            datSplit = LastWeekday(datSplit.AddDays(-1))
        Next
        Dim objList As TimeList = History("7203.t", datSplit.AddDays(-7), "d")
        Dim intSplit As Integer = Array.IndexOf(objList.ListDate, datSplit)
        Assert.True(objList.ResultStatus)
        ' The first and last positions of the split date match, so the day appears once even
        ' though the notice row comes before it.
        Assert.Equal(intSplit, Array.LastIndexOf(objList.ListDate, datSplit))
        ' 1:5 split: the day before traded at about five times the price.
        Assert.True(objList.OwariNe(intSplit + 1) > 3 * objList.OwariNe(intSplit))
        ' The adjusted close of the day before is under twice the split day's close, while its raw
        ' close above is over three times as large.
        Assert.True(objList.TyoseiOwariNe(intSplit + 1) < 2 * objList.OwariNe(intSplit))
    End Sub

    <Fact>
    Public Sub TimeListFailsOnCodeWithoutDot()
        ' History fails on a code without a dot, just as BasisReport does.
        Assert.False(History("4689", Today.AddDays(-7), "d").ResultStatus)
    End Sub

    <Fact>
    Public Sub FinanceSearchFindsJapaneseTextAndCodes()
        Dim objSearch As New FinanceSearch
        objSearch.TimeOut = 5
        objSearch.SearchString = "ヤフー"
        objSearch.ResultGet()
        Assert.True(objSearch.ResultStatus)
        ' The search returns two hits in the order the server gives them; the default indexer
        ' returns a code and FinanceName the name at the same index.
        Assert.Equal(2, objSearch.Hit)
        Assert.Equal("4689.t", objSearch(0))
        Assert.Equal("ヤフー", objSearch.FinanceName(0))
        Assert.Equal("3938.m", objSearch(1))

        ' Searching with a numeric code as text also finds its stock.
        objSearch.SearchString = "7203"
        objSearch.ResultGet()
        Assert.Equal(1, objSearch.Hit)
        Assert.Equal("トヨタ自動車", objSearch.FinanceName(0))
    End Sub

    <Fact>
    Public Sub FinanceSearchWithoutHitFails()
        Dim objSearch As New FinanceSearch
        objSearch.TimeOut = 5
        objSearch.SearchString = "存在しない"
        objSearch.ResultGet()
        Assert.False(objSearch.ResultStatus)
        ' A search with no hit reports failure and a Hit count of zero.
        Assert.Equal(0, objSearch.Hit)
    End Sub

    <Fact>
    Public Sub NewsReadsTextHeadlinesOverPages()
        Dim objNews As New News
        objNews.TimeOut = 5
        ' An empty first argument asks for text headlines of the "bus_all" category for today;
        ' five are expected after the pages are read.
        objNews.NewsGet("", "bus_all", Today)
        Assert.True(objNews.ResultStatus)
        Assert.Equal(5, objNews.NewsText.Count)
        Assert.Equal("日経平均が続伸、輸出株に買い", objNews.NewsText(0))
        Assert.Equal("新興市場は小動き", objNews.NewsText(4))
        For Each strLink As String In objNews.DetailsLink
            ' Each details link carries today's date as yyyyMMdd near its start and ends with the
            ' category it was read from.
            Assert.StartsWith("http://headlines.yahoo.co.jp/hl?a=" & Format(Today, "yyyyMMdd"), strLink)
            Assert.EndsWith("bus_all", strLink)
        Next
        ' Text headlines carry no photo links.
        Assert.Equal(0, objNews.PhotoLink.Count)
    End Sub

    <Fact>
    Public Sub NewsReadsPhotoNewsFromArticles()
        Dim objNews As New News
        objNews.TimeOut = 5
        ' The type "p" reads photo news: each entry's text is the headline and the photo caption
        ' joined by " - ", and its details link ends with "-" and the category.
        objNews.NewsGet("p", "bus", Today)
        Assert.True(objNews.ResultStatus)
        Assert.Equal(2, objNews.PhotoLink.Count)
        Assert.StartsWith("http://ca.c.yimg.jp/news/" & Format(Today, "yyyyMMdd"), objNews.PhotoLink(0))
        Assert.EndsWith("-bus", objNews.DetailsLink(0))
        Assert.Equal("新型電気自動車を発表 - 発表会の様子", objNews.NewsText(0))
        Assert.Equal("大型商業施設が開業 - 開業初日の入り口", objNews.NewsText(1))

        ' An article without a photo, opened last, leaves the photos found before it and the status.
        GetType(News).GetMethod("PhotoDetailsGet", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objNews, _
            New Object() {"http://headlines.yahoo.co.jp/hl?a=" & Format(Today, "yyyyMMdd") & "-00000008-fsv-bus", Today})
        ' PhotoDetailsGet is invoked directly with an article that has no photo; it must not clear
        ' the photos already found or set ResultStatus to False.
        Assert.True(objNews.ResultStatus)
        Assert.Equal(2, objNews.PhotoLink.Count)
    End Sub

End Class
