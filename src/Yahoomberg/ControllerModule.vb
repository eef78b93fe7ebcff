''' <summary>
''' Sits between the forms and the M_ model functions. Each public C_ function takes plain arguments
''' or a TypeC_ structure, copies them into the matching TypeM_ structure, calls one or more M_
''' functions and copies the answer back into a TypeC_ structure whose booStatus reports success.
''' C_ConfigSet writes the registry settings and C_ConfigGet reads them back. C_ScreenSettingGet and
''' C_ScreenDataGet read the same record, then fetch price histories, quotes and news for every
''' registered code, first list 1 and then list 2. Results for the two code lists are kept in step
''' by position: list 1 entries come first, list 2 entries after them, and parallel ArrayLists share
''' indexes. ArrayLists are passed by reference, so C_ItemMove and the news helpers change lists
''' that the caller or the result structure already holds.
''' </summary>
Module ControllerModule
    ''' <summary>
    ''' Packs the window state, position, size and full-screen flag into one TypeM_WindowStatusWrite
    ''' and returns whatever Boolean M_WindowStatusWrite gives back; no check or range test is done
    ''' here.
    ''' </summary>
    Public Function C_WindowStatusWrite(ByVal WindowsState As FormWindowState, ByVal PointX As Long, ByVal PointY As Long _
    , ByVal FormSize As Size, ByVal AllScreen As Boolean) As Boolean
        ' Starting from the default structure means any member not assigned below keeps its zero
        ' value.
        Dim typArg As TypeM_WindowStatusWrite = Nothing

        With typArg
            .FormWindowState = WindowsState
            .FormPoint.X = PointX
            .FormPoint.Y = PointY
            .FormSize = FormSize
            .AllScreen = AllScreen
        End With

        'WindowStatus書き込みRogic実行
        C_WindowStatusWrite = M_WindowStatusWrite(typArg)

    End Function

    ''' <summary>
    ''' Reads the saved window status through M_WindowStatusRead and flattens its FormPoint into
    ''' separate X and Y fields for the caller.
    ''' </summary>
    Public Function C_WindowStatusRead() As TypeC_WindowStatusRead
        ' As Nothing, this structure has booStatus False, FormWindowState 0 (Normal), a zero
        ' position and an empty Size, and that is what the caller receives on a failed read.
        Dim typReturn As TypeC_WindowStatusRead = Nothing
        Dim typM_R As TypeM_WindowStatusRead

        'Read
        typM_R = M_WindowStatusRead()

        'Result
        If typM_R.booStatus = True Then

            ' Fields are copied only when the model reports success; otherwise the model values
            ' are ignored.
            With typM_R
                typReturn.booStatus = True
                typReturn.FormWindowState = .FormWindowState
                typReturn.FormPointX = .FormPoint.X
                typReturn.FormPointY = .FormPoint.Y
                typReturn.FormSize = .FormSize
                typReturn.AllScreen = .AllScreen
            End With
        Else
            ' Only the flag is set on failure, so callers must check booStatus before using the
            ' position and size, which stay at their defaults.
            typReturn.booStatus = False
        End If


        'Return
        Return typReturn
    End Function

    ''' <summary>
    ''' Moves the entry at InListIndex from the input code and name lists to the end of the output
    ''' code and name lists. The lists are ArrayList objects, so the structure's fields refer to the
    ''' caller's own lists, and the move changes them in place. Example: input codes [A,B,C], output
    ''' codes [X] and index 1 give input [A,C] and output [X,B], with the name lists changed the
    ''' same way.
    ''' </summary>
    Public Function C_ItemMove(ByVal InListIndex As Long, ByVal InCodeList As ArrayList _
    , ByVal InNameList As ArrayList, ByVal OutCodeList As ArrayList, ByVal OutNameList As ArrayList) As TypeC_ItemMove

        ' Clearing the return value first means the failure path hands back Nothing for all four
        ' list references.
        C_ItemMove = Nothing

        '選択されたアイテムがない場合はエラー返す
        If InListIndex < 0 Then
            ' A negative index, which means no item was selected, returns booStatus False without
            ' touching any list.
            C_ItemMove.booStatus = False
            Return C_ItemMove
        End If

        With C_ItemMove
            .arlInCodeList = InCodeList
            .arlInNameList = InNameList
            .arlOutCodeList = OutCodeList
            .arlOutNameList = OutNameList

            'アイテムを出力先リストのおしりへ追加
            .arlOutCodeList.Add(.arlInCodeList.Item(InListIndex))
            ' Code and name are taken at the same index so each code stays paired with its name.
            ' The code list and the name list of each pair must be the same length, or the index
            ' picks mismatched entries or runs out of range.
            .arlOutNameList.Add(.arlInNameList.Item(InListIndex))

            '入力元リストから削除
            .arlInCodeList.RemoveAt(InListIndex)
            ' Removal comes after both Adds because reading Item(InListIndex) after RemoveAt would
            ' fetch the next entry instead. An index at or past Count makes ArrayList throw
            ' ArgumentOutOfRangeException at the first Item read, before any list has changed.
            .arlInNameList.RemoveAt(InListIndex)

            .booStatus = True
        End With

    End Function

    ''' <summary>
    ''' Runs M_FinanceSearch on SearchString and returns the matching codes and names, leaving out
    ''' any code already present in either registered list. Each found code is compared as a string
    ''' against every entry of FinanceCodeList1 and FinanceCodeList2; both lists must be non-Nothing
    ''' because their Count is read. Example: the search finds A, B and C, and list 2 holds B, so
    ''' the result is codes [A, C] with their names at the same positions.
    ''' </summary>
    Public Function C_FinanceSearch(ByVal SearchString As String _
    , ByVal FinanceCodeList1 As ArrayList, ByVal FinanceCodeList2 As ArrayList) As TypeC_FinanceSearch

        Dim lngI As Long
        Dim lngK As Long
        Dim lngM As Long
        Dim typM_FinanceSearch As TypeM_FinanceSearch
        Dim booDoubleCheck As Boolean, booMsgFlg As Boolean
        Dim arlFinanceCode As New ArrayList
        Dim arlFinanceName As New ArrayList

        'Search
        typM_FinanceSearch = M_FinanceSearch(SearchString)

        'Result
        If typM_FinanceSearch.booStatus = True Then
        Else
            ' A failed search is reported to the user with a message box from inside this
            ' function. The return then carries booStatus False, and both result lists are left
            ' Nothing.
            MsgBox("一致する銘柄はありません")
            C_FinanceSearch.booStatus = False
            Exit Function
        End If

        'DoubleCheck
        For lngI = 0 To (typM_FinanceSearch.strFinanceCode.Count - 1)
            ' The duplicate flag is reset at the top of each outer pass, so one registered code
            ' excludes only itself.
            booDoubleCheck = False : booMsgFlg = False

            '既登録だった場合、フラグをたてる
            For lngK = 0 To FinanceCodeList1.Count - 1
                ' Matching does not stop at the first hit. Within a pass the flag only goes from
                ' False to True, so later comparisons cannot clear it.
                If typM_FinanceSearch.strFinanceCode(lngI).ToString = FinanceCodeList1(lngK).ToString Then booDoubleCheck = True
            Next

            ' The second registered list is scanned with its own counter, so a code present only
            ' there is also excluded.
            For lngM = 0 To FinanceCodeList2.Count - 1
                If typM_FinanceSearch.strFinanceCode(lngI).ToString = FinanceCodeList2(lngM).ToString Then booDoubleCheck = True
            Next

            'リストへセット
            If booDoubleCheck = True Then GoTo SkipLoop

            ' Code and name are added in the same step, which keeps index i of the two result
            ' lists paired as in the model result.
            arlFinanceCode.Add(typM_FinanceSearch.strFinanceCode(lngI).ToString)
            arlFinanceName.Add(typM_FinanceSearch.strFinanceName(lngI).ToString)

