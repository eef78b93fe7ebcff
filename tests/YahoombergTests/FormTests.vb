Imports System.Linq
Imports System.Reflection

''' <summary>
''' FormScreen and FormConfig on the virtual display, through the stand-in finance server.
''' </summary>
Public Class FormTests

    Friend Shared Sub Pump(ByVal intMilliseconds As Integer)
        Dim datEnd As Date = Now.AddMilliseconds(intMilliseconds)
        Do While Now < datEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Friend Shared Sub RunPrivate(ByVal objForm As Object, ByVal strName As String)
        objForm.GetType().GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objForm, New Object() {objForm, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ScreenShowsIndexesAndTicker()
        SaveSettings({"4689.t", "7203.t"}, {}, 30)
        Dim typNikkei As TypeM_FinanceBasisReport = M_BasisReportGet2("998407.o")
        Using objForm As New FormScreen
            objForm.Show()
            Assert.Equal(typNikkei.strTorihikiNe, objForm.LabelNikkTorihikiNe.Text)
            Assert.Equal(typNikkei.strZenHiNe & " (" & typNikkei.strZenHiR & "%)", objForm.LabelNikkZenHi.Text)
            Assert.Equal(If(typNikkei.strZenFugou = "+", "▲", If(typNikkei.strZenFugou = "-", "▼", "")), objForm.LabelNikkFlag.Text)
            Assert.NotEqual("---", objForm.LabelTopixTorihikiNe.Text)
            Assert.Equal(Cursors.Default, objForm.Cursor)

            objForm.Label1Scroll1.Left = -10000
            Pump(500)
            Assert.StartsWith("ヤフー " & M_BasisReportGet("4689.t").strTorihikiNe, objForm.Label1Scroll1.Text)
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
            RunPrivate(objForm, "TimerDetailsSet_Tick")
            Assert.Equal("トヨタ自動車", objForm.LabelFinanceName.Text)
            Assert.Equal(typToyota.strTorihikiNe, objForm.LabelTorihikiNe.Text)
            Assert.EndsWith(typToyota.strZenHiNe & " (" & typToyota.strZenHiR & "%)", objForm.LabelZenHi.Text)
            Assert.Equal(typToyota.strTangenKabu, objForm.LabelTangenKabu.Text)
            ' The photo news takes the other turn.
            Assert.True(objForm.WebBrowserPhoto.Visible)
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
            Assert.Equal(New Object() {"ヤフー"}, objForm.ListBoxSelect1.Items.Cast(Of Object).ToArray())
            Assert.True(objForm.RadioButtonTerm90.Checked)

            ' Codes in either list are left out of the hits.
            objForm.TextBoxSearch.Text = ".t"
            objForm.ButtonSearch.PerformClick()
            Assert.Equal(New Object() {"トヨタ自動車", "ソフトバンクグループ"}, objForm.ListBoxSearch.Items.Cast(Of Object).ToArray())

            objForm.ListBoxSearch.SelectedIndex = 0
            objForm.ButtonSelect1.PerformClick()
            Assert.Equal(New Object() {"ヤフー", "トヨタ自動車"}, objForm.ListBoxSelect1.Items.Cast(Of Object).ToArray())
            objForm.RadioButtonTerm30.Checked = True
            objForm.ButtonOK.PerformClick()
        End Using
        Assert.True(ModuleYahoomberg.LinkConfigStatus)
        Dim typRead As TypeM_RegistryRead = M_RegistryRead()
        Assert.Equal(New ArrayList From {"4689.t", "7203.t"}, typRead.strFinanceCode1)
        Assert.Equal(New ArrayList From {"6758.t"}, typRead.strFinanceCode2)
        Assert.Equal(30, typRead.lngTerm)
    End Sub

End Class
