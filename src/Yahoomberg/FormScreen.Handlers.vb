' Runs a stock-market display screen: the settings decide which detail panels show, a data timer
' reloads quotes into mtypScreenDataGet, a fast timer scrolls five ticker labels and a headline,
' and a detail timer steps one stock at a time through the detail labels while alternating a
' candle chart with a news photo. ScreenSettingLoad is the shared entry point at start-up and
' after the settings dialog. It resets the scroll and cycle indexes, loads settings before data,
' and only then enables the timers. The window's placement and full-screen choice are read on Load
' and written back on Disposed.
Imports CandleChart.JapaneseCandleChart.Sample
Imports Microsoft.VisualBasic

Partial Public Class FormScreen
    Inherits System.Windows.Forms.Form

    Private Sub FormScreen_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Saving on Disposed records the last placement, which FormScreen_Load restores at the
        ' next start; the full-screen menu check is saved with it.
        Call C_WindowStatusWrite(Me.WindowState, Me.Left, Me.Top, Me.Size, ToolStripMenuItemAll.Checked)
    End Sub
    Private Sub FormScreen_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Placement is applied first. A saved full-screen choice then overrides the window state,
        ' hides the control box and blanks the title, matching the checked branch of
        ' ToolStripMenuItemAll_Click.
        Dim typWindowSatus As TypeC_WindowStatusRead
        typWindowSatus = C_WindowStatusRead()
        Me.WindowState = typWindowSatus.FormWindowState
        Me.Left = typWindowSatus.FormPointX
        Me.Top = typWindowSatus.FormPointY
        Me.Size = typWindowSatus.FormSize
        If typWindowSatus.AllScreen = True Then
            Me.ControlBox = False
            Me.WindowState = FormWindowState.Maximized
            Me.Text = ""
            ToolStripMenuItemAll.Checked = True
        End If

        ' Settings and data are loaded only after the window has been placed.
        ScreenSettingLoad(sender, e)
    End Sub
    ''' <summary>
    ''' Reads the settings and the data and lays out the screen: at start-up and after the
    ''' settings dialog saved new settings.
    ''' </summary>
    Private Sub ScreenSettingLoad(sender As Object, e As System.EventArgs)

        Dim frmWait As New FormWait
        ' The indexes, show flags and ticker URLs are reset so that a reload after the settings
        ' dialog starts the ticker, the headline and the detail cycle from the first entry. An
        ' empty mFinanceURL entry means its ticker label has no stock yet, so a click on it does
        ' nothing.
        mtypScreenDataGet.booStatus = False
        mlngDetailsIndex = 0
        mlngNewsIndex = 0
        mbooShowFlag = True
        mbooShowFlag2 = True
        mlngScroolIndex1 = 0
        mlngNewsScroolIndex = 0
        mFinanceURL(0) = ""
        mFinanceURL(1) = ""
        mFinanceURL(2) = ""
        mFinanceURL(3) = ""
        mFinanceURL(4) = ""

        frmWait.Show()
        ScreenInformationUpdateStart()
        mtypScreenSettingGet = C_ScreenSettingGet()
        ' Without settings the screen cannot be laid out, so the wait form is closed and the main
        ' form closes itself.
        If mtypScreenSettingGet.booStatus = True Then
            '次工程へ
        Else
            frmWait.Close()
            ScreenInformationUpdateEnd()
            Me.Close()
            Exit Sub
        End If

        ' Data is loaded once, synchronously, before the timers start. Timer1 reads
        ' strFinanceName.Count on every tick, so it is enabled only when the load produced a list;
        ' TimerDataGet keeps reloading either way.
        TimerDataGet_Tick(sender, e)
        If IsNothing(mtypScreenDataGet.strFinanceName) = True Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True
        End If
        TimerDataGet.Enabled = True

        ' Each detail panel's visibility comes from one settings flag. The labels inside are still
        ' filled by TimerDetailsSet_Tick whether the panel is shown or hidden.
        Me.PanelTorihikiNe.Visible = mtypScreenSettingGet.booTorihikiNe
        Me.PanelZenHi.Visible = mtypScreenSettingGet.booZenHi
        Me.PanelZenOwari.Visible = mtypScreenSettingGet.booZenOwari
        Me.PanelDekidaka.Visible = mtypScreenSettingGet.booDekidaka
        Me.PanelJikaSougaku.Visible = mtypScreenSettingGet.booJikaSougaku
        Me.PanelHajimeNe.Visible = mtypScreenSettingGet.booHajimeNe
        Me.PanelTakaNe.Visible = mtypScreenSettingGet.booTakaNe
        Me.PanelYasuNe.Visible = mtypScreenSettingGet.booYasuNe
        Me.PanelUriKehai.Visible = mtypScreenSettingGet.booUriKehai
        Me.PanelKaiKehai.Visible = mtypScreenSettingGet.booKaiKehai
        Me.PanelHakkzumi.Visible = mtypScreenSettingGet.booHakkzumi
        Me.PanelHaitouR.Visible = mtypScreenSettingGet.booHaitouR
        Me.PanelOneKabuHaito.Visible = mtypScreenSettingGet.booOneKabuHaito
        Me.PanelKabukaSyuekiR.Visible = mtypScreenSettingGet.booKabukaSyuekiR
        Me.PanelOneKabuRieki.Visible = mtypScreenSettingGet.booOneKabuRieki
        Me.PanelJyunSisanBaiR.Visible = mtypScreenSettingGet.booJyunSisanBaiR
        Me.PanelOneKabuKabunusi.Visible = mtypScreenSettingGet.booOneKabuKabunusi
        Me.PanelKabunusiSihonHiR.Visible = mtypScreenSettingGet.booKabunusiSihonHiR
        Me.PanelKabunusiShihonRiekiR.Visible = mtypScreenSettingGet.booKabunusiShihonRiekiR
        Me.PanelSouSisanRiekiR.Visible = mtypScreenSettingGet.booSouSisanRiekiR
        Me.PanelTyouseiOneKabueki.Visible = mtypScreenSettingGet.booTyouseiOneKabueki
        Me.PanelKessan.Visible = mtypScreenSettingGet.booKessan
        Me.PanelTangenKabu.Visible = mtypScreenSettingGet.booTangenKabu

        frmWait.Close()
        frmWait = Nothing
        ' The first stock is shown at once instead of after the first interval. lngSpeed1 is in
        ' seconds, so a value of 5 gives an interval of 5000 ms.
        TimerDetailsSet_Tick(sender, e)

        TimerDetailsSet.Interval = mtypScreenSettingGet.lngSpeed1 * 1000
        TimerDetailsSet.Enabled = True

        ' Refreshes the index labels from the data just loaded and restores the cursor.
        ScreenInformationUpdateEnd()
    End Sub
    ''' <summary>
    ''' Moves the ticker and the headline left on every tick. The five ticker labels form a loop: a
    ''' label that has scrolled fully past the left edge takes the next stock, that stock's quote
    ''' URL and the next index. It is then placed 50 pixels after the label before it, with label 1
    ''' following label 5. For example, with 3 stocks and mlngScroolIndex1 at 2, an off-screen label
    ''' 1 takes stock 2 and the index becomes 3. Labels 2 to 5 are then skipped on this tick, and
    ''' the next tick wraps the index to 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim objBasicService As New FinanceFrameworkNet.BasicService
        ' Wrapping here keeps both indexes valid for the reads below, because a data reload may
        ' change the list lengths.
        If mlngScroolIndex1 > mtypScreenDataGet.strFinanceName.Count - 1 Then mlngScroolIndex1 = 0
        If mlngNewsScroolIndex > mtypScreenDataGet.strListNewsText.Count - 1 Then mlngNewsScroolIndex = 0

        If mtypScreenDataGet.strFinanceName.Count >= 1 Then
            If Label1Scroll1.Left < (0 - Label1Scroll1.Width) Then
                Label1Scroll1 = mFncScrollLabelSet(Label1Scroll1)
                mFinanceURL(0) = objBasicService.LinkBasicURL(mtypScreenDataGet.strFinanceCode1(mlngScroolIndex1), "t")
                mlngScroolIndex1 += 1
                Label1Scroll1.Left = Label1Scroll5.Left + Label1Scroll5.Width + 50
            End If
        End If

        ' Labels 2 to 5 check the index first, because the labels before them may already have
        ' used the last stock on this tick.
        If mlngScroolIndex1 < mtypScreenDataGet.strFinanceName.Count Then
            If Label1Scroll2.Left < (0 - Label1Scroll2.Width) Then
                Label1Scroll2 = mFncScrollLabelSet(Label1Scroll2)
                mFinanceURL(1) = objBasicService.LinkBasicURL(mtypScreenDataGet.strFinanceCode1(mlngScroolIndex1), "t")
                mlngScroolIndex1 += 1
                Label1Scroll2.Left = Label1Scroll1.Left + Label1Scroll1.Width + 50
            End If
        End If

        If mlngScroolIndex1 < mtypScreenDataGet.strFinanceName.Count Then
            If Label1Scroll3.Left < (0 - Label1Scroll3.Width) Then
                Label1Scroll3 = mFncScrollLabelSet(Label1Scroll3)
                mFinanceURL(2) = objBasicService.LinkBasicURL(mtypScreenDataGet.strFinanceCode1(mlngScroolIndex1), "t")
                mlngScroolIndex1 += 1
                Label1Scroll3.Left = Label1Scroll2.Left + Label1Scroll2.Width + 50
            End If
        End If

        If mlngScroolIndex1 < mtypScreenDataGet.strFinanceName.Count Then
            If Label1Scroll4.Left < (0 - Label1Scroll4.Width) Then
                Label1Scroll4 = mFncScrollLabelSet(Label1Scroll4)
                mFinanceURL(3) = objBasicService.LinkBasicURL(mtypScreenDataGet.strFinanceCode1(mlngScroolIndex1), "t")
                mlngScroolIndex1 += 1
                Label1Scroll4.Left = Label1Scroll3.Left + Label1Scroll3.Width + 50
            End If
        End If

        If mlngScroolIndex1 < mtypScreenDataGet.strFinanceName.Count Then
            If Label1Scroll5.Left < (0 - Label1Scroll5.Width) Then
                Label1Scroll5 = mFncScrollLabelSet(Label1Scroll5)
                mFinanceURL(4) = objBasicService.LinkBasicURL(mtypScreenDataGet.strFinanceCode1(mlngScroolIndex1), "t")
                mlngScroolIndex1 += 1
                Label1Scroll5.Left = Label1Scroll4.Left + Label1Scroll4.Width + 50
            End If
        End If

        ' The headline label restarts at the right edge of the form rather than chaining after
        ' another label.
        If mtypScreenDataGet.strListNewsText.Count <> 0 Then
            If LabelNewsText.Left < (0 - LabelNewsText.Width) Then
                LabelNewsText.Text = mtypScreenDataGet.strListNewsText(mlngNewsScroolIndex)
                mlngNewsScroolIndex += 1
                LabelNewsText.Left = Me.Width
            End If
        End If

        ' Ticker labels move lngSpeed2 pixels per tick and the headline moves 3 pixels more. With
        ' lngSpeed2 at 2, the stocks move 2 pixels and the headline 5.
        Label1Scroll1.Left = Label1Scroll1.Left - mtypScreenSettingGet.lngSpeed2
        Label1Scroll2.Left = Label1Scroll2.Left - mtypScreenSettingGet.lngSpeed2
        Label1Scroll3.Left = Label1Scroll3.Left - mtypScreenSettingGet.lngSpeed2
        Label1Scroll4.Left = Label1Scroll4.Left - mtypScreenSettingGet.lngSpeed2
        Label1Scroll5.Left = Label1Scroll5.Left - mtypScreenSettingGet.lngSpeed2

        LabelNewsText.Left = LabelNewsText.Left - (mtypScreenSettingGet.lngSpeed2 + 3)

        ' The date and clock are refreshed on this tick as well, so they update as often as the
        ' ticker moves.
        LabDate.Text = Format(Today, "M月 d日")
        LabTime.Text = Format(Now, "H:mm")
    End Sub
    ''' <summary>
    ''' Fills a ticker label with the stock at mlngScroolIndex1 and returns the same label object.
    ''' The text is the name and price plus the change: sign "+" with name A, price 1200 and change
    ''' 15 gives "A 1200 ▲15" in lime. A "-" sign gives ▼ in red, and "---" or "unch" give "unch" in
    ''' gray. Any other sign adds no change and leaves the label's previous colour. Past the end of
    ''' the list, the label is blanked and grayed.
    ''' </summary>
    Private Function mFncScrollLabelSet(ByVal argLabel As Label) As Label
        If mlngScroolIndex1 >= mtypScreenDataGet.strFinanceName.Count Then
            argLabel.Text = ""
            argLabel.ForeColor = Color.Gray
            Return argLabel
        End If

        argLabel.Text = mtypScreenDataGet.strFinanceName(mlngScroolIndex1) & " " & mtypScreenDataGet.strTorihikiNe(mlngScroolIndex1)
        Select Case mtypScreenDataGet.strZenFugou(mlngScroolIndex1)
            Case "---"
                argLabel.Text = argLabel.Text & " " & "unch"
                argLabel.ForeColor = Color.Gray
            Case "+"
                argLabel.Text = argLabel.Text & " ▲" & mtypScreenDataGet.strZenHiNe(mlngScroolIndex1)
                argLabel.ForeColor = Color.Lime
            Case "-"
                argLabel.Text = argLabel.Text & " ▼" & mtypScreenDataGet.strZenHiNe(mlngScroolIndex1)
                argLabel.ForeColor = Color.Red
            Case "unch"
                argLabel.Text = argLabel.Text & " " & "unch"
                argLabel.ForeColor = Color.Gray
        End Select

        Return argLabel

    End Function
    ''' <summary>
    ''' Reloads all quotes into mtypScreenDataGet; the ticker and detail timers pick up the new
    ''' values on their next ticks. The result is stored even when booStatus is False, and in that
    ''' case the Nikkei and TOPIX labels are not refreshed here.
    ''' </summary>
    Private Sub TimerDataGet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDataGet.Tick
        ScreenInformationUpdateStart()
        mtypScreenDataGet = C_ScreenDataGet()
        If mtypScreenDataGet.booStatus = True Then
            '次工程へ
        Else
            Exit Sub
        End If
        ScreenInformationUpdateEnd()
    End Sub

    ''' <summary>
    ''' Shows that a data load is running.
    ''' </summary>
    Private Sub ScreenInformationUpdateStart()
        Me.Cursor = Cursors.WaitCursor
    End Sub
    ''' <summary>
    ''' Shows the Nikkei and TOPIX figures of the last load and ends the update.
    ''' </summary>
    Private Sub ScreenInformationUpdateEnd()
        ' The change and rate are joined as, for example, "120 (0.5%)". The change label takes the
        ' arrow's colour so that both read the same way.
        With mtypScreenDataGet
            LabelNikkTorihikiNe.Text = .strNikkTorihikiNe
            LabelNikkZenHi.Text = .strNikkZenHiNe & " (" & .strNikkZenHiR & "%)"
            LabelNikkFlag.Text = mFncFugouMark(.strNikkFugou)
            LabelNikkFlag.ForeColor = mFncFugouColor(.strNikkFugou)
            LabelNikkZenHi.ForeColor = LabelNikkFlag.ForeColor

            LabelTopixTorihikiNe.Text = .strTopixTorihikiNe
            LabelTopixZenHi.Text = .strTopixZenHiNe & " (" & .strTopixZenHiR & "%)"
            LabelTopixFlag.Text = mFncFugouMark(.strTopixFugou)
            LabelTopixFlag.ForeColor = mFncFugouColor(.strTopixFugou)
            LabelTopixZenHi.ForeColor = LabelTopixFlag.ForeColor
        End With
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ▲ for a rise and ▼ for a fall; nothing when unchanged or unknown.
    ''' </summary>
    Private Function mFncFugouMark(ByVal strFugou As String) As String
        Select Case strFugou
            Case "+"
                Return "▲"
            Case "-"
                Return "▼"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' The ticker's colours: lime for a rise, red for a fall, gray otherwise.
    ''' </summary>
    Private Function mFncFugouColor(ByVal strFugou As String) As Color
        Select Case strFugou
            Case "+"
                Return Color.Lime
            Case "-"
                Return Color.Red
            Case Else
                Return Color.Gray
        End Select
    End Function
    ''' <summary>
    ''' Shows the next watched stock in the detail panels, and in Panel7 its chart and the photo
    ''' news by turns. mlngDetailsIndex is the stock shown next and mlngNewsIndex the next photo.
    ''' </summary>
    Private Sub TimerDetailsSet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDetailsSet.Tick
        ' Nothing is shown until a data load has produced at least one stock. The index wraps so
        ' that a shorter list after a reload does not overrun.
        If IsNothing(mtypScreenDataGet.strFinanceName) Then Exit Sub
        If mtypScreenDataGet.strFinanceName.Count = 0 Then Exit Sub
        If mlngDetailsIndex > mtypScreenDataGet.strFinanceName.Count - 1 Then mlngDetailsIndex = 0

        With mtypScreenDataGet
            LabelFinanceName.Text = .strFinanceName(mlngDetailsIndex)
            LabelTorihikiNe.Text = .strTorihikiNe(mlngDetailsIndex)
            ' Any sign other than "+" or "-" is shown as "unch". Otherwise, for example, "+" with
            ' 15 and 1.2 gives "▲15 (1.2%)".
            If mFncFugouMark(.strZenFugou(mlngDetailsIndex)) = "" Then
                LabelZenHi.Text = "unch"
            Else
                LabelZenHi.Text = mFncFugouMark(.strZenFugou(mlngDetailsIndex)) & .strZenHiNe(mlngDetailsIndex) & " (" & .strZenHiR(mlngDetailsIndex) & "%)"
            End If
            LabelZenHi.ForeColor = mFncFugouColor(.strZenFugou(mlngDetailsIndex))
            LabelZenOwari.Text = .strZenOwari(mlngDetailsIndex)
            LabelDekidaka.Text = .strDekidaka(mlngDetailsIndex)
            LabelJikaSougaku.Text = .strJikaSougaku(mlngDetailsIndex)
            LabelHajimeNe.Text = .strHajimeNe(mlngDetailsIndex)
            LabelTakaNe.Text = .strTakaNe(mlngDetailsIndex)
            LabelYasuNe.Text = .strYasuNe(mlngDetailsIndex)
            LabelUriKehai.Text = .strUriKehai(mlngDetailsIndex)
            LabelKaiKehai.Text = .strKaiKehai(mlngDetailsIndex)
            LabelHakkzumi.Text = .strHakkzumi(mlngDetailsIndex)
            LabelHaitouR.Text = .strHaitouR(mlngDetailsIndex)
            LabelOneKabuHaito.Text = .strOneKabuHaito(mlngDetailsIndex)
            LabelKabukaSyuekiR.Text = .strKabukaSyuekiR(mlngDetailsIndex)
            LabelOneKabuRieki.Text = .strOneKabuRieki(mlngDetailsIndex)
            LabelJyunSisanBaiR.Text = .strJyunSisanBaiR(mlngDetailsIndex)
            LabelOneKabuKabunusi.Text = .strOneKabuKabunusi(mlngDetailsIndex)
            LabelKabunusiSihonHiR.Text = .strKabunusiSihonHiR(mlngDetailsIndex)
            LabelKabunusiShihonRiekiR.Text = .strKabunusiShihonRiekiR(mlngDetailsIndex)
            LabelSouSisanRiekiR.Text = .strSouSisanRiekiR(mlngDetailsIndex)
            LabelTyouseiOneKabueki.Text = .strTyouseiOneKabueki(mlngDetailsIndex)
            LabelKessan.Text = .strKessan(mlngDetailsIndex)
            LabelTangenKabu.Text = .strTangenKabu(mlngDetailsIndex)
        End With

        ' The chart on one turn, the next photo on the other; whichever is missing gives way.
        If (mbooShowFlag Or mFncPhotoCount() = 0) AndAlso mFncChartDraw(mlngDetailsIndex) Then
            WebBrowserPhoto.Visible = False
            CandleChart.Visible = True
        ElseIf mFncPhotoCount() > 0 Then
            If mlngNewsIndex > mtypScreenDataGet.strPhotoLink.Count - 1 Then mlngNewsIndex = 0
            ' strNewsText is read at the photo index, so it must run parallel to strPhotoLink. The
            ' photo index wraps on its own list, independently of the stock index.
            WebBrowserPhoto.DocumentText = "<html><body><img src=""" & mtypScreenDataGet.strPhotoLink(mlngNewsIndex) & _
                """><p>" & System.Net.WebUtility.HtmlEncode(mtypScreenDataGet.strNewsText(mlngNewsIndex)) & "</p></body></html>"
            mlngNewsIndex += 1
            CandleChart.Visible = False
            WebBrowserPhoto.Visible = True
        End If
        ' The turn flips and the stock advances on every tick, whichever branch ran, so
        ' consecutive stocks alternate between chart and photo.
        mbooShowFlag = Not mbooShowFlag
        mlngDetailsIndex += 1
    End Sub
    ''' <summary>
    ''' Returns zero when the data holds no photo list, so callers can compare the result without a
    ''' null check.
    ''' </summary>
    Private Function mFncPhotoCount() As Long
        If IsNothing(mtypScreenDataGet.strPhotoLink) Then Return 0
        Return mtypScreenDataGet.strPhotoLink.Count
    End Function
    ''' <summary>
    ''' Draws the candle chart of the stock at lngIndex from its price history. False when no
    ''' chart term is set or the history was not read.
    ''' </summary>
    Private Function mFncChartDraw(ByVal lngIndex As Long) As Boolean
        Dim kdsData As Global.CandleChart.KabukaData()
        With mtypScreenSettingGet
            ' lngIndex is a position in the data's stock lists, but here it indexes the settings'
            ' history arrays, so both must list the stocks in the same order. The other five
            ' history arrays are read at that same position.
            If .lngTerm = 0 OrElse IsNothing(.arlListDate) OrElse lngIndex > UBound(.arlListDate) Then Return False
            If IsNothing(.arlListDate(lngIndex)) OrElse .arlListDate(lngIndex).Count = 0 Then Return False
            kdsData = ToKabukaData(.arlListDate(lngIndex), .arlHajimeNe(lngIndex), .arlTakaNe(lngIndex), _
                                   .arlYasuNe(lngIndex), .arlOwariNe(lngIndex), .arlDekidaka(lngIndex))
        End With
        ' A date label about every sixth of the term.
        CandleChart.DrawChart(kdsData, kdsData.Length, Math.Max(1, kdsData.Length \ 6))
        ' Reaching here means a chart was drawn. For 60 bars the label step is 60 \ 6 = 10; under
        ' 6 bars the integer division gives 0, which Math.Max raises to 1.
        Return True
    End Function

    ''' <summary>
    ''' 設定: FormConfig modally; the screen takes the settings it saved, where the window stands.
    ''' </summary>
    Private Sub ToolStripMenuItemSetting_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemSetting.Click
        Dim frmConfig As New FormConfig
        ' The flag is cleared before the dialog so that only a save made in this dialog triggers
        ' the reload. ScreenSettingLoad then resets the indexes and rereads the settings and data.
        ModuleYahoomberg.LinkConfigStatus = False
        frmConfig.ShowDialog(Me)
        frmConfig.Dispose()
        If ModuleYahoomberg.LinkConfigStatus = True Then
            ScreenSettingLoad(sender, e)
        End If
    End Sub
    Private Sub ToolStripMenuItemUpdate_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemUpdate.Click
        ' Reloads at once without changing TimerDataGet's schedule.
        TimerDataGet_Tick(sender, e)
    End Sub
    ''' <summary>
    ''' 全画面表示: CheckOnClick has already turned the check when this runs.
    ''' </summary>
    Private Sub ToolStripMenuItemAll_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemAll.Click
        ' Unchecking restores the control box and the title that full screen had blanked.
        If ToolStripMenuItemAll.Checked = True Then
            Me.ControlBox = False
            Me.WindowState = FormWindowState.Maximized
            Me.Text = ""
        Else
            Me.ControlBox = True
            Me.WindowState = FormWindowState.Normal
            Me.Text = "Telroro Yahoomberg"
        End If
    End Sub
    Private Sub ToolStripMenuItemHelp_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemHelp.Click
        mSubURLOpen("http://" & Label5.Text)
    End Sub
    Private Sub ToolStripMenuItemVersion_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemVersion.Click
        Dim objBasicService As New FinanceFrameworkNet.BasicService
        MsgBox("Yahoomberg Version " & Application.ProductVersion & vbCrLf & _
               "FinanceFrameworkNet Version " & objBasicService.FrameworkVersion, MsgBoxStyle.Information, "Yahoomberg")
    End Sub
    Private Sub ToolStripMenuItemEnd_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItemEnd.Click
        ' Closing the form leads to Disposed, where the window status is saved.
        Me.Close()
    End Sub
    ''' <summary>
    ''' A ticker label opens the quote page of the stock it shows: label n's URL is mFinanceURL(n - 1).
    ''' </summary>
    Private Sub Label1Scroll_Click(sender As Object, e As System.EventArgs) Handles Label1Scroll1.Click, Label1Scroll2.Click, Label1Scroll3.Click, Label1Scroll4.Click, Label1Scroll5.Click
        ' sender is one of the five labels, so its position from 0 to 4 matches mFinanceURL. An
        ' entry stays empty until its label first takes a stock after ScreenSettingLoad.
        Dim lngIndex As Long = Array.IndexOf(New Label() {Label1Scroll1, Label1Scroll2, Label1Scroll3, Label1Scroll4, Label1Scroll5}, sender)
        If mFinanceURL(lngIndex) <> "" Then mSubURLOpen(mFinanceURL(lngIndex))
    End Sub
    Private Sub LabelNewsText_Click(sender As Object, e As System.EventArgs) Handles LabelNewsText.Click
        ' The headline is found by its text, so duplicate headlines open the first one's link;
        ' strListNewsLink runs parallel to strListNewsText. Text not in the list gives -1, and
        ' nothing opens.
        Dim lngIndex As Long = mtypScreenDataGet.strListNewsText.IndexOf(LabelNewsText.Text)
        If lngIndex >= 0 Then mSubURLOpen(mtypScreenDataGet.strListNewsLink(lngIndex))
    End Sub
    ''' <summary>
    ''' The chart lays itself out when it first shows, so the shown stock's chart is drawn again.
    ''' </summary>
    Private Sub CandleChart_Load(sender As Object, e As System.EventArgs) Handles CandleChart.Load
        ' mlngDetailsIndex has already been advanced past the stock on show, hence the -1. At 0,
        ' no stock has been shown yet.
        If mlngDetailsIndex > 0 Then mFncChartDraw(mlngDetailsIndex - 1)
    End Sub
    ''' <summary>
    ''' Opens a URL in the default browser. This Mono's Process.Start(url) finds no handler, so on
    ''' Unix xdg-open is started instead.
    ''' </summary>
    Private Sub mSubURLOpen(ByVal strURL As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", strURL)
        Else
            Process.Start(strURL)
        End If
    End Sub

End Class