' Jumping to this label at the end of the loop body skips the Adds and moves on to the next found
' code.
SkipLoop:
        Next

        'Return
        C_FinanceSearch.booStatus = True
        ' booStatus is True even when every found code was already registered; the lists are then
        ' empty, not Nothing.
        C_FinanceSearch.strFinanceCode = arlFinanceCode
        C_FinanceSearch.strFinanceName = arlFinanceName


    End Function

    ''' <summary>
    ''' Search result with codes and names at equal indexes; both lists are Nothing when booStatus
    ''' is False.
    ''' </summary>
    Public Structure TypeC_FinanceSearch
        Dim booStatus As Boolean
        Dim strFinanceName As ArrayList
        Dim strFinanceCode As ArrayList
    End Structure

    ''' <summary>
    ''' Result of C_ItemMove. The four lists are the caller's own ArrayList objects as they stand
    ''' after the move, not copies.
    ''' </summary>
    Public Structure TypeC_ItemMove
        Dim booStatus As Boolean
        Dim arlInCodeList As ArrayList
        Dim arlInNameList As ArrayList
        Dim arlOutCodeList As ArrayList
        Dim arlOutNameList As ArrayList
    End Structure

    ''' <summary>
    ''' Reads the registry settings and copies the display and news flags, the term and the speeds.
    ''' When a chart term is set, it also fetches a price history for each registered code, from
    ''' lngTerm days before today up to today. Histories go into seven parallel arrays of ArrayList
    ''' with one slot per code, list 1 codes first and list 2 codes after. Example: 3 codes in list
    ''' 1 and 2 in list 2 give five slots, 0 to 2 for list 1 and 3 to 4 for list 2.
    ''' </summary>
    Public Function C_ScreenSettingGet() As TypeC_ScreenSettingGet
        Dim lngI As Long 'レジストリから読みだした金融商品回数
        ' lngZaiko holds the total number of registered codes across both lists and so sets the
        ' array length.
        Dim lngZaiko As Long
        Dim lngK As Long

        Dim typM_FinanceTimeList As TypeM_FinanceTimeList
        Dim typM_RegistryRead As TypeM_RegistryRead

        ' Starting from Nothing leaves every flag False and every array Nothing unless it is set
        ' below.
        C_ScreenSettingGet = Nothing

        'Registry Check
        typM_RegistryRead = M_RegistryRead()

        If typM_RegistryRead.booStatus = True Then
        Else
            ' If the registry read fails, nothing else is copied and the caller gets booStatus
            ' False.
            C_ScreenSettingGet.booStatus = False
            Exit Function
        End If

        With C_ScreenSettingGet

            ' The flag copies are one to one by name from the registry record.
            .booTorihikiNe = typM_RegistryRead.booTorihikiNe
            .booZenHi = typM_RegistryRead.booZenHi
            .booZenOwari = typM_RegistryRead.booZenOwari
            .booZenHi = typM_RegistryRead.booZenHi
            .booDekidaka = typM_RegistryRead.booDekidaka
            .booJikaSougaku = typM_RegistryRead.booJikaSougaku
            .booHajimeNe = typM_RegistryRead.booHajimeNe
            .booTakaNe = typM_RegistryRead.booTakaNe
            .booYasuNe = typM_RegistryRead.booYasuNe
            .booUriKehai = typM_RegistryRead.booUriKehai
            .booKaiKehai = typM_RegistryRead.booKaiKehai
            .booHakkzumi = typM_RegistryRead.booHakkzumi
            .booHaitouR = typM_RegistryRead.booHaitouR
            .booOneKabuHaito = typM_RegistryRead.booOneKabuHaito
            .booKabukaSyuekiR = typM_RegistryRead.booKabukaSyuekiR
            .booOneKabuRieki = typM_RegistryRead.booOneKabuRieki
            .booJyunSisanBaiR = typM_RegistryRead.booJyunSisanBaiR
            .booOneKabuKabunusi = typM_RegistryRead.booOneKabuKabunusi
            .booKabunusiSihonHiR = typM_RegistryRead.booKabunusiSihonHiR
            .booKabunusiShihonRiekiR = typM_RegistryRead.booKabunusiShihonRiekiR
            .booSouSisanRiekiR = typM_RegistryRead.booSouSisanRiekiR
            .booTyouseiOneKabueki = typM_RegistryRead.booTyouseiOneKabueki
            .booKessan = typM_RegistryRead.booKessan
            .booTangenKabu = typM_RegistryRead.booTangenKabu

            ' The P flags choose the categories passed to mFncNewsPhotoSet with type p in
            ' C_ScreenDataGet, and the T flags choose the categories passed to mFncNewsListSet;
            ' here they are only passed through.
            .booNewsPdom = typM_RegistryRead.booNewsPdom
            .booNewsPcint = typM_RegistryRead.booNewsPcint
            .booNewsPbus = typM_RegistryRead.booNewsPbus
            .booNewsPent = typM_RegistryRead.booNewsPent
            .booNewsPspo = typM_RegistryRead.booNewsPspo
            .booNewsPsci = typM_RegistryRead.booNewsPsci
            .booNewsPloc = typM_RegistryRead.booNewsPloc

            .booNewsTpol = typM_RegistryRead.booNewsTpol
            .booNewsTsoci = typM_RegistryRead.booNewsTsoci
            .booNewsTpeo = typM_RegistryRead.booNewsTpeo
            .booNewsTint = typM_RegistryRead.booNewsTint
            .booNewsTcn = typM_RegistryRead.booNewsTcn
            .booNewsTkr = typM_RegistryRead.booNewsTkr
            .booNewsTbusall = typM_RegistryRead.booNewsTbusall
            .booNewsTbrf = typM_RegistryRead.booNewsTbrf
            .booNewsTbiz = typM_RegistryRead.booNewsTbiz
            .booNewsTind = typM_RegistryRead.booNewsTind
            .booNewsTent = typM_RegistryRead.booNewsTent
            .booNewsTspo = typM_RegistryRead.booNewsTspo
            .booNewsTsci = typM_RegistryRead.booNewsTsci
            .booNewsThok = typM_RegistryRead.booNewsThok
            .booNewsTtoh = typM_RegistryRead.booNewsTtoh
            .booNewsTkan = typM_RegistryRead.booNewsTkan
            .booNewsTsin = typM_RegistryRead.booNewsTsin
            .booNewsThor = typM_RegistryRead.booNewsThor
            .booNewsTtok = typM_RegistryRead.booNewsTtok
            .booNewsTkin = typM_RegistryRead.booNewsTkin
            .booNewsTchu = typM_RegistryRead.booNewsTchu
            .booNewsTsik = typM_RegistryRead.booNewsTsik
            .booNewsTkyu = typM_RegistryRead.booNewsTkyu
            .booNewsToki = typM_RegistryRead.booNewsToki

            ' lngTerm is the number of days of history. Zero (Nothing) means no chart, and
            ' C_ConfigSet writes only 30, 90, 180 or Nothing.
            .lngTerm = typM_RegistryRead.lngTerm
            .lngSpeed1 = typM_RegistryRead.lngSpeed1
            .lngSpeed2 = typM_RegistryRead.lngSpeed2

            'チャート設定判定
            If typM_RegistryRead.lngTerm = Nothing Then
            Else

                'ListBox Array No
                lngZaiko = 0

                'チャートコードListBox集計
                .arlChartFinanceCode = New ArrayList
                ' Either code list may be Nothing, and its count then counts as zero toward the
                ' total.
                If IsNothing(typM_RegistryRead.strFinanceCode1) Then
                Else
                    lngZaiko = typM_RegistryRead.strFinanceCode1.Count
                End If

                If IsNothing(typM_RegistryRead.strFinanceCode2) Then
                Else
                    lngZaiko = lngZaiko + typM_RegistryRead.strFinanceCode2.Count
                End If

                'ListBox Instance
                If lngZaiko > 0 Then
                    ' ReDim with n - 1 gives n slots, one per registered code; five codes give
                    ' indexes 0 to 4.
                    ReDim .arlListDate(lngZaiko - 1)
                    ReDim .arlTakaNe(lngZaiko - 1)
                    ReDim .arlYasuNe(lngZaiko - 1)
                    ReDim .arlHajimeNe(lngZaiko - 1)
                    ReDim .arlOwariNe(lngZaiko - 1)
                    ReDim .arlDekidaka(lngZaiko - 1)
                    ReDim .arlTyoseiOwariNe(lngZaiko - 1)
                ElseIf lngZaiko = 0 Then
                    ' With no codes a single slot is still created, so once a chart term is set
                    ' the arrays are never Nothing.
                    ReDim .arlListDate(0)
                    ReDim .arlTakaNe(0)
                    ReDim .arlYasuNe(0)
                    ReDim .arlHajimeNe(0)
                    ReDim .arlOwariNe(0)
                    ReDim .arlDekidaka(0)
                    ReDim .arlTyoseiOwariNe(0)
                End If

                '各種ListBoxデータをListBoxNameListへ格納
                '   Model Call
                If IsNothing(typM_RegistryRead.strFinanceCode1) Then
                Else
                    '   List Roop Event
                    For lngI = 0 To typM_RegistryRead.strFinanceCode1.Count - 1
                        ' Slot lngI matches the code's position in list 1. For lngTerm 90 the
                        ' requested range runs from 90 days before today up to today.
                        typM_FinanceTimeList = M_FinanceTimeList(typM_RegistryRead.strFinanceCode1(lngI), DateAdd(DateInterval.Day _
                            , -1 * typM_RegistryRead.lngTerm, Today), Today)
                        ' On a failed fetch the slot at this index stays Nothing and no code is
                        ' added to arlChartFinanceCode, so that list can be shorter than the
                        ' arrays.
                        If typM_FinanceTimeList.booStatus = True Then
                            '金融Code
                            .arlChartFinanceCode.Add(typM_RegistryRead.strFinanceCode1(lngI))
                            '日付
                            .arlListDate(lngI) = typM_FinanceTimeList.arlListDate
                            '高値
                            .arlTakaNe(lngI) = typM_FinanceTimeList.arlTakaNe
                            '安値
                            .arlYasuNe(lngI) = typM_FinanceTimeList.arlYasuNe
                            '始値
                            .arlHajimeNe(lngI) = typM_FinanceTimeList.arlHajimeNe
                            '終値
                            .arlOwariNe(lngI) = typM_FinanceTimeList.arlOwariNe
                            '出来高
                            .arlDekidaka(lngI) = typM_FinanceTimeList.arlDekidaka
                            '調整終値
                            .arlTyoseiOwariNe(lngI) = typM_FinanceTimeList.arlTyoseiOwariNe
                        End If
                    Next
                End If

                If IsNothing(typM_RegistryRead.strFinanceCode2) Then
                Else
                    '   List Roop Event
                    For lngK = 0 To typM_RegistryRead.strFinanceCode2.Count - 1
                        ' List 2 slots follow the list 1 slots: the offset is the total minus the
                        ' list 2 count, which equals the list 1 count. With 3 codes in list 1 and
                        ' 2 in list 2, lngZaiko is 5, so lngK 0 and 1 map to slots 3 and 4; with
                        ' list 1 Nothing the offset is 0.
                        lngI = lngZaiko - typM_RegistryRead.strFinanceCode2.Count + lngK
                        typM_FinanceTimeList = M_FinanceTimeList(typM_RegistryRead.strFinanceCode2(lngK), DateAdd(DateInterval.Day _
                            , -1 * typM_RegistryRead.lngTerm, Today), Today)
                        If typM_FinanceTimeList.booStatus = True Then
                            '金融Code
                            .arlChartFinanceCode.Add(typM_RegistryRead.strFinanceCode2(lngK))
                            .arlListDate(lngI) = typM_FinanceTimeList.arlListDate
                            '高値
                            .arlTakaNe(lngI) = typM_FinanceTimeList.arlTakaNe
                            '安値
                            .arlYasuNe(lngI) = typM_FinanceTimeList.arlYasuNe
                            '始値
                            .arlHajimeNe(lngI) = typM_FinanceTimeList.arlHajimeNe
                            '終値
                            .arlOwariNe(lngI) = typM_FinanceTimeList.arlOwariNe
                            '出来高
                            .arlDekidaka(lngI) = typM_FinanceTimeList.arlDekidaka
                            '調整終値
                            .arlTyoseiOwariNe(lngI) = typM_FinanceTimeList.arlTyoseiOwariNe
                        End If
                    Next

                End If

            End If

        End With

        ' booStatus is True once the registry read succeeded, whatever the individual history
        ' fetches returned, so chart code must allow for Nothing slots and for Nothing arrays when
        ' no term is set.
        C_ScreenSettingGet.booStatus = True

    End Function

    ''' <summary>
    ''' Builds the data for the main screen: quotes for the two index codes, a full quote row for
    ''' every registered code, and the headlines for each news flag that is on. The registry result
    ''' is used without checking its booStatus. The quote lists are parallel: position k of
    ''' strTorihikiNe, strZenHiNe and the rest belongs to the k-th code of list 1 followed by list
    ''' 2, and strFinanceName follows the same order.
    ''' </summary>
    Public Function C_ScreenDataGet() As TypeC_ScreenDataGet

        Dim lngK As Long
        Dim lngI As Long 'レジリト

        Dim typM_FinanceBasisReport As TypeM_FinanceBasisReport
        Dim typM_RegistryRead As TypeM_RegistryRead

        'Registry Check
        typM_RegistryRead = M_RegistryRead()

        'Quote Nikkei225
        typM_FinanceBasisReport = M_BasisReportGet2("998407.o")

        ' On a failed index quote each of the four fields becomes the text --- instead of a value,
        ' so these strings are set on both paths.
        If typM_FinanceBasisReport.booStatus = True Then
            C_ScreenDataGet.strNikkTorihikiNe = typM_FinanceBasisReport.strTorihikiNe
            C_ScreenDataGet.strNikkZenHiNe = typM_FinanceBasisReport.strZenHiNe
            C_ScreenDataGet.strNikkZenHiR = typM_FinanceBasisReport.strZenHiR
            C_ScreenDataGet.strNikkFugou = typM_FinanceBasisReport.strZenFugou

        Else
            C_ScreenDataGet.strNikkTorihikiNe = "---"
            C_ScreenDataGet.strNikkZenHiNe = "---"
            C_ScreenDataGet.strNikkZenHiR = "---"
            C_ScreenDataGet.strNikkFugou = "---"
        End If

        'Quote TOPIX
        typM_FinanceBasisReport = M_BasisReportGet2("998405.t")

        ' The second index follows the same pattern with its own four fields.
        If typM_FinanceBasisReport.booStatus = True Then
            C_ScreenDataGet.strTopixTorihikiNe = typM_FinanceBasisReport.strTorihikiNe
            C_ScreenDataGet.strTopixZenHiNe = typM_FinanceBasisReport.strZenHiNe
            C_ScreenDataGet.strTopixZenHiR = typM_FinanceBasisReport.strZenHiR
            C_ScreenDataGet.strTopixFugou = typM_FinanceBasisReport.strZenFugou

        Else
            C_ScreenDataGet.strTopixTorihikiNe = "---"
            C_ScreenDataGet.strTopixZenHiNe = "---"
            C_ScreenDataGet.strTopixZenHiR = "---"
            C_ScreenDataGet.strTopixFugou = "---"
        End If

        'If Not regist, Exit function
        If IsNothing(typM_RegistryRead.strFinanceCode1) And IsNothing(typM_RegistryRead.strFinanceCode2) Then Return C_ScreenDataGet

        ' This point is reached only when at least one code list exists. With both lists Nothing
        ' the function has already returned with booStatus False and no news lists created,
        ' because booStatus is set only at the end.
        With C_ScreenDataGet

            ' Every quote list is created up front, even when one code list is Nothing, so both
            ' loops below can append to all of them.
            .strFinanceName = New ArrayList

            ' strFinanceCode1 and strFinanceCode2 are new lists refilled from the registry, not
            ' the registry's own lists.
            .strFinanceCode1 = New ArrayList
            .strFinanceCode2 = New ArrayList
            .strTorihikiNe = New ArrayList
            .strZenFugou = New ArrayList
            .strZenHiNe = New ArrayList
            .strZenHiR = New ArrayList
            .strZenOwari = New ArrayList
            .strDekidaka = New ArrayList
            .strJikaSougaku = New ArrayList
            .strHajimeNe = New ArrayList
            .strTakaNe = New ArrayList
            .strYasuNe = New ArrayList
            .strUriKehai = New ArrayList
            .strKaiKehai = New ArrayList
            .strHakkzumi = New ArrayList
            .strHaitouR = New ArrayList
            .strOneKabuHaito = New ArrayList
            .strKabukaSyuekiR = New ArrayList
            .strOneKabuRieki = New ArrayList
            .strJyunSisanBaiR = New ArrayList
            .strOneKabuKabunusi = New ArrayList
            .strKabunusiSihonHiR = New ArrayList
            .strKabunusiShihonRiekiR = New ArrayList
            .strSouSisanRiekiR = New ArrayList
            .strTyouseiOneKabueki = New ArrayList
            .strKessan = New ArrayList
            .strTangenKabu = New ArrayList

            'FinanceCodeCount
            If Not IsNothing(typM_RegistryRead.strFinanceCode1) And Not IsNothing(typM_RegistryRead.strFinanceCode2) Then
                lngI = (typM_RegistryRead.strFinanceCode1.Count) + (typM_RegistryRead.strFinanceCode2.Count) - 1
            End If

            '金融商品回数
            .lngFinanceCount = 0

            'If Not User's registry, stop going
            If IsNothing(typM_RegistryRead.strFinanceCode1) Then GoTo SkipLoop1

            '金融商品名（1）
            .strFinanceName1 = New ArrayList

            'List コード取得
            For lngK = 0 To typM_RegistryRead.strFinanceCode1.Count - 1

                'Model呼出
                typM_FinanceBasisReport = M_BasisReportGet(typM_RegistryRead.strFinanceCode1(lngK))

                '金融商品名（共通）
                .strFinanceName.Add(typM_FinanceBasisReport.strFinanceName)

                '金融商品名（1）
                .strFinanceCode1.Add(typM_RegistryRead.strFinanceCode1(lngK))

                '金融商品名（1）
                .strFinanceName1.Add(typM_FinanceBasisReport.strFinanceName)

                'データの追加
                .strTorihikiNe.Add(typM_FinanceBasisReport.strTorihikiNe)
                ' Every field is appended without checking the model's booStatus, so each code
                ' gets exactly one entry per list and the lists never drift out of step.
                .strZenFugou.Add(typM_FinanceBasisReport.strZenFugou)
                .strZenHiNe.Add(typM_FinanceBasisReport.strZenHiNe)
                .strZenHiR.Add(typM_FinanceBasisReport.strZenHiR)
                .strZenOwari.Add(typM_FinanceBasisReport.strZenOwari)
                .strDekidaka.Add(typM_FinanceBasisReport.strDekidaka)
                .strJikaSougaku.Add(typM_FinanceBasisReport.strJikaSougaku)
                .strHajimeNe.Add(typM_FinanceBasisReport.strHajimeNe)
                .strTakaNe.Add(typM_FinanceBasisReport.strTakaNe)
                .strYasuNe.Add(typM_FinanceBasisReport.strYasuNe)
                .strUriKehai.Add(typM_FinanceBasisReport.strUriKehai)
                .strKaiKehai.Add(typM_FinanceBasisReport.strKaiKehai)
                .strHakkzumi.Add(typM_FinanceBasisReport.strHakkzumi)
                .strHaitouR.Add(typM_FinanceBasisReport.strHaitouR)
                .strOneKabuHaito.Add(typM_FinanceBasisReport.strOneKabuHaito)
                .strKabukaSyuekiR.Add(typM_FinanceBasisReport.strKabukaSyuekiR)
                .strOneKabuRieki.Add(typM_FinanceBasisReport.strOneKabuRieki)
                .strJyunSisanBaiR.Add(typM_FinanceBasisReport.strJyunSisanBaiR)
                .strOneKabuKabunusi.Add(typM_FinanceBasisReport.strOneKabuKabunusi)
                .strKabunusiSihonHiR.Add(typM_FinanceBasisReport.strKabunusiSihonHiR)
                .strKabunusiShihonRiekiR.Add(typM_FinanceBasisReport.strKabunusiShihonRiekiR)
                .strSouSisanRiekiR.Add(typM_FinanceBasisReport.strSouSisanRiekiR)
                .strTyouseiOneKabueki.Add(typM_FinanceBasisReport.strTyouseiOneKabueki)
                .strKessan.Add(typM_FinanceBasisReport.strKessan)
                .strTangenKabu.Add(typM_FinanceBasisReport.strTangenKabu)
            Next

            ' Set after the loop, so a list 1 of n codes gives lngFinanceCount n.
            .lngFinanceCount = typM_RegistryRead.strFinanceCode1.Count

