Imports System.Linq
Imports System.Reflection

''' <summary>
''' FormScreen and FormConfig on the virtual display, through the stand-in finance server.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Runs the message loop for the given number of milliseconds, so timers and control updates
    ''' run on the test thread; the 10 ms sleeps stop the loop from spinning the CPU.
    ''' </summary>
    Friend Shared Sub Pump(ByVal intMilliseconds As Integer)
        Dim datEnd As Date = Now.AddMilliseconds(intMilliseconds)
        Do While Now < datEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Calls a private handler by name with the form as sender and EventArgs.Empty, so a timer tick
    ''' can be forced without waiting for its interval; the handler must take exactly those two
    ''' arguments.
    ''' </summary>
    Friend Shared Sub RunPrivate(ByVal objForm As Object, ByVal strName As String)
        objForm.GetType().GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objForm, New Object() {objForm, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ScreenShowsIndexesAndTicker()
        ' The settings are saved before the form is created, because the form reads them while it
        ' loads.
        SaveSettings({"4689.t", "7203.t"}, {}, 30)
        Dim typNikkei As TypeM_FinanceBasisReport = M_BasisReportGet2("998407.o")
        Using objForm As New FormScreen
            objForm.Show()
            Assert.Equal(typNikkei.strTorihikiNe, objForm.LabelNikkTorihikiNe.Text)
            Assert.Equal(typNikkei.strZenHiNe & " (" & typNikkei.strZenHiR & "%)", objForm.LabelNikkZenHi.Text)
            ' The flag shows ▲ for "+", ▼ for "-" and nothing for any other sign, such as "unch".
            Assert.Equal(If(typNikkei.strZenFugou = "+", "▲", If(typNikkei.strZenFugou = "-", "▼", "")), objForm.LabelNikkFlag.Text)
            Assert.NotEqual("---", objForm.LabelTopixTorihikiNe.Text)
            ' After loading, the cursor must be back to the default.
            Assert.Equal(Cursors.Default, objForm.Cursor)

            ' The ticker label is pushed far to the left before pumping; afterwards its text must
            ' begin with the first stock's name and price.
            objForm.Label1Scroll1.Left = -10000
            Pump(500)
            Assert.StartsWith("ヤフー " & M_BasisReportGet("4689.t").strTorihikiNe, objForm.Label1Scroll1.Text)
            ' The news label must have received a headline in place of its initial "Label6".
            Assert.NotEqual("Label6", objForm.LabelNewsText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DetailsTimerShowsTheNextStock()
        SaveSettings({"4689.t", "7203.t"}, {}, 30)
        Dim typToyota As TypeM_FinanceBasisReport = M_BasisReportGet("7203.t")
        Using objForm As New FormScreen
            objForm.Show()
            Assert.Equal("ヤフー", objForm.LabelFinanceName.Text)
            Assert.True(objForm.CandleChart.Visible)
            ' One forced tick moves the details from the first stock to the second.
            RunPrivate(objForm, "TimerDetailsSet_Tick")
            Assert.Equal("トヨタ自動車", objForm.LabelFinanceName.Text)
            Assert.Equal(typToyota.strTorihikiNe, objForm.LabelTorihikiNe.Text)
            Assert.EndsWith(typToyota.strZenHiNe & " (" & typToyota.strZenHiR & "%)", objForm.LabelZenHi.Text)
            Assert.Equal(typToyota.strTangenKabu, objForm.LabelTangenKabu.Text)
            ' The photo news takes the other turn.
            Assert.True(objForm.WebBrowserPhoto.Visible)
            ' A second tick brings back the first stock with its chart, so two codes take turns
            ' with the photo news.
            RunPrivate(objForm, "TimerDetailsSet_Tick")
            Assert.Equal("ヤフー", objForm.LabelFinanceName.Text)
            Assert.True(objForm.CandleChart.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigSearchesSelectsAndSaves()
        SaveSettings({"4689.t"}, {"6758.t"}, 90)
        Using objForm As New FormConfig
            objForm.Show()
            ' List one shows names rather than codes.
            Assert.Equal(New Object() {"ヤフー"}, objForm.ListBoxSelect1.Items.Cast(Of Object).ToArray())
            Assert.True(objForm.RadioButtonTerm90.Checked)

            ' Codes in either list are left out of the hits.
            objForm.TextBoxSearch.Text = ".t"
            objForm.ButtonSearch.PerformClick()
            Assert.Equal(New Object() {"トヨタ自動車", "ソフトバンクグループ"}, objForm.ListBoxSearch.Items.Cast(Of Object).ToArray())

            objForm.ListBoxSearch.SelectedIndex = 0
            ' The selected hit is added at the end of list one.
            objForm.ButtonSelect1.PerformClick()
            Assert.Equal(New Object() {"ヤフー", "トヨタ自動車"}, objForm.ListBoxSelect1.Items.Cast(Of Object).ToArray())
            objForm.RadioButtonTerm30.Checked = True
            objForm.ButtonOK.PerformClick()
        End Using
        ' OK must have set LinkConfigStatus and saved both lists and the 30-day term, which are
        ' read back below.
        Assert.True(ModuleYahoomberg.LinkConfigStatus)
        Dim typRead As TypeM_RegistryRead = M_RegistryRead()
        Assert.Equal(New ArrayList From {"4689.t", "7203.t"}, typRead.strFinanceCode1)
        Assert.Equal(New ArrayList From {"6758.t"}, typRead.strFinanceCode2)
        Assert.Equal(30, typRead.lngTerm)
    End Sub

    ''' <summary>
    ''' Puts a recording xdg-open first on PATH and returns the file it writes each URL to.
    ''' </summary>
    Private Shared Function RecordingBrowser() As String
        ' A random folder name gives each call its own script and output file.
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(strDir)
        ' The script appends its first argument as one line to "opened" in the same folder.
        IO.File.WriteAllText(IO.Path.Combine(strDir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & strDir & "/opened""" & vbLf)
        ' The script must be made executable before it can run, so the code waits for chmod to
        ' finish.
        Process.Start("chmod", "+x " & IO.Path.Combine(strDir, "xdg-open")).WaitForExit()
        ' Putting the folder first on PATH means this script is found before any other xdg-open;
        ' each later call adds its own folder in front, so the newest recorder wins.
        Environment.SetEnvironmentVariable("PATH", strDir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return IO.Path.Combine(strDir, "opened")
    End Function

    ''' <summary>
    ''' Polls for up to five seconds for the file to appear, then reads it; if it never appears,
    ''' ReadAllText throws FileNotFoundException. Trim removes the newline that echo adds.
    ''' </summary>
    Private Shared Function Opened(ByVal strFile As String) As String
        Dim datEnd As Date = Now.AddSeconds(5)
        Do Until IO.File.Exists(strFile) OrElse Now > datEnd
            Threading.Thread.Sleep(50)
        Loop
        Return IO.File.ReadAllText(strFile).Trim()
    End Function

    Private Shared Sub Click(ByVal objControl As Control)
        ' OnClick is protected, so it is called through reflection to raise Click without a mouse
        ' or any window hit test.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objControl, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub LabelsAndHelpOpenTheirPages()
        ' A term of 0 turns the chart off for this form.
        SaveSettings({"4689.t"}, {}, 0)
        Using objForm As New FormScreen
            objForm.Show()
            ' Both scrolling labels are pushed off to the left and the loop is pumped, so each one
            ' shows a text before it is clicked.
            objForm.Label1Scroll1.Left = -10000
            objForm.LabelNewsText.Left = -100000
            Pump(300)

            Dim strFile As String = RecordingBrowser()
            Click(objForm.Label1Scroll1)
            Assert.Equal("http://quote.yahoo.co.jp/q?s=4689.t&d=t", Opened(strFile))

            ' A new recorder for each click keeps one URL per file.
            strFile = RecordingBrowser()
            Click(objForm.LabelNewsText)
            Dim objNews As New FinanceFrameworkNet.News
            objNews.NewsGet("", "bus_all", Today)
            ' The clicked headline's text is looked up among a fresh read of the same headlines to
            ' find the link it should open.
            Assert.Equal(objNews.DetailsLink(objNews.NewsText.IndexOf(objForm.LabelNewsText.Text)), Opened(strFile))

            strFile = RecordingBrowser()
            objForm.ToolStripMenuItemHelp.PerformClick()
            Assert.Equal("http://www.vendorhome.example", Opened(strFile))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateRefillsTheData()
        SaveSettings({"4689.t"}, {}, 0)
        Using objForm As New FormScreen
            objForm.Show()
            ' The settings are changed while the form is open; Update must read them again, so the
            ' next tick shows the added stock.
            SaveSettings({"4689.t", "7203.t"}, {}, 0)
            objForm.ToolStripMenuItemUpdate.PerformClick()
            RunPrivate(objForm, "TimerDetailsSet_Tick")
            Assert.Equal("トヨタ自動車", objForm.LabelFinanceName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AllTogglesFullScreenAndEndCloses()
        SaveSettings({"4689.t"}, {}, 0)
        ' Using is not needed here because End disposes the form, which is checked below.
        Dim objForm As New FormScreen
        objForm.Show()
        ' Without a window manager the virtual display maximizes nothing, so WindowState is not read.
        objForm.ToolStripMenuItemAll.PerformClick()
        Assert.True(objForm.ToolStripMenuItemAll.Checked)
        Assert.False(objForm.ControlBox)
        Assert.Equal("", objForm.Text)
        objForm.ToolStripMenuItemAll.PerformClick()
        Assert.True(objForm.ControlBox)
        Assert.Equal("Telroro Yahoomberg", objForm.Text)

        objForm.ToolStripMenuItemEnd.PerformClick()
        Assert.True(objForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub SettingReloadsTheScreenAfterOK()
        SaveSettings({"4689.t"}, {}, 0)
        Using objForm As New FormScreen
            objForm.Show()
            ' A custom position is set so the test can check that the reload after the dialog
            ' keeps it.
            objForm.Left = 123
            ' The dialog is modal: a timer of this thread fills and saves it.
            Dim objTimer As New Timer With {.Interval = 100}
            AddHandler objTimer.Tick, Sub()
                                          Dim objConfig As FormConfig = Application.OpenForms.OfType(Of FormConfig)().FirstOrDefault()
                                          ' Ticks that come before the dialog is visible do
                                          ' nothing.
                                          If objConfig Is Nothing OrElse Not objConfig.Visible Then Exit Sub
                                          ' The timer is stopped first so no later tick repeats
                                          ' the clicks.
                                          objTimer.Stop()
                                          objConfig.TextBoxSearch.Text = "7203"
                                          objConfig.ButtonSearch.PerformClick()
                                          objConfig.ListBoxSearch.SelectedIndex = 0
                                          objConfig.ButtonSelect1.PerformClick()
                                          objConfig.ButtonOK.PerformClick()
                                      End Sub
            objTimer.Start()
            objForm.ToolStripMenuItemSetting.PerformClick()
            Assert.True(ModuleYahoomberg.LinkConfigStatus)
            ' The window must stay where it was placed after the screen reloads its data.
            Assert.Equal(123, objForm.Left)
            ' The details timer may have run during the load: one of two turns shows the new stock.
            Dim strFirst As String = objForm.LabelFinanceName.Text
            RunPrivate(objForm, "TimerDetailsSet_Tick")
            Assert.Contains("トヨタ自動車", {strFirst, objForm.LabelFinanceName.Text})
        End Using
    End Sub

End Class
