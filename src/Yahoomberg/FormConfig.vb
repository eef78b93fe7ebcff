' Edits the program's display settings: on load it reads the stored settings through
' ControllerModule.C_ConfigGet into the check boxes, speed boxes, chart options and four
' form-level lists, and on OK it gathers the same controls into a TypeC_RegistrySet and hands it
' to C_ConfigSet. Choosing stocks works on two pairs of parallel ArrayLists, the search results
' and selection 1, and each pair is shown in a list box whose items must match its name list index
' for index. Search refills the search pair from C_FinanceSearch, and the select and unselect
' buttons move one entry between the pairs through C_ItemMove and then patch both list boxes to
' match. Selection 2 is read on load and passed back on save and to searches, but no handler here
' changes it. OK and Cancel record the outcome in ModuleYahoomberg.LinkConfigStatus before
' closing.
Imports System
Imports System.Windows.Forms

''' <summary>
''' Form state lives in the six ArrayList fields at the end of the class, and the handlers read or
''' replace those lists; the list boxes only mirror the name lists.
''' </summary>
Public Class FormConfig

	'------------------------------------------------------------------------------------------------------------------------
	'機能：OKボタンコントロールイベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
		' Filled one field at a time from the controls, in the same order that FormConfig_Load
		' uses to set them; a setting left out here is not taken from the form. Only the code
		' lists are stored for the two selections, and the name lists are not copied into the
		' structure.
		Dim lstC_RegistrySet As New ControllerModule.TypeC_RegistrySet

		'銘柄コード１の取得
		lstC_RegistrySet.strFinanceCode1 = marlSelectCodeList1

		'銘柄コード２の取得
		lstC_RegistrySet.strFinanceCode2 = marlSelectCodeList2

		'取引値
		lstC_RegistrySet.booTorihikiNe = CheckBoxTorihikiNe.Checked

		'前日比
		lstC_RegistrySet.booZenHi = CheckBoxZenHi.Checked

		'前日終値
		lstC_RegistrySet.booZenOwari = CheckBoxZenOwari.Checked

		'出来高
		lstC_RegistrySet.booDekidaka = CheckBoxDekidaka.Checked

		'時価総額
		lstC_RegistrySet.booJikaSougaku = CheckBoxJikaSougaku.Checked

		'始値
		lstC_RegistrySet.booHajimeNe = CheckBoxHajimeNe.Checked

		'高値
		lstC_RegistrySet.booTakaNe = CheckBoxTakaNe.Checked

		'安値
		lstC_RegistrySet.booYasuNe = CheckBoxYasuNe.Checked

		'売気配
		lstC_RegistrySet.booUriKehai = CheckBoxUriKehai.Checked

		'買気配
		lstC_RegistrySet.booKaiKehai = CheckBoxKaiKehai.Checked

		'発行済株式数
		lstC_RegistrySet.booHakkzumi = CheckBoxHakkzumi.Checked

		'配当利回り
		lstC_RegistrySet.booHaitouR = CheckBoxHaitouR.Checked

		'１株配当
		lstC_RegistrySet.booOneKabuHaito = CheckBoxOneKabuHaito.Checked

		'株価収益率
		lstC_RegistrySet.booKabukaSyuekiR = CheckBoxKabukaSyuekiR.Checked

		'１株益
		lstC_RegistrySet.booOneKabuRieki = CheckBoxOneKabuRieki.Checked

		'純資産倍率
		lstC_RegistrySet.booJyunSisanBaiR = CheckBoxJyunSisanBaiR.Checked

		'１株株主資本
		lstC_RegistrySet.booOneKabuKabunusi = CheckBoxOneKabuKabunusi.Checked

		'株主資本比率
		lstC_RegistrySet.booKabunusiSihonHiR = CheckBoxKabunusiSihonHiR.Checked

		'株主資本利益率
		lstC_RegistrySet.booKabunusiShihonRiekiR = CheckBoxKabunusiShihonRiekiR.Checked

		'総資産利益率
		lstC_RegistrySet.booSouSisanRiekiR = CheckBoxSouSisanRiekiR.Checked

		'調整１株益
		lstC_RegistrySet.booTyouseiOneKabueki = CheckBoxTyouseiOneKabueki.Checked

		'決算年月日
		lstC_RegistrySet.booKessan = CheckBoxKessan.Checked

		'単元株数
		lstC_RegistrySet.booTangenKabu = CheckBoxTangenKabu.Checked

		'ニュース(写真、国内)
		lstC_RegistrySet.booNewsPdom = CheckBoxNewsPdom.Checked

		'ニュース(写真、海外)
		lstC_RegistrySet.booNewsPcint = CheckBoxNewsPcint.Checked

		'ニュース(写真、経済)
		lstC_RegistrySet.booNewsPbus = CheckBoxNewsPbus.Checked

		'ニュース(写真、エンターテイメント)
		lstC_RegistrySet.booNewsPent = CheckBoxNewsPent.Checked

		'ニュース(写真、スポーツ)
		lstC_RegistrySet.booNewsPspo = CheckBoxNewsPspo.Checked

		'ニュース(写真、コンピュータ)
		lstC_RegistrySet.booNewsPsci = CheckBoxNewsPsci.Checked

		'ニュース(写真、地域)
		lstC_RegistrySet.booNewsPloc = CheckBoxNewsPloc.Checked

		'ニュース(テキスト、国内、政治)
		lstC_RegistrySet.booNewsTpol = CheckBoxNewsTpol.Checked

		'ニュース(テキスト、国内、社会)
		lstC_RegistrySet.booNewsTsoci = CheckBoxNewsTsoci.Checked

		'ニュース(テキスト、国内、人)
		lstC_RegistrySet.booNewsTpeo = CheckBoxNewsTpeo.Checked

		'ニュース(テキスト、海外、総合)
		lstC_RegistrySet.booNewsTint = CheckBoxNewsTint.Checked

		'ニュース(テキスト、海外、中国)
		lstC_RegistrySet.booNewsTcn = CheckBoxNewsTcn.Checked

		'ニュース(テキスト、海外、韓国)
		lstC_RegistrySet.booNewsTkr = CheckBoxNewsTkr.Checked

		'ニュース(テキスト、経済、経済総合)
		lstC_RegistrySet.booNewsTbusall = CheckBoxNewsTbusall.Checked

		'ニュース(テキスト、経済、市場)
		lstC_RegistrySet.booNewsTbrf = CheckBoxNewsTbrf.Checked

		'ニュース(テキスト、経済、株式)
		lstC_RegistrySet.booNewsTbiz = CheckBoxNewsTbiz.Checked

		'ニュース(テキスト、経済、産業)
		lstC_RegistrySet.booNewsTind = CheckBoxNewsTind.Checked

		'ニュース(テキスト、エンターテイメント)
		lstC_RegistrySet.booNewsTent = CheckBoxNewsTent.Checked

		'ニュース(テキスト、スポーツ)
		lstC_RegistrySet.booNewsTspo = CheckBoxNewsTspo.Checked

		'ニュース(テキスト、コンピュータ)
		lstC_RegistrySet.booNewsTsci = CheckBoxNewsTsci.Checked

		'ニュース(テキスト、地域、北海道)
		lstC_RegistrySet.booNewsThok = CheckBoxNewsThok.Checked

		'ニュース(テキスト、地域、東北)
		lstC_RegistrySet.booNewsTtoh = CheckBoxNewsTtoh.Checked

		'ニュース(テキスト、地域、関東)
		lstC_RegistrySet.booNewsTkan = CheckBoxNewsTkan.Checked

		'ニュース(テキスト、地域、信越)
		lstC_RegistrySet.booNewsTsin = CheckBoxNewsTsin.Checked

		'ニュース(テキスト、地域、北陸)
		lstC_RegistrySet.booNewsThor = CheckBoxNewsThor.Checked

		'ニュース(テキスト、地域、東海)
		lstC_RegistrySet.booNewsTtok = CheckBoxNewsTtok.Checked

		'ニュース(テキスト、地域、近畿)
		lstC_RegistrySet.booNewsTkin = CheckBoxNewsTkin.Checked

		'ニュース(テキスト、地域、中国)
		lstC_RegistrySet.booNewsTchu = CheckBoxNewsTchu.Checked

		'ニュース(テキスト、地域、四国)
		lstC_RegistrySet.booNewsTsik = CheckBoxNewsTsik.Checked

		'ニュース(テキスト、地域、九州)
		lstC_RegistrySet.booNewsTkyu = CheckBoxNewsTkyu.Checked

		'ニュース(テキスト、地域、沖縄)
		lstC_RegistrySet.booNewsToki = CheckBoxNewsToki.Checked

		'移動スピード１
		lstC_RegistrySet.lngSpeed1 = NumericUpDown1.Value

		'移動スピード２
		lstC_RegistrySet.lngSpeed2 = NumericUpDown2.Value

		'グラフ表示
		lstC_RegistrySet.booChart = CheckBoxChart.Checked

		'グラフ期間30日
		lstC_RegistrySet.booTerm30 = RadioButtonTerm30.Checked

		'グラフ期間90日
		lstC_RegistrySet.booTerm90 = RadioButtonTerm90.Checked

		'グラフ期間180日
		lstC_RegistrySet.booTerm180 = RadioButtonTerm180.Checked

		'設定の保存処理
		If ControllerModule.C_ConfigSet(lstC_RegistrySet) = False Then
			' A False result keeps the form open with the user's edits intact and leaves
			' LinkConfigStatus unchanged, so the user can try again or cancel.
			Exit Sub
		End If

		' Set only after a successful save; Cancel sets it to False, and closing the window any
		' other way leaves it as it was.
		ModuleYahoomberg.LinkConfigStatus = True
		Me.Close()

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：検索ボタンコントロールイベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
		' The query text and both current selection code lists are passed together to
		' C_FinanceSearch.
		Dim lstTypeC_FinanceSearch As New ControllerModule.TypeC_FinanceSearch
		Dim lngIndex As Long

		'検索処理
		lstTypeC_FinanceSearch = ControllerModule.C_FinanceSearch(TextBoxSearch.Text, _
																															marlSelectCodeList1, _
																															marlSelectCodeList2)
		' On success the search pair is replaced by the returned lists, so earlier results are
		' dropped rather than merged.
		If lstTypeC_FinanceSearch.booStatus = True Then
			marlSearchCodeList = lstTypeC_FinanceSearch.strFinanceCode
			marlSearchNameList = lstTypeC_FinanceSearch.strFinanceName
		Else
			' On failure the old results and the list box stay as they were.
			Exit Sub
		End If

		'銘柄検索結果リストの作成
		ListBoxSearch.Items.Clear()

		' Rebuilds the list box from the names so that list-box index i matches marlSearchCodeList
		' index i, which the select button relies on when it passes SelectedIndex to C_ItemMove.
		For lngIndex = 0 To marlSearchNameList.Count - 1
			ListBoxSearch.Items.Add(marlSearchNameList.Item(lngIndex))
		Next

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：選択１ボタンコントロールイベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub ButtonSelect1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect1.Click
		Dim lngIndex As Integer
		' C_ItemMove takes the index into the source pair, then the source code and name lists,
		' then the destination code and name lists; the order of these arguments sets the
		' direction of the move.
		Dim lstC_ItemMove As New ControllerModule.TypeC_ItemMove

		'選択１への移動処理
		lstC_ItemMove = ControllerModule.C_ItemMove(ListBoxSearch.SelectedIndex, _
																								marlSearchCodeList, _
																								marlSearchNameList, _
																								marlSelectCodeList1, _
																								marlSelectNameList1)
		' When the move is refused nothing on screen changes.
		If lstC_ItemMove.booStatus = False Then
			Exit Sub
		Else
			' The position is saved before RemoveAt so the next highlight can be placed relative
			' to it. ListBoxSelect1 then appends the last entry of marlSelectNameList1, so the
			' name that C_ItemMove moved is expected at the end of that list.
			lngIndex = ListBoxSearch.SelectedIndex
		End If

		'検索リストの削除
		ListBoxSearch.Items.RemoveAt(ListBoxSearch.SelectedIndex)

		'選択１リストに追加
		ListBoxSelect1.Items.Add(marlSelectNameList1.Item(marlSelectNameList1.Count - 1))

		'次にフォーカスを移動するインデックスの設定
		If lngIndex - 1 > ListBoxSearch.Items.Count Then
			'何もしない
		ElseIf lngIndex = 0 And ListBoxSearch.Items.Count > 0 Then
			' Removing the first entry keeps the highlight on what is now the first entry, as long
			' as one remains.
			ListBoxSearch.SelectedIndex = 0
		Else
			' Example: removing index 3 from five items leaves four and highlights index 2;
			' removing the only item gives -1, which clears the selection.
			ListBoxSearch.SelectedIndex = lngIndex - 1
		End If

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：選択解除１ボタンコントロールイベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub ButtonUnSelect1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnSelect1.Click
		Dim lngIndex As Integer
		Dim lstC_ItemMove As New ControllerModule.TypeC_ItemMove

		'選択１からの移動処理
		lstC_ItemMove = ControllerModule.C_ItemMove(ListBoxSelect1.SelectedIndex, _
																								marlSelectCodeList1, _
																								marlSelectNameList1, _
																								marlSearchCodeList, _
																								marlSearchNameList)

		' Same steps as the select button with source and destination swapped: the entry leaves
		' selection 1 and is appended to the end of the search results, not returned to its
		' earlier search position.
		If lstC_ItemMove.booStatus = False Then
			Exit Sub
		Else
			' Saved before RemoveAt for the highlight rule below, which is the same as in
			' ButtonSelect1_Click.
			lngIndex = ListBoxSelect1.SelectedIndex
		End If

		'選択１リストの削除
		ListBoxSelect1.Items.RemoveAt(ListBoxSelect1.SelectedIndex)

		'検索結果リストの追加
		ListBoxSearch.Items.Add(marlSearchNameList.Item(marlSearchNameList.Count - 1))

		'次にフォーカスを移動するインデックスの設定
		If lngIndex - 1 > ListBoxSelect1.Items.Count Then
			'何もしない
		ElseIf lngIndex = 0 And ListBoxSelect1.Items.Count > 0 Then
			ListBoxSelect1.SelectedIndex = 0
		Else
			' Example: removing index 2 from three items highlights index 1; an emptied list gets
			' -1 and shows no selection.
			ListBoxSelect1.SelectedIndex = lngIndex - 1
		End If

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：フォームロード処理
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub FormConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim lngIndex As Long
		Dim lstC_RegistryGet As New ControllerModule.TypeC_RegistryGet
		' The FormWait window stays up while the settings are read and is closed both on the
		' failure path and at the normal end.
		Dim formWait As New FormWait

		'待機ウィンドウの表示
		formWait.Show()

		'設定の読み込み処理
		lstC_RegistryGet = ControllerModule.C_ConfigGet()
		' When reading fails the method returns before any control is set, so the form shows its
		' designer defaults and the six lists keep the empty ArrayLists from the field
		' initializers.
		If lstC_RegistryGet.booStatus = True Then
			'何もしない
		Else
			formWait.Close()
			Exit Sub
		End If

		' The fields now refer to the returned lists, so later moves, searches and the OK save all
		' work on these lists; in each pair the code list and name list are used index for index
		' from here on.
		marlSelectCodeList1 = lstC_RegistryGet.strFinanceCode1
		marlSelectNameList1 = lstC_RegistryGet.strFinanceName1
		marlSelectCodeList2 = lstC_RegistryGet.strFinanceCode2
		marlSelectNameList2 = lstC_RegistryGet.strFinanceName2

		'選択１画面へのデータの表示
		ListBoxSelect1.Items.Clear()
		' The loop counts by the code list but reads the name list, so the two returned lists must
		' be the same length; a Nothing code list leaves the box empty.
		If IsNothing(lstC_RegistryGet.strFinanceCode1) = False Then
			For lngIndex = 0 To lstC_RegistryGet.strFinanceCode1.Count - 1
				ListBoxSelect1.Items.Add(lstC_RegistryGet.strFinanceName1.Item(lngIndex))
			Next
		End If

		'取引値
		CheckBoxTorihikiNe.Checked = lstC_RegistryGet.booTorihikiNe

		'前日比
		CheckBoxZenHi.Checked = lstC_RegistryGet.booZenHi

		'前日終値
		CheckBoxZenOwari.Checked = lstC_RegistryGet.booZenOwari

		'出来高
		CheckBoxDekidaka.Checked = lstC_RegistryGet.booDekidaka

		'時価総額
		CheckBoxJikaSougaku.Checked = lstC_RegistryGet.booJikaSougaku

		'始値
		CheckBoxHajimeNe.Checked = lstC_RegistryGet.booHajimeNe

		'高値
		CheckBoxTakaNe.Checked = lstC_RegistryGet.booTakaNe

		'安値
		CheckBoxYasuNe.Checked = lstC_RegistryGet.booYasuNe

		'売気配
		CheckBoxUriKehai.Checked = lstC_RegistryGet.booUriKehai

		'買気配
		CheckBoxKaiKehai.Checked = lstC_RegistryGet.booKaiKehai

		'発行済株式数
		CheckBoxHakkzumi.Checked = lstC_RegistryGet.booHakkzumi

		'配当利回り
		CheckBoxHaitouR.Checked = lstC_RegistryGet.booHaitouR

		'1株配当
		CheckBoxOneKabuHaito.Checked = lstC_RegistryGet.booOneKabuHaito

		'株価収益率
		CheckBoxKabukaSyuekiR.Checked = lstC_RegistryGet.booKabukaSyuekiR

		'１株益
		CheckBoxOneKabuRieki.Checked = lstC_RegistryGet.booOneKabuRieki

		'純資産倍率
		CheckBoxJyunSisanBaiR.Checked = lstC_RegistryGet.booJyunSisanBaiR

		'１株株主資本
		CheckBoxOneKabuKabunusi.Checked = lstC_RegistryGet.booOneKabuKabunusi

		'株主資本比率
		CheckBoxKabunusiSihonHiR.Checked = lstC_RegistryGet.booKabunusiSihonHiR

		'株主資本利益率
		CheckBoxKabunusiShihonRiekiR.Checked = lstC_RegistryGet.booKabunusiShihonRiekiR

		'総資産利益率
		CheckBoxSouSisanRiekiR.Checked = lstC_RegistryGet.booSouSisanRiekiR

		'調整１株益
		CheckBoxTyouseiOneKabueki.Checked = lstC_RegistryGet.booTyouseiOneKabueki

		'決算年月日
		CheckBoxKessan.Checked = lstC_RegistryGet.booKessan

		'単元株数
		CheckBoxTangenKabu.Checked = lstC_RegistryGet.booTangenKabu

		'ニュース(写真、国内)
		CheckBoxNewsPdom.Checked = lstC_RegistryGet.booNewsPdom

		'ニュース(写真、海外)
		CheckBoxNewsPcint.Checked = lstC_RegistryGet.booNewsPcint

		'ニュース(写真、経済)
		CheckBoxNewsPbus.Checked = lstC_RegistryGet.booNewsPbus

		'ニュース(写真、エンターテイメント)
		CheckBoxNewsPent.Checked = lstC_RegistryGet.booNewsPent

		'ニュース(写真、スポーツ)
		CheckBoxNewsPspo.Checked = lstC_RegistryGet.booNewsPspo

		'ニュース(写真、コンピュータ)
		CheckBoxNewsPsci.Checked = lstC_RegistryGet.booNewsPsci

		'ニュース(写真、地域)
		CheckBoxNewsPloc.Checked = lstC_RegistryGet.booNewsPloc

		'ニュース(テキスト、国内、政治)
		CheckBoxNewsTpol.Checked = lstC_RegistryGet.booNewsTpol

		'ニュース(テキスト、国内、社会)
		CheckBoxNewsTsoci.Checked = lstC_RegistryGet.booNewsTsoci

		'ニュース(テキスト、国内、人)
		CheckBoxNewsTpeo.Checked = lstC_RegistryGet.booNewsTpeo

		'ニュース(テキスト、海外、総合)
		CheckBoxNewsTint.Checked = lstC_RegistryGet.booNewsTint

		'ニュース(テキスト、海外、中国)
		CheckBoxNewsTcn.Checked = lstC_RegistryGet.booNewsTcn

		'ニュース(テキスト、海外、韓国)
		CheckBoxNewsTkr.Checked = lstC_RegistryGet.booNewsTkr

		'ニュース(テキスト、経済、経済総合)
		CheckBoxNewsTbusall.Checked = lstC_RegistryGet.booNewsTbusall

		'ニュース(テキスト、経済、市場)
		CheckBoxNewsTbrf.Checked = lstC_RegistryGet.booNewsTbrf

		'ニュース(テキスト、経済、株式)
		CheckBoxNewsTbiz.Checked = lstC_RegistryGet.booNewsTbiz

		'ニュース(テキスト、経済、産業)
		CheckBoxNewsTind.Checked = lstC_RegistryGet.booNewsTind

		'ニュース(テキスト、エンターテイメント)
		CheckBoxNewsTent.Checked = lstC_RegistryGet.booNewsTent

		'ニュース(テキスト、スポーツ)
		CheckBoxNewsTspo.Checked = lstC_RegistryGet.booNewsTspo

		'ニュース(テキスト、コンピュータ)
		CheckBoxNewsTsci.Checked = lstC_RegistryGet.booNewsTsci

		'ニュース(テキスト、地域、北海道)
		CheckBoxNewsThok.Checked = lstC_RegistryGet.booNewsThok

		'ニュース(テキスト、地域、東北)
		CheckBoxNewsTtoh.Checked = lstC_RegistryGet.booNewsTtoh

		'ニュース(テキスト、地域、関東)
		CheckBoxNewsTkan.Checked = lstC_RegistryGet.booNewsTkan

		'ニュース(テキスト、地域、信越)
		CheckBoxNewsTsin.Checked = lstC_RegistryGet.booNewsTsin

		'ニュース(テキスト、地域、北陸)
		CheckBoxNewsThor.Checked = lstC_RegistryGet.booNewsThor

		'ニュース(テキスト、地域、東海)
		CheckBoxNewsTtok.Checked = lstC_RegistryGet.booNewsTtok

		'ニュース(テキスト、地域、近畿)
		CheckBoxNewsTkin.Checked = lstC_RegistryGet.booNewsTkin

		'ニュース(テキスト、地域、中国)
		CheckBoxNewsTchu.Checked = lstC_RegistryGet.booNewsTchu

		'ニュース(テキスト、地域、四国)
		CheckBoxNewsTsik.Checked = lstC_RegistryGet.booNewsTsik

		'ニュース(テキスト、地域、九州)
		CheckBoxNewsTkyu.Checked = lstC_RegistryGet.booNewsTkyu

		'ニュース(テキスト、地域、沖縄)
		CheckBoxNewsToki.Checked = lstC_RegistryGet.booNewsToki

		'移動スピード１
		NumericUpDown1.Value = lstC_RegistryGet.lngSpeed1

		'移動スピード２
		NumericUpDown2.Value = lstC_RegistryGet.lngSpeed2

		'グラフ表示
		CheckBoxChart.Checked = lstC_RegistryGet.booChart

		'グラフ期間30日
		RadioButtonTerm30.Checked = lstC_RegistryGet.booTerm30

		'グラフ期間90日
		RadioButtonTerm90.Checked = lstC_RegistryGet.booTerm90

		'グラフ期間180日
		RadioButtonTerm180.Checked = lstC_RegistryGet.booTerm180

		' Setting CheckBoxChart.Checked raises CheckedChanged only when the value differs from the
		' current state, so the handler is called directly to make the radio buttons' Enabled
		' state match the loaded value in every case.
		CheckBoxChart_CheckedChanged(sender, e)

		'待機ウィンドウのクローズ
		formWait.Close()
		formWait = Nothing
	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：設定のキャンセル処理
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

		' Reports a cancelled dialog; nothing is passed to C_ConfigSet, so changes to the lists
		' and controls are not saved.
		ModuleYahoomberg.LinkConfigStatus = False
		Me.Close()

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：テキストボックスエンターイベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub TextBoxSearch_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.Enter
		' Runs whenever the box gets focus, so typing replaces the previous query. Len of an empty
		' box is 0, which selects nothing.
		'テキストボックスの全選択
		TextBoxSearch.Select(0, Len(TextBoxSearch.Text))

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'機能：グラフ表示チェックボックスのチェック変更イベント
	'返回：なし
	'備考：
	'------------------------------------------------------------------------------------------------------------------------
	Private Sub CheckBoxChart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxChart.CheckedChanged
		' The period choices can be edited only while the chart is on, but OK still reads and
		' saves their Checked values when they are disabled.
		If CheckBoxChart.Checked = True Then
			RadioButtonTerm30.Enabled = True
			RadioButtonTerm90.Enabled = True
			RadioButtonTerm180.Enabled = True
		Else
			RadioButtonTerm30.Enabled = False
			RadioButtonTerm90.Enabled = False
			RadioButtonTerm180.Enabled = False
		End If

	End Sub

	'------------------------------------------------------------------------------------------------------------------------
	'モジュール変数
	'------------------------------------------------------------------------------------------------------------------------
	Dim marlSelectCodeList1 As New ArrayList			'表示銘柄１　選択　コードリスト
	''' <summary>
	''' Each name list runs parallel to the code list declared just before it; the selection 1 names
	''' are mirrored item for item by ListBoxSelect1.
	''' </summary>
	Dim marlSelectNameList1 As New ArrayList			'表示銘柄１　選択　名称リスト
	''' <summary>
	''' The selection 2 pair is filled on load, passed to C_FinanceSearch, and saved on OK by its
	''' codes; no handler here edits it.
	''' </summary>
	Dim marlSelectCodeList2 As New ArrayList			'表示銘柄２　選択　コードリスト
	Dim marlSelectNameList2 As New ArrayList			'表示銘柄２　選択　名称リスト

	''' <summary>
	''' The search pair is replaced whole by each successful search and grows or shrinks one entry
	''' at a time through the select and unselect buttons; ListBoxSearch mirrors the name list.
	''' </summary>
	Dim marlSearchCodeList As New ArrayList				'表示銘柄　検索　コードリスト
	Dim marlSearchNameList As New ArrayList				'表示銘柄　検索　名称リスト

End Class