' Control jumps here directly when list 1 is Nothing; lngFinanceCount is then still 0 and
' strFinanceName1 stays Nothing.
SkipLoop1:
            '金融商品名（2）
            If IsNothing(typM_RegistryRead.strFinanceCode2) Then GoTo SkipLoop2
            ' strFinanceName2 is created only when list 2 exists; otherwise it stays Nothing while
            ' strFinanceCode2 is an empty list.
            .strFinanceName2 = New ArrayList

            'List コード取得
            For lngK = 0 To typM_RegistryRead.strFinanceCode2.Count - 1

                'Model呼出
                typM_FinanceBasisReport = M_BasisReportGet(typM_RegistryRead.strFinanceCode2(lngK))

                '金融商品名（共通）
                .strFinanceName.Add(typM_FinanceBasisReport.strFinanceName)

                '金融商品名（2）
                .strFinanceCode2.Add(typM_RegistryRead.strFinanceCode2(lngK))

                '金融商品名（2）
                .strFinanceName2.Add(typM_FinanceBasisReport.strFinanceName)

                'データの追加
                .strTorihikiNe.Add(typM_FinanceBasisReport.strTorihikiNe)
                ' The fields are added in the same order as in the list 1 loop. A new quote field
                ' must be added to both loops and to the New ArrayList block, or the lists lose
                ' their alignment.
                .strZenFugou.Add(typM_FinanceBasisReport.strZenFugou)
                .strZenHiNe.Add(typM_FinanceBasisReport.strZenHiNe)
                .strZenHiR.Add(typM_FinanceBasisReport.strZenHiR)
                .strZenOwari.Add(typM_FinanceBasisReport.strZenOwari)
                .strDekidaka.Add(typM_FinanceBasisReport.strDekidaka)
                .strJikaSougaku.Add(typM_FinanceBasisReport.strJikaSougaku)
                .strHajimeNe.Add(typM_FinanceBasisReport.strHajimeNe)
                .strTakaNe.Add(typM_FinanceBasisReport.strTakaNe)
                .strYasuNe.Add(typM_FinanceBasisReport.strYasuNe)
                .strUriKehai.Add(typM_FinanceBasisReport.strUriKehai)
                .strKaiKehai.Add(typM_FinanceBasisReport.strKaiKehai)
                .strHakkzumi.Add(typM_FinanceBasisReport.strHakkzumi)
                .strHaitouR.Add(typM_FinanceBasisReport.strHaitouR)
                .strOneKabuHaito.Add(typM_FinanceBasisReport.strOneKabuHaito)
                .strKabukaSyuekiR.Add(typM_FinanceBasisReport.strKabukaSyuekiR)
                .strOneKabuRieki.Add(typM_FinanceBasisReport.strOneKabuRieki)
                .strJyunSisanBaiR.Add(typM_FinanceBasisReport.strJyunSisanBaiR)
                .strOneKabuKabunusi.Add(typM_FinanceBasisReport.strOneKabuKabunusi)
                .strKabunusiSihonHiR.Add(typM_FinanceBasisReport.strKabunusiSihonHiR)
                .strKabunusiShihonRiekiR.Add(typM_FinanceBasisReport.strKabunusiShihonRiekiR)
                .strSouSisanRiekiR.Add(typM_FinanceBasisReport.strSouSisanRiekiR)
                .strTyouseiOneKabueki.Add(typM_FinanceBasisReport.strTyouseiOneKabueki)
                .strKessan.Add(typM_FinanceBasisReport.strKessan)
                .strTangenKabu.Add(typM_FinanceBasisReport.strTangenKabu)
            Next

            ' Adds the list 2 count; for example, 3 + 2 gives 5 registered codes.
            .lngFinanceCount = .lngFinanceCount + typM_RegistryRead.strFinanceCode2.Count

        End With

