''' <summary>
''' ModelModule and ControllerModule, through the stand-in finance server and the registry.
''' </summary>
Public Class ProgramModuleTests

    <Fact>
    Public Sub FinanceTimeListFillsTheListsOrFails()
        ' A 30-day range spans 31 days, which holds between 20 and 23 weekdays depending on the
        ' weekday today falls on.
        Dim typList As TypeM_FinanceTimeList = M_FinanceTimeList("4689.t", Today.AddDays(-30), Today)
        Assert.True(typList.booStatus)
        Assert.InRange(typList.lngListCount, 20, 23)
        ' lngListCount must match the length of each list; the CInt is needed because the count is
        ' a Long and ArrayList.Count is an Integer.
        Assert.Equal(CInt(typList.lngListCount), typList.arlOwariNe.Count)
        Assert.Equal(CInt(typList.lngListCount), typList.arlListDate.Count)
        Assert.True(typList.arlListDate(0) > typList.arlListDate(1))
        ' The newest close, formatted with thousands separators and no decimals, must equal the
        ' quote's price text.
        Assert.Equal(M_BasisReportGet("4689.t").strTorihikiNe, Format(typList.arlOwariNe(0), "#,##0"))

        typList = M_FinanceTimeList("4689", Today.AddDays(-30), Today)
        ' A failed read still leaves empty lists rather than Nothing, so Count can be read safely.
        Assert.False(typList.booStatus)
        Assert.Equal(0, typList.arlOwariNe.Count)
    End Sub

    <Fact>
    Public Sub BasisReportGetFormatsWithTheSignApart()
        Dim typReport As TypeM_FinanceBasisReport = M_BasisReportGet("4689.t")
        Assert.True(typReport.booStatus)
        ' The sign is kept apart in strZenFugou as "+", "-" or "unch", so strZenHiNe never holds a
        ' minus.
        Assert.Contains(typReport.strZenFugou, {"+", "-", "unch"})
        Assert.DoesNotContain("-", typReport.strZenHiNe)
        ' Shares are written with thousands separators, the dividend with two decimals, dashes
        ' pass through unchanged, and the settlement date becomes year and two-digit month.
        Assert.Equal("5,800,000,000", typReport.strHakkzumi)
        Assert.Equal("8.86", typReport.strOneKabuHaito)
        Assert.Equal("---", typReport.strUriKehai)
        Assert.Equal("2026年03月", typReport.strKessan)

        ' M_BasisReportGet2 writes the price with two decimals, and fields missing from that page
        ' come back as "---".
        typReport = M_BasisReportGet2("998405.t")
        Assert.Matches("^[0-9,]+\.[0-9]{2}$", typReport.strTorihikiNe)
        Assert.Equal("---", typReport.strHakkzumi)

        Assert.False(M_BasisReportGet("1111.t").booStatus)
    End Sub

    <Fact>
    Public Sub RegistryRoundTripsAndGivesFirstRunDefaults()
        ' With no key in the registry, the read still succeeds and returns the defaults checked
        ' below.
        ResetSettings()
        Dim typRead As TypeM_RegistryRead = M_RegistryRead()
        Assert.True(typRead.booStatus)
        Assert.Equal(New ArrayList From {"4689.t"}, typRead.strFinanceCode1)
        Assert.Equal(0, typRead.strFinanceCode2.Count)
        Assert.True(typRead.booTorihikiNe)
        Assert.False(typRead.booDekidaka)
        Assert.True(typRead.booNewsPbus)
        Assert.True(typRead.booNewsTbusall)
        Assert.False(typRead.booNewsTpol)
        Assert.Equal(10, typRead.lngSpeed1)
        Assert.Equal(5, typRead.lngSpeed2)
        Assert.Equal(90, typRead.lngTerm)

        ' Starting from Nothing leaves every flag not set here False, so booTorihikiNe and
        ' booNewsPbus read back False.
        Dim typWrite As TypeM_RegistryWrite = Nothing
        typWrite.strFinanceCode1 = New ArrayList From {"7203.t", "6758.t"}
        typWrite.strFinanceCode2 = New ArrayList From {"9984.t"}
        typWrite.booDekidaka = True
        typWrite.booNewsTpol = True
        typWrite.lngSpeed1 = 3
        typWrite.lngSpeed2 = 7
        typWrite.lngTerm = 180
        Assert.True(M_RegistryWrite(typWrite))
        typRead = M_RegistryRead()
        Assert.Equal(typWrite.strFinanceCode1, typRead.strFinanceCode1)
        Assert.Equal(typWrite.strFinanceCode2, typRead.strFinanceCode2)
        Assert.False(typRead.booTorihikiNe)
        Assert.True(typRead.booDekidaka)
        Assert.False(typRead.booNewsPbus)
        Assert.True(typRead.booNewsTpol)
        Assert.Equal(3, typRead.lngSpeed1)
        Assert.Equal(7, typRead.lngSpeed2)
        Assert.Equal(180, typRead.lngTerm)

        Dim typWindow As TypeC_WindowStatusRead
        ' Window state, position, size and full-screen flag are written in one call and read back
        ' together.
        C_WindowStatusWrite(FormWindowState.Maximized, 10, 20, New Size(640, 480), True)
        typWindow = C_WindowStatusRead()
        Assert.Equal(FormWindowState.Maximized, typWindow.FormWindowState)
        Assert.Equal(20, typWindow.FormPointY)
        Assert.Equal(New Size(640, 480), typWindow.FormSize)
        Assert.True(typWindow.AllScreen)
    End Sub

    <Fact>
    Public Sub ConfigSetAndGetMapTheChartTerm()
        Dim lngTerm As Long
        Dim typGet As TypeC_RegistryGet
        ' For each term, including 0, the chart flag is on unless the term is 0, and only the
        ' matching term flag is set.
        For Each lngTerm In New Long() {30, 90, 180, 0}
            SaveSettings({"4689.t"}, {}, lngTerm)
            Assert.Equal(lngTerm, M_RegistryRead().lngTerm)
            typGet = C_ConfigGet()
            Assert.True(typGet.booStatus)
            Assert.Equal(lngTerm <> 0, typGet.booChart)
            Assert.Equal(lngTerm = 30, typGet.booTerm30)
            Assert.Equal(lngTerm = 90, typGet.booTerm90)
            Assert.Equal(lngTerm = 180, typGet.booTerm180)
            Assert.Equal("ヤフー", typGet.strFinanceName1(0))
        Next
        ' The chart off keeps no term, whatever term is checked.
        Dim typSet As TypeC_RegistrySet = SettingsOf({"4689.t"}, {}, 30)
        typSet.booChart = False
        C_ConfigSet(typSet)
        Assert.Equal(0, M_RegistryRead().lngTerm)
    End Sub

    <Fact>
    Public Sub ItemMoveMovesOneItemToTheEnd()
        Dim arlInCode As New ArrayList From {"a.t", "b.t"}
        Dim arlInName As New ArrayList From {"A", "B"}
        Dim arlOutCode As New ArrayList From {"c.t"}
        Dim arlOutName As New ArrayList From {"C"}
        ' Moves the entry at index 0 from both in-lists to the end of both out-lists, changing the
        ' ArrayLists that were passed in.
        Dim typMove As TypeC_ItemMove = C_ItemMove(0, arlInCode, arlInName, arlOutCode, arlOutName)
        Assert.True(typMove.booStatus)
        Assert.Equal(New ArrayList From {"b.t"}, arlInCode)
        Assert.Equal(New ArrayList From {"B"}, arlInName)
        Assert.Equal(New ArrayList From {"c.t", "a.t"}, arlOutCode)
        Assert.Equal(New ArrayList From {"C", "A"}, arlOutName)
        ' An index of -1 fails and leaves the lists unchanged.
        Assert.False(C_ItemMove(-1, arlInCode, arlInName, arlOutCode, arlOutName).booStatus)
        Assert.Equal(1, arlInCode.Count)
    End Sub

    <Fact>
    Public Sub FinanceSearchLeavesOutListedCodes()
        ' Codes found in either list are left out of the hits; when every hit is excluded, the
        ' status stays True with empty lists.
        Dim typSearch As TypeC_FinanceSearch = C_FinanceSearch("ヤフー", New ArrayList From {"4689.t"}, New ArrayList)
        Assert.True(typSearch.booStatus)
        Assert.Equal(New ArrayList From {"3938.m"}, typSearch.strFinanceCode)
        Assert.Equal(New ArrayList From {"LINEヤフー研究所"}, typSearch.strFinanceName)
        typSearch = C_FinanceSearch("ヤフー", New ArrayList From {"4689.t"}, New ArrayList From {"3938.m"})
        Assert.True(typSearch.booStatus)
        Assert.Equal(0, typSearch.strFinanceCode.Count)
    End Sub

    <Fact>
    Public Sub ScreenSettingGetPlacesListTwoAfterListOne()
        SaveSettings({"4689.t"}, {"7203.t", "6758.t"}, 30)
        Dim typSetting As TypeC_ScreenSettingGet = C_ScreenSettingGet()
        Assert.True(typSetting.booStatus)
        Assert.Equal(30, typSetting.lngTerm)
        ' UBound 2 means three entries: the list-one code first, then the two list-two codes in
        ' order, each with a 30-day history.
        Assert.Equal(2, UBound(typSetting.arlOwariNe))
        Assert.Equal(M_FinanceTimeList("4689.t", Today.AddDays(-30), Today).arlOwariNe, typSetting.arlOwariNe(0))
        Assert.Equal(M_FinanceTimeList("7203.t", Today.AddDays(-30), Today).arlOwariNe, typSetting.arlOwariNe(1))
        Assert.Equal(M_FinanceTimeList("6758.t", Today.AddDays(-30), Today).arlOwariNe, typSetting.arlOwariNe(2))
        ' Each stock's dates and closes stay the same length.
        Assert.Equal(typSetting.arlOwariNe(2).Count, typSetting.arlListDate(2).Count)
        Assert.Equal(New ArrayList From {"4689.t", "7203.t", "6758.t"}, typSetting.arlChartFinanceCode)
    End Sub

    <Fact>
    Public Sub ScreenDataGetKeepsItsListsParallel()
        SaveSettings({"4689.t"}, {"7203.t"}, 30)
        ' The data covers both lists: 2 stocks in the shared lists, and strFinanceName2 holds list
        ' two only.
        Dim typData As TypeC_ScreenDataGet = C_ScreenDataGet()
        Assert.True(typData.booStatus)
        Assert.Equal(2, typData.lngFinanceCount)
        Assert.Equal(New ArrayList From {"ヤフー", "トヨタ自動車"}, typData.strFinanceName)
        Assert.Equal(M_BasisReportGet("7203.t").strTorihikiNe, typData.strTorihikiNe(1))
        Assert.Equal(2, typData.strKessan.Count)
        Assert.Equal(New ArrayList From {"トヨタ自動車"}, typData.strFinanceName2)
        Assert.Equal(M_BasisReportGet2("998407.o").strTorihikiNe, typData.strNikkTorihikiNe)
        ' Five text headlines with links and two photo news items, each holding a photo, a text
        ' and a link.
        Assert.Equal(5, typData.strListNewsText.Count)
        Assert.Equal(5, typData.strListNewsLink.Count)
        Assert.Equal(2, typData.strPhotoLink.Count)
        Assert.Equal(2, typData.strNewsText.Count)
        Assert.Equal(2, typData.strDetailsLink.Count)
    End Sub

End Class