' This label sits outside the With block and is reached when list 2 is Nothing; the news section
' below runs in either case.
SkipLoop2:

        With C_ScreenDataGet
            ' The news lists must exist before the helpers run, because each helper appends to
            ' them through the references it receives.
            .strNewsText = New ArrayList
            .strDetailsLink = New ArrayList
            .strPhotoLink = New ArrayList

            '経済 China Interntional
            If typM_RegistryRead.booNewsPdom = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "dom")
            ' Each enabled category appends its items in the order of these lines, so reordering
            ' the lines changes the order of the items. Categories of type p go through
            ' mFncNewsPhotoSet, which also keeps a photo link for each item.
            If typM_RegistryRead.booNewsPcint = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "c_int")
            If typM_RegistryRead.booNewsPbus = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "bus")
            If typM_RegistryRead.booNewsPent = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "ent")
            If typM_RegistryRead.booNewsPspo = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "spo")
            If typM_RegistryRead.booNewsPsci = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "sci")
            If typM_RegistryRead.booNewsPloc = True Then C_ScreenDataGet = mFncNewsPhotoSet(C_ScreenDataGet, "p", "loc")

            ' Text-list news uses a separate pair of lists, an empty type string and no photo
            ' links.
            .strListNewsText = New ArrayList
            .strListNewsLink = New ArrayList

            '政治・社会
            If typM_RegistryRead.booNewsTpol = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "pol")
            ' The result is reassigned after each call because the helper takes the structure by
            ' value and returns its copy. The lists inside are the same objects either way.
            If typM_RegistryRead.booNewsTsoci = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "soci")
            If typM_RegistryRead.booNewsTpeo = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "peo")
            If typM_RegistryRead.booNewsTint = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "int")
            If typM_RegistryRead.booNewsTcn = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "cn")
            If typM_RegistryRead.booNewsTkr = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "kr")
            If typM_RegistryRead.booNewsTbusall = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "bus_all")
            If typM_RegistryRead.booNewsTbrf = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "brf")
            If typM_RegistryRead.booNewsTbiz = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "biz")
            If typM_RegistryRead.booNewsTind = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "ind")
            If typM_RegistryRead.booNewsTent = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "ent")
            If typM_RegistryRead.booNewsTspo = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "spo")
            If typM_RegistryRead.booNewsTsci = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "sci")
            If typM_RegistryRead.booNewsThok = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "hok")
            If typM_RegistryRead.booNewsTtoh = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "toh")
            If typM_RegistryRead.booNewsTkan = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "kan")
            If typM_RegistryRead.booNewsTsin = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "sin")
            If typM_RegistryRead.booNewsThor = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "hor")
            If typM_RegistryRead.booNewsTtok = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "tok")
            If typM_RegistryRead.booNewsTkin = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "kin")
            If typM_RegistryRead.booNewsTchu = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "chu")
            If typM_RegistryRead.booNewsTsik = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "sik")
            If typM_RegistryRead.booNewsTkyu = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "kyu")
            If typM_RegistryRead.booNewsToki = True Then C_ScreenDataGet = mFncNewsListSet(C_ScreenDataGet, "", "oki")

        End With

        ' booStatus is set only on this path; the early return for no registered codes leaves it
        ' False.
        C_ScreenDataGet.booStatus = True
    End Function

    ''' <summary>
    ''' Fetches one news category for today through M_FinanceNews and appends each item's text,
    ''' details link and photo link to the structure's three lists. The structure is passed by
    ''' value, but its lists are shared references, so they change in place and the returned copy
    ''' points to the same lists. On a failed fetch the input comes back unchanged.
    ''' </summary>
    Private Function mFncNewsPhotoSet(ByVal stypData As TypeC_ScreenDataGet, ByVal strType As String, ByVal strClass As String) As TypeC_ScreenDataGet
        Dim lngI As Integer
        Dim typM_FinanceNews As TypeM_FinanceNews

        '名前空間の精査
        mFncNewsPhotoSet = Nothing

        '引数データ移送
        mFncNewsPhotoSet = stypData

        'Model Call
        typM_FinanceNews = M_FinanceNews(strType, strClass, Today)
        If typM_FinanceNews.booStatus = True Then
            With mFncNewsPhotoSet
                ' The three model lists are read with one index, so arlDetailsLink and
                ' arlPhotoLink must be at least as long as arlNewsText. An empty arlNewsText adds
                ' nothing.
                For lngI = 0 To typM_FinanceNews.arlNewsText.Count - 1
                    .strNewsText.Add(typM_FinanceNews.arlNewsText(lngI))
                    .strDetailsLink.Add(typM_FinanceNews.arlDetailsLink(lngI))
                    .strPhotoLink.Add(typM_FinanceNews.arlPhotoLink(lngI))
                Next
            End With
        End If

    End Function
    ''' <summary>
    ''' Works like mFncNewsPhotoSet, but appends only the text and the details link, to
    ''' strListNewsText and strListNewsLink, and leaves out any photo link.
    ''' </summary>
    Private Function mFncNewsListSet(ByVal stypData As TypeC_ScreenDataGet, ByVal strType As String, ByVal strClass As String) As TypeC_ScreenDataGet
        Dim lngI As Integer
        Dim typM_FinanceNews As TypeM_FinanceNews

        '名前空間の精査
        mFncNewsListSet = Nothing

        '引数データ移送
        mFncNewsListSet = stypData

        'Model Call
        typM_FinanceNews = M_FinanceNews(strType, strClass, Today)

        If typM_FinanceNews.booStatus = True Then
            With mFncNewsListSet
                ' arlDetailsLink must have an entry for every text index, or the two output lists
                ' fall out of step.
                For lngI = 0 To typM_FinanceNews.arlNewsText.Count - 1
                    .strListNewsText.Add(typM_FinanceNews.arlNewsText(lngI))
                    .strListNewsLink.Add(typM_FinanceNews.arlDetailsLink(lngI))
                Next
            End With
        End If

    End Function

    ''' <summary>
    ''' Flattened window status. FormPointX and FormPointY carry the point's coordinates, and the
    ''' fields are meaningful only when booStatus is True.
    ''' </summary>
    Public Structure TypeC_WindowStatusRead
        Dim booStatus As Boolean
        Dim FormWindowState As FormWindowState
        Dim FormPointX As Long
        Dim FormPointY As Long
        Dim FormSize As Size
        Dim AllScreen As Boolean
    End Structure

    ''' <summary>
    ''' Converts the settings screen's values into a TypeM_RegistryWrite and returns the Boolean
    ''' from M_RegistryWrite. Code lists and flags are copied one to one. The chart choice, held as
    ''' a chart flag plus three term flags, is reduced to a single day count.
    ''' </summary>
    Public Function C_ConfigSet(ByVal Argument As TypeC_RegistrySet) As Boolean

        Dim typArg As TypeM_RegistryWrite

        typArg = Nothing

        With Argument
            typArg.strFinanceCode1 = .strFinanceCode1
            typArg.strFinanceCode2 = .strFinanceCode2
            typArg.booTorihikiNe = .booTorihikiNe
            typArg.booZenHi = .booZenHi
            typArg.booZenOwari = .booZenOwari
            typArg.booDekidaka = .booDekidaka
            typArg.booJikaSougaku = .booJikaSougaku
            typArg.booHajimeNe = .booHajimeNe
            typArg.booTakaNe = .booTakaNe
            typArg.booYasuNe = .booYasuNe
            typArg.booUriKehai = .booUriKehai
            typArg.booKaiKehai = .booKaiKehai
            typArg.booHakkzumi = .booHakkzumi
            typArg.booHaitouR = .booHaitouR
            typArg.booOneKabuHaito = .booOneKabuHaito
            typArg.booKabukaSyuekiR = .booKabukaSyuekiR
            typArg.booOneKabuRieki = .booOneKabuRieki
            typArg.booJyunSisanBaiR = .booJyunSisanBaiR
            typArg.booOneKabuKabunusi = .booOneKabuKabunusi
            typArg.booKabunusiSihonHiR = .booKabunusiSihonHiR
            typArg.booKabunusiShihonRiekiR = .booKabunusiShihonRiekiR
            typArg.booSouSisanRiekiR = .booSouSisanRiekiR
            typArg.booTyouseiOneKabueki = .booTyouseiOneKabueki
            typArg.booKessan = .booKessan
            typArg.booTangenKabu = .booTangenKabu
            typArg.booNewsPdom = .booNewsPdom
            typArg.booNewsPcint = .booNewsPcint
            typArg.booNewsPbus = .booNewsPbus
            typArg.booNewsPent = .booNewsPent
            typArg.booNewsPspo = .booNewsPspo
            typArg.booNewsPsci = .booNewsPsci
            typArg.booNewsPloc = .booNewsPloc
            typArg.booNewsTpol = .booNewsTpol
            typArg.booNewsTsoci = .booNewsTsoci
            typArg.booNewsTpeo = .booNewsTpeo
            typArg.booNewsTint = .booNewsTint
            typArg.booNewsTcn = .booNewsTcn
            typArg.booNewsTkr = .booNewsTkr
            typArg.booNewsTbusall = .booNewsTbusall
            typArg.booNewsTbrf = .booNewsTbrf
            typArg.booNewsTbiz = .booNewsTbiz
            typArg.booNewsTind = .booNewsTind
            typArg.booNewsTent = .booNewsTent
            typArg.booNewsTspo = .booNewsTspo
            typArg.booNewsTsci = .booNewsTsci
            typArg.booNewsThok = .booNewsThok
            typArg.booNewsTtoh = .booNewsTtoh
            typArg.booNewsTkan = .booNewsTkan
            typArg.booNewsTsin = .booNewsTsin
            typArg.booNewsThor = .booNewsThor
            typArg.booNewsTtok = .booNewsTtok
            typArg.booNewsTkin = .booNewsTkin
            typArg.booNewsTchu = .booNewsTchu
            typArg.booNewsTsik = .booNewsTsik
            typArg.booNewsTkyu = .booNewsTkyu
            typArg.booNewsToki = .booNewsToki
            typArg.lngSpeed1 = .lngSpeed1
            typArg.lngSpeed2 = .lngSpeed2

            ' The term flags are tested in the order 30, 90, 180 and the first True one wins, so
            ' 30 and 90 both True stores 30. With the chart off, or on with no term chosen, the
            ' term is written as Nothing, which C_ConfigGet and C_ScreenSettingGet read as no
            ' chart.
            If .booChart = True Then
                If .booTerm30 = True Then
                    typArg.lngTerm = 30
                ElseIf .booTerm90 = True Then
                    typArg.lngTerm = 90
                ElseIf .booTerm180 = True Then
                    typArg.lngTerm = 180
                Else
                    typArg.lngTerm = Nothing
                End If
            Else
                typArg.lngTerm = Nothing
            End If

        End With

        C_ConfigSet = M_RegistryWrite(typArg)

    End Function


    ''' <summary>
    ''' Input for C_ConfigSet; booTerm30, booTerm90 and booTerm180 are read only when booChart is
    ''' True.
    ''' </summary>
    Public Structure TypeC_RegistrySet
        Dim strFinanceCode1 As ArrayList
        Dim strFinanceCode2 As ArrayList
        Dim booTorihikiNe As Boolean
        Dim booZenHi As Boolean
        Dim booZenOwari As Boolean
        Dim booDekidaka As Boolean
        Dim booJikaSougaku As Boolean
        Dim booHajimeNe As Boolean
        Dim booTakaNe As Boolean
        Dim booYasuNe As Boolean
        Dim booUriKehai As Boolean
        Dim booKaiKehai As Boolean
        Dim booHakkzumi As Boolean
        Dim booHaitouR As Boolean
        Dim booOneKabuHaito As Boolean
        Dim booKabukaSyuekiR As Boolean
        Dim booOneKabuRieki As Boolean
        Dim booJyunSisanBaiR As Boolean
        Dim booOneKabuKabunusi As Boolean
        Dim booKabunusiSihonHiR As Boolean
        Dim booKabunusiShihonRiekiR As Boolean
        Dim booSouSisanRiekiR As Boolean
        Dim booTyouseiOneKabueki As Boolean
        Dim booKessan As Boolean
        Dim booTangenKabu As Boolean
        Dim booNewsPdom As Boolean
        Dim booNewsPcint As Boolean
        Dim booNewsPbus As Boolean
        Dim booNewsPent As Boolean
        Dim booNewsPspo As Boolean
        Dim booNewsPsci As Boolean
        Dim booNewsPloc As Boolean
        Dim booNewsTpol As Boolean
        Dim booNewsTsoci As Boolean
        Dim booNewsTpeo As Boolean
        Dim booNewsTint As Boolean
        Dim booNewsTcn As Boolean
        Dim booNewsTkr As Boolean
        Dim booNewsTbusall As Boolean
        Dim booNewsTbrf As Boolean
        Dim booNewsTbiz As Boolean
        Dim booNewsTind As Boolean
        Dim booNewsTent As Boolean
        Dim booNewsTspo As Boolean
        Dim booNewsTsci As Boolean
        Dim booNewsThok As Boolean
        Dim booNewsTtoh As Boolean
        Dim booNewsTkan As Boolean
        Dim booNewsTsin As Boolean
        Dim booNewsThor As Boolean
        Dim booNewsTtok As Boolean
        Dim booNewsTkin As Boolean
        Dim booNewsTchu As Boolean
        Dim booNewsTsik As Boolean
        Dim booNewsTkyu As Boolean
        Dim booNewsToki As Boolean
        Dim lngSpeed1 As Long
        Dim lngSpeed2 As Long
        Dim booChart As Boolean
        Dim booTerm30 As Boolean
        Dim booTerm90 As Boolean
        Dim booTerm180 As Boolean
    End Structure

    ''' <summary>
    ''' Reads the registry and returns the values for the settings screen, adding a display name for
    ''' every registered code. booStatus is copied from the registry read at the end, and the other
    ''' fields are filled regardless, so after a failed read they hold whatever M_RegistryRead
    ''' returned.
    ''' </summary>
    Public Function C_ConfigGet() As TypeC_RegistryGet
        Dim lngK As Long

        Dim typM_FinanceBasisReport As TypeM_FinanceBasisReport
        Dim typM_RegistryRead As TypeM_RegistryRead

        'Registry Check
        typM_RegistryRead = M_RegistryRead()

        With C_ConfigGet
            ' These are the registry result's own list references, not copies.
            .strFinanceCode1 = typM_RegistryRead.strFinanceCode1
            .strFinanceCode2 = typM_RegistryRead.strFinanceCode2
            'Name1
            If Not IsNothing(typM_RegistryRead.strFinanceCode1) Then
                .strFinanceName1 = New ArrayList()
                For lngK = 0 To typM_RegistryRead.strFinanceCode1.Count - 1
                    ' Makes one M_BasisReportGet call per code. When the call fails, the code
                    ' itself is used as the name, so entry k of the name list always pairs with
                    ' entry k of the code list.
                    typM_FinanceBasisReport = M_BasisReportGet(typM_RegistryRead.strFinanceCode1(lngK))
                    If typM_FinanceBasisReport.booStatus = True Then
                        .strFinanceName1.Add(typM_FinanceBasisReport.strFinanceName)
                    Else
                        .strFinanceName1.Add(typM_RegistryRead.strFinanceCode1(lngK))
                    End If
                Next
            End If

            'Name2
            If Not IsNothing(typM_RegistryRead.strFinanceCode2) Then
                .strFinanceName2 = New ArrayList()
                For lngK = 0 To typM_RegistryRead.strFinanceCode2.Count - 1
                    typM_FinanceBasisReport = M_BasisReportGet(typM_RegistryRead.strFinanceCode2(lngK))
                    If typM_FinanceBasisReport.booStatus = True Then
                        .strFinanceName2.Add(typM_FinanceBasisReport.strFinanceName)
                    Else
                        .strFinanceName2.Add(typM_RegistryRead.strFinanceCode2(lngK))
                    End If
                Next
            End If


            .booTorihikiNe = typM_RegistryRead.booTorihikiNe
            .booZenHi = typM_RegistryRead.booZenHi
            .booZenOwari = typM_RegistryRead.booZenOwari
            .booDekidaka = typM_RegistryRead.booDekidaka
            .booJikaSougaku = typM_RegistryRead.booJikaSougaku
            .booHajimeNe = typM_RegistryRead.booHajimeNe
            .booTakaNe = typM_RegistryRead.booTakaNe
            .booYasuNe = typM_RegistryRead.booYasuNe
            .booUriKehai = typM_RegistryRead.booUriKehai
            .booKaiKehai = typM_RegistryRead.booKaiKehai
            .booHakkzumi = typM_RegistryRead.booHakkzumi
            .booHaitouR = typM_RegistryRead.booHaitouR
            .booOneKabuHaito = typM_RegistryRead.booOneKabuHaito
            .booKabukaSyuekiR = typM_RegistryRead.booKabukaSyuekiR
            .booOneKabuRieki = typM_RegistryRead.booOneKabuRieki
            .booJyunSisanBaiR = typM_RegistryRead.booJyunSisanBaiR
            .booOneKabuKabunusi = typM_RegistryRead.booOneKabuKabunusi
            .booKabunusiSihonHiR = typM_RegistryRead.booKabunusiSihonHiR
            .booKabunusiShihonRiekiR = typM_RegistryRead.booKabunusiShihonRiekiR
            .booSouSisanRiekiR = typM_RegistryRead.booSouSisanRiekiR
            .booTyouseiOneKabueki = typM_RegistryRead.booTyouseiOneKabueki
            .booKessan = typM_RegistryRead.booKessan
            .booTangenKabu = typM_RegistryRead.booTangenKabu

            .booNewsPdom = typM_RegistryRead.booNewsPdom
            .booNewsPcint = typM_RegistryRead.booNewsPcint
            .booNewsPbus = typM_RegistryRead.booNewsPbus
            .booNewsPent = typM_RegistryRead.booNewsPent
            .booNewsPspo = typM_RegistryRead.booNewsPspo
            .booNewsPsci = typM_RegistryRead.booNewsPsci
            .booNewsPloc = typM_RegistryRead.booNewsPloc

            .booNewsTpol = typM_RegistryRead.booNewsTpol
            .booNewsTsoci = typM_RegistryRead.booNewsTsoci
            .booNewsTpeo = typM_RegistryRead.booNewsTpeo
            .booNewsTint = typM_RegistryRead.booNewsTint
            .booNewsTcn = typM_RegistryRead.booNewsTcn
            .booNewsTkr = typM_RegistryRead.booNewsTkr
            .booNewsTbusall = typM_RegistryRead.booNewsTbusall
            .booNewsTbrf = typM_RegistryRead.booNewsTbrf
            .booNewsTbiz = typM_RegistryRead.booNewsTbiz
            .booNewsTind = typM_RegistryRead.booNewsTind
            .booNewsTent = typM_RegistryRead.booNewsTent
            .booNewsTspo = typM_RegistryRead.booNewsTspo
            .booNewsTsci = typM_RegistryRead.booNewsTsci
            .booNewsThok = typM_RegistryRead.booNewsThok
            .booNewsTtoh = typM_RegistryRead.booNewsTtoh
            .booNewsTkan = typM_RegistryRead.booNewsTkan
            .booNewsTsin = typM_RegistryRead.booNewsTsin
            .booNewsThor = typM_RegistryRead.booNewsThor
            .booNewsTtok = typM_RegistryRead.booNewsTtok
            .booNewsTkin = typM_RegistryRead.booNewsTkin
            .booNewsTchu = typM_RegistryRead.booNewsTchu
            .booNewsTsik = typM_RegistryRead.booNewsTsik
            .booNewsTkyu = typM_RegistryRead.booNewsTkyu
            .booNewsToki = typM_RegistryRead.booNewsToki
            .lngSpeed1 = typM_RegistryRead.lngSpeed1
            .lngSpeed2 = typM_RegistryRead.lngSpeed2

            ' Maps the stored day count back to the flags. Nothing matches the first Case, so only
            ' booChart is set and the term flags keep their default False. A value other than 30,
            ' 90 or 180, say 60, matches no Case, and every flag stays False, the same as no
            ' chart.
            Select Case typM_RegistryRead.lngTerm
                Case Nothing
                    .booChart = False

                Case 30
                    .booChart = True
                    .booTerm30 = True
                    .booTerm90 = False
                    .booTerm180 = False

                Case 90
                    .booChart = True
                    .booTerm30 = False
                    .booTerm90 = True
                    .booTerm180 = False

                Case 180
                    .booChart = True
                    .booTerm30 = False
                    .booTerm90 = False
                    .booTerm180 = True

            End Select

            ' Copied last, after the other fields were already filled from the same read.
            .booStatus = typM_RegistryRead.booStatus

        End With
    End Function
    ''' <summary>
    ''' Output of C_ConfigGet. strFinanceName1 and strFinanceName2 have one entry per code in the
    ''' matching code list, and exactly one term flag is True whenever booChart is True.
    ''' </summary>
    Public Structure TypeC_RegistryGet
        Dim booStatus As Boolean
        Dim strFinanceCode1 As ArrayList
        Dim strFinanceCode2 As ArrayList
        Dim strFinanceName1 As ArrayList
        Dim strFinanceName2 As ArrayList
        Dim booTorihikiNe As Boolean
        Dim booZenHi As Boolean
        Dim booZenOwari As Boolean
        Dim booDekidaka As Boolean
        Dim booJikaSougaku As Boolean
        Dim booHajimeNe As Boolean
        Dim booTakaNe As Boolean
        Dim booYasuNe As Boolean
        Dim booUriKehai As Boolean
        Dim booKaiKehai As Boolean
        Dim booHakkzumi As Boolean
        Dim booHaitouR As Boolean
        Dim booOneKabuHaito As Boolean
        Dim booKabukaSyuekiR As Boolean
        Dim booOneKabuRieki As Boolean
        Dim booJyunSisanBaiR As Boolean
        Dim booOneKabuKabunusi As Boolean
        Dim booKabunusiSihonHiR As Boolean
        Dim booKabunusiShihonRiekiR As Boolean
        Dim booSouSisanRiekiR As Boolean
        Dim booTyouseiOneKabueki As Boolean
        Dim booKessan As Boolean
        Dim booTangenKabu As Boolean
        Dim booNewsPdom As Boolean
        Dim booNewsPcint As Boolean
        Dim booNewsPbus As Boolean
        Dim booNewsPent As Boolean
        Dim booNewsPspo As Boolean
        Dim booNewsPsci As Boolean
        Dim booNewsPloc As Boolean
        Dim booNewsTpol As Boolean
        Dim booNewsTsoci As Boolean
        Dim booNewsTpeo As Boolean
        Dim booNewsTint As Boolean
        Dim booNewsTcn As Boolean
        Dim booNewsTkr As Boolean
        Dim booNewsTbusall As Boolean
        Dim booNewsTbrf As Boolean
        Dim booNewsTbiz As Boolean
        Dim booNewsTind As Boolean
        Dim booNewsTent As Boolean
        Dim booNewsTspo As Boolean
        Dim booNewsTsci As Boolean
        Dim booNewsThok As Boolean
        Dim booNewsTtoh As Boolean
        Dim booNewsTkan As Boolean
        Dim booNewsTsin As Boolean
        Dim booNewsThor As Boolean
        Dim booNewsTtok As Boolean
        Dim booNewsTkin As Boolean
        Dim booNewsTchu As Boolean
        Dim booNewsTsik As Boolean
        Dim booNewsTkyu As Boolean
        Dim booNewsToki As Boolean
        Dim lngSpeed1 As Long
        Dim lngSpeed2 As Long
        Dim booChart As Boolean
        Dim booTerm30 As Boolean
        Dim booTerm90 As Boolean
        Dim booTerm180 As Boolean
    End Structure
    ''' <summary>
    ''' Output of C_ScreenSettingGet; booStatus is False only when the registry read failed.
    ''' </summary>
    Public Structure TypeC_ScreenSettingGet
        Dim booStatus As Boolean
        Dim booTorihikiNe As Boolean
        Dim booZenHi As Boolean
        Dim booZenOwari As Boolean
        Dim booDekidaka As Boolean
        Dim booJikaSougaku As Boolean
        Dim booHajimeNe As Boolean
        Dim booTakaNe As Boolean
        Dim booYasuNe As Boolean
        Dim booUriKehai As Boolean
        Dim booKaiKehai As Boolean
        Dim booHakkzumi As Boolean
        Dim booHaitouR As Boolean
        Dim booOneKabuHaito As Boolean
        Dim booKabukaSyuekiR As Boolean
        Dim booOneKabuRieki As Boolean
        Dim booJyunSisanBaiR As Boolean
        Dim booOneKabuKabunusi As Boolean
        Dim booKabunusiSihonHiR As Boolean
        Dim booKabunusiShihonRiekiR As Boolean
        Dim booSouSisanRiekiR As Boolean
        Dim booTyouseiOneKabueki As Boolean
        Dim booKessan As Boolean
        Dim booTangenKabu As Boolean
        Dim booNewsPdom As Boolean
        Dim booNewsPcint As Boolean
        Dim booNewsPbus As Boolean
        Dim booNewsPent As Boolean
        Dim booNewsPspo As Boolean
        Dim booNewsPsci As Boolean
        Dim booNewsPloc As Boolean
        Dim booNewsTpol As Boolean
        Dim booNewsTsoci As Boolean
        Dim booNewsTpeo As Boolean
        Dim booNewsTint As Boolean
        Dim booNewsTcn As Boolean
        Dim booNewsTkr As Boolean
        Dim booNewsTbusall As Boolean
        Dim booNewsTbrf As Boolean
        Dim booNewsTbiz As Boolean
        Dim booNewsTind As Boolean
        Dim booNewsTent As Boolean
        Dim booNewsTspo As Boolean
        Dim booNewsTsci As Boolean
        Dim booNewsThok As Boolean
        Dim booNewsTtoh As Boolean
        Dim booNewsTkan As Boolean
        Dim booNewsTsin As Boolean
        Dim booNewsThor As Boolean
        Dim booNewsTtok As Boolean
        Dim booNewsTkin As Boolean
        Dim booNewsTchu As Boolean
        Dim booNewsTsik As Boolean
        Dim booNewsTkyu As Boolean
        Dim booNewsToki As Boolean
        ''' <summary>
        ''' Days of history; zero means the chart arrays below were not built and are Nothing.
        ''' </summary>
        Dim lngTerm As Long
        Dim lngSpeed1 As Long
        Dim lngSpeed2 As Long
        ''' <summary>
        ''' Codes whose history fetch succeeded, in fetch order. Unlike the arrays this list has no
        ''' gaps, so its index need not match an array slot.
        ''' </summary>
        Dim arlChartFinanceCode As ArrayList
        ''' <summary>
        ''' Each array has one slot per registered code, list 1 then list 2. Each slot holds that
        ''' code's series from M_FinanceTimeList, or Nothing if its fetch failed.
        ''' </summary>
        Dim arlListDate() As ArrayList
        Dim arlHajimeNe() As ArrayList
        Dim arlTakaNe() As ArrayList
        Dim arlYasuNe() As ArrayList
        Dim arlOwariNe() As ArrayList
        Dim arlDekidaka() As ArrayList
        Dim arlTyoseiOwariNe() As ArrayList
    End Structure

    ''' <summary>
    ''' Output of C_ScreenDataGet.
    ''' </summary>
    Public Structure TypeC_ScreenDataGet
        Dim booStatus As Boolean
        ''' <summary>
        ''' Index quote strings, set to --- when the quote fails.
        ''' </summary>
        Dim strNikkTorihikiNe As String
        Dim strNikkZenHiNe As String
        Dim strNikkZenHiR As String
        Dim strNikkFugou As String
        Dim strTopixTorihikiNe As String
        Dim strTopixZenHiNe As String
        Dim strTopixZenHiR As String
        Dim strTopixFugou As String
        ''' <summary>
        ''' The registered codes of each list. Once at least one list is registered, both are lists
        ''' rather than Nothing, and a list with nothing registered is empty.
        ''' </summary>
        Dim strFinanceCode1 As ArrayList
        Dim strFinanceCode2 As ArrayList
        Dim strFinanceName1 As ArrayList
        Dim strFinanceName2 As ArrayList
        ''' <summary>
        ''' Total number of registered codes; equals the Count of each per-code quote list below.
        ''' </summary>
        Dim lngFinanceCount As Long
        ''' <summary>
        ''' Names for list 1 then list 2, aligned with the quote lists; strFinanceName1 and
        ''' strFinanceName2 hold the same names split by list.
        ''' </summary>
        Dim strFinanceName As ArrayList
        Dim strTorihikiNe As ArrayList
        Dim strZenFugou As ArrayList
        Dim strZenHi As ArrayList
        Dim strZenHiNe As ArrayList
        Dim strZenHiR As ArrayList
        Dim strZenOwari As ArrayList
        Dim strDekidaka As ArrayList
        Dim strJikaSougaku As ArrayList
        Dim strHajimeNe As ArrayList
        Dim strTakaNe As ArrayList
        Dim strYasuNe As ArrayList
        Dim strUriKehai As ArrayList
        Dim strKaiKehai As ArrayList
        Dim strHakkzumi As ArrayList
        Dim strHaitouR As ArrayList
        Dim strOneKabuHaito As ArrayList
        Dim strKabukaSyuekiR As ArrayList
        Dim strOneKabuRieki As ArrayList
        Dim strJyunSisanBaiR As ArrayList
        Dim strOneKabuKabunusi As ArrayList
        Dim strKabunusiSihonHiR As ArrayList
        Dim strKabunusiShihonRiekiR As ArrayList
        Dim strSouSisanRiekiR As ArrayList
        Dim strTyouseiOneKabueki As ArrayList
        Dim strKessan As ArrayList
        Dim strTangenKabu As ArrayList
        ''' <summary>
        ''' Photo-news items with text, details link and photo link at equal indexes.
        ''' </summary>
        Dim strNewsText As ArrayList
        Dim strDetailsLink As ArrayList
        Dim strPhotoLink As ArrayList
        ''' <summary>
        ''' Text-list news items with text and details link at equal indexes.
        ''' </summary>
        Dim strListNewsText As ArrayList
        Dim strListNewsLink As ArrayList
    End Structure

End Module
