''' <summary>
''' Saves the main window's placement and a set of user settings under one current-user registry
''' key, and reads them back. It also wraps the framework's news, time-list, search and basis-report
''' fetches into plain structures. Every fetch runs the same steps: create a framework object, set
''' TimeOut to 3 and its inputs, call its get method, then copy data out only when ResultStatus is
''' True, with booStatus passing that outcome to the caller. Each write and read method comes as a
''' pair and must use the same value names for a saved value to come back. Basis-report numbers pass
''' through private formatters that turn anything non-numeric into "---", and no state is kept
''' between calls, since each method opens and closes its own key or builds a fresh framework
''' object.
''' </summary>
Module ModelModule

#Region " 構造体 "

    ''' <summary>
    ''' Result of M_FinanceTimeList: seven parallel lists where index i in every list describes the
    ''' same row, with lngListCount holding the row count on success and staying at its default of 0
    ''' otherwise.
    ''' </summary>
    Public Structure TypeM_FinanceTimeList
        Dim booStatus As Boolean
        Dim lngListCount As Long
        Dim arlListDate As ArrayList
        Dim arlHajimeNe As ArrayList
        Dim arlTakaNe As ArrayList
        Dim arlYasuNe As ArrayList
        Dim arlOwariNe As ArrayList
        Dim arlDekidaka As ArrayList
        Dim arlTyoseiOwariNe As ArrayList
    End Structure

#End Region

#Region " ウィンドウ状態保存用構造体 "

    ''' <summary>
    ''' Input to M_WindowStatusWrite; FormWindowState, FormPoint, FormSize and AllScreen are each
    ''' written as separate registry values under the same key M_WindowStatusRead opens.
    ''' </summary>
    Public Structure TypeM_WindowStatusWrite
        Dim booStatus As Boolean
        Dim FormWindowState As FormWindowState
        Dim FormPoint As Point
        Dim FormSize As Size
        Dim AllScreen As Boolean
    End Structure

#End Region

#Region " ウィンドウ状態保存メソッド "

    ''' <summary>
    ''' Always returns True; nothing here catches exceptions, so a registry failure reaches the
    ''' caller as an exception rather than as a False result.
    ''' </summary>
    Function M_WindowStatusWrite(ByVal Argument As TypeM_WindowStatusWrite) As Boolean

        Dim mocWindow As Microsoft.Win32.RegistryKey

        ' CreateSubKey opens the key if it exists and creates it otherwise, so the first save
        ' needs no separate setup. The parent key is created with the application subkey.
        mocWindow = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Telroro\Yahoomberg")

        ' The enum is cast to Integer so SetValue stores it as a DWORD number, which
        ' M_WindowStatusRead converts back to FormWindowState; the X, Y, width and height values
        ' are Integers and are stored the same way.
        mocWindow.SetValue("FormWindowState", CInt(Argument.FormWindowState))
        mocWindow.SetValue("PointX", Argument.FormPoint.X)
        mocWindow.SetValue("PointY", Argument.FormPoint.Y)
        mocWindow.SetValue("SizeWidth", Argument.FormSize.Width)
        mocWindow.SetValue("SizeHeight", Argument.FormSize.Height)
        mocWindow.SetValue("AllScreen", Argument.AllScreen)

        ' Closing releases the key handle; each write or read call opens the key again rather than
        ' holding it between calls.
        mocWindow.Close()

        Return True

    End Function

#End Region

#Region " ウィンドウ状態復元用構造体 "

    ''' <summary>
    ''' Same shape as TypeM_WindowStatusWrite; M_WindowStatusRead fills it and sets booStatus to
    ''' True every time.
    ''' </summary>
    Public Structure TypeM_WindowStatusRead
        Dim booStatus As Boolean
        Dim FormWindowState As FormWindowState
        Dim FormPoint As Point
        Dim FormSize As Size
        Dim AllScreen As Boolean
    End Structure

#End Region

#Region " ウィンドウ状態復元メソッド "

    ''' <summary>
    ''' Restores what M_WindowStatusWrite saved, using the same key and value names. Any missing
    ''' value falls back to a default, so a first run with nothing saved gives a Normal window at
    ''' (0, 0), 750 by 500, with AllScreen False.
    ''' </summary>
    Function M_WindowStatusRead() As TypeM_WindowStatusRead

        Dim mocWindow As Microsoft.Win32.RegistryKey
        Dim mtypWindow As TypeM_WindowStatusRead

        ' CreateSubKey is used here instead of OpenSubKey, so a read on a first run creates the
        ' empty key rather than getting Nothing back.
        mocWindow = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Telroro\Yahoomberg")

        mtypWindow = New TypeM_WindowStatusRead

        ' GetValue returns Object; the assignment relies on implicit conversion of the stored
        ' DWORD back to the enum.
        mtypWindow.FormWindowState = mocWindow.GetValue("FormWindowState", FormWindowState.Normal)
        mtypWindow.FormPoint.X = mocWindow.GetValue("PointX", 0)
        mtypWindow.FormPoint.Y = mocWindow.GetValue("PointY", 0)
        mtypWindow.FormSize.Width = mocWindow.GetValue("SizeWidth", 750)
        mtypWindow.FormSize.Height = mocWindow.GetValue("SizeHeight", 500)
        ' A saved value arrives as the text "True" or "False" and is converted back implicitly.
        mtypWindow.AllScreen = mocWindow.GetValue("AllScreen", False)
        ' Set unconditionally, because every missing value has already been replaced by a default
        ' above.
        mtypWindow.booStatus = True

        mocWindow.Close()
        Return mtypWindow

    End Function

#End Region

#Region " ニュース取得メソッド "

    ''' <summary>
    ''' Result of M_FinanceNews. The three lists are taken from the framework object and are Nothing
    ''' when booStatus is False, so callers must test booStatus before touching them.
    ''' </summary>
    Structure TypeM_FinanceNews
        Dim booStatus As Boolean           '取得成否
        Dim lngNowsCount As Long           'ニュースデータの数
        Dim arlNewsText As ArrayList       'ニュースの本文
        Dim arlDetailsLink As ArrayList    '本文詳細へのリンクアドレス
        Dim arlPhotoLink As ArrayList      '写真へのリンクアドレス
    End Structure

    ''' <summary>
    ''' Passes NewsType, NewsClass and NewsDate to NewsGet unchanged. On success the structure is
    ''' given the framework object's lists directly, without building lists of its own; on failure
    ''' only the flag is written.
    ''' </summary>
    Function M_FinanceNews(ByVal NewsType As String, ByVal NewsClass As String, ByVal NewsDate As Date) As TypeM_FinanceNews

        Dim Ent As New FinanceFrameworkNet.News
        Dim mtypResult As New TypeM_FinanceNews

        ' Every fetch method in this module sets the same TimeOut value of 3.
        Ent.TimeOut = 3
        Ent.NewsGet(NewsType, NewsClass, NewsDate)

        If Ent.ResultStatus = True Then

            mtypResult.booStatus = True
            mtypResult.arlNewsText = Ent.NewsText
            mtypResult.arlDetailsLink = Ent.DetailsLink
            mtypResult.arlPhotoLink = Ent.PhotoLink

        Else

            ' Only the flag is written here; the three lists stay Nothing.
            mtypResult.booStatus = False

        End If

        Return mtypResult

    End Function

#End Region

#Region " 時系列取得メソッド "

    ''' <summary>
    ''' Daily history from FromDate to ToDate, newest first. The lists hold ListCount rows and are
    ''' empty when the fetch fails.
    ''' </summary>
    Function M_FinanceTimeList(ByVal FinanceCode As String, ByVal FromDate As Date, ByVal ToDate As Date) As TypeM_FinanceTimeList

        Dim Ent As New FinanceFrameworkNet.TimeList
        Dim mtypResult As New TypeM_FinanceTimeList
        Dim i As Long

        mtypResult.arlListDate = New ArrayList
        mtypResult.arlHajimeNe = New ArrayList
        mtypResult.arlTakaNe = New ArrayList
        mtypResult.arlYasuNe = New ArrayList
        mtypResult.arlOwariNe = New ArrayList
        mtypResult.arlDekidaka = New ArrayList
        mtypResult.arlTyoseiOwariNe = New ArrayList

        Ent.TimeOut = 3
        ' FinanceCode, FromDate and ToDate go to the framework object without any checking here.
        Ent.FinanceCode = FinanceCode
        Ent.FromDate = FromDate
        Ent.ToDate = ToDate
        Ent.Unit = "d"
        Ent.ReportGet()

        If Ent.ResultStatus = True Then
            ' Each pass appends the i-th value of every series, so the seven lists stay aligned by
            ' index; with ListCount 3, indices 0, 1 and 2 are copied and each list ends with Count
            ' 3.
            For i = 0 To Ent.ListCount - 1
                mtypResult.arlListDate.Add(Ent.ListDate(i))
                mtypResult.arlHajimeNe.Add(Ent.HajimeNe(i))
                mtypResult.arlTakaNe.Add(Ent.TakaNe(i))
                mtypResult.arlYasuNe.Add(Ent.YasuNe(i))
                mtypResult.arlOwariNe.Add(Ent.OwariNe(i))
                mtypResult.arlDekidaka.Add(Ent.Dekidaka(i))
                mtypResult.arlTyoseiOwariNe.Add(Ent.TyoseiOwariNe(i))
            Next
            ' Set only inside the success branch, so a failed fetch leaves lngListCount at 0,
            ' matching the empty lists.
            mtypResult.lngListCount = Ent.ListCount
        End If

        ' booStatus copies ResultStatus on both paths, so it is assigned after the branch rather
        ' than inside it.
        mtypResult.booStatus = Ent.ResultStatus
        Return mtypResult

    End Function

#End Region

#Region " 銘柄検索メソッド "

    ''' <summary>
    ''' Result of M_FinanceSearch; strFinanceCode and strFinanceName are parallel lists, so the code
    ''' at index i belongs to the name at index i.
    ''' </summary>
    Structure TypeM_FinanceSearch
        Dim booStatus As Boolean           '取得成否
        Dim strFinanceName As ArrayList    '銘柄名
        Dim strFinanceCode As ArrayList    '銘柄コード
    End Structure

    ''' <summary>
    ''' Sends SearchString to the framework search and copies Hit entries into the two lists. The
    ''' lists are created before the fetch, so the caller always gets two lists, never Nothing.
    ''' </summary>
    Function M_FinanceSearch(ByVal SearchString As String) As TypeM_FinanceSearch

        Dim Ent As New FinanceFrameworkNet.FinanceSearch
        Dim mtypSearch As New TypeM_FinanceSearch
        Dim i As Long

        mtypSearch.strFinanceCode = New ArrayList
        mtypSearch.strFinanceName = New ArrayList

        Ent.TimeOut = 3
        Ent.SearchString = SearchString
        Ent.ResultGet()

        If Ent.ResultStatus = True Then
            ' A Hit of 0 skips the loop and leaves both lists empty while booStatus stays True,
            ' which tells "no matches" apart from a failed fetch.
            For i = 0 To Ent.Hit - 1
                mtypSearch.strFinanceCode.Add(Ent.FinanceCode(i))
                mtypSearch.strFinanceName.Add(Ent.FinanceName(i))
            Next
        End If

        mtypSearch.booStatus = Ent.ResultStatus
        Return mtypSearch

    End Function


#End Region

#Region " 設定内容保存構造体 "

    ''' <summary>
    ''' Settings handed to M_RegistryWrite. Its fields match TypeM_RegistryRead apart from
    ''' booStatus, and each field maps to one registry value name, so adding a setting means adding
    ''' the field to both structures and a line to both methods.
    ''' </summary>
    Public Structure TypeM_RegistryWrite

        '銘柄コード(配列) 
        Public strFinanceCode1 As ArrayList
        ''' <summary>
        ''' Both code lists must be non-Nothing, because M_RegistryWrite reads Count on each without
        ''' a check.
        ''' </summary>
        Public strFinanceCode2 As ArrayList

        '基本情報フラグ 
        Public booTorihikiNe As Boolean
        Public booZenHi As Boolean
        Public booZenOwari As Boolean
        Public booDekidaka As Boolean
        Public booJikaSougaku As Boolean
        Public booHajimeNe As Boolean
        Public booTakaNe As Boolean
        Public booYasuNe As Boolean
        Public booUriKehai As Boolean
        Public booKaiKehai As Boolean
        Public booHakkzumi As Boolean
        Public booHaitouR As Boolean
        Public booOneKabuHaito As Boolean
        Public booKabukaSyuekiR As Boolean
        Public booOneKabuRieki As Boolean
        Public booJyunSisanBaiR As Boolean
        Public booOneKabuKabunusi As Boolean
        Public booKabunusiSihonHiR As Boolean
        Public booKabunusiShihonRiekiR As Boolean
        Public booSouSisanRiekiR As Boolean
        Public booTyouseiOneKabueki As Boolean
        Public booKessan As Boolean
        Public booTangenKabu As Boolean

        'ニュース・フラグ 
        Public booNewsPdom As Boolean
        Public booNewsPcint As Boolean
        Public booNewsPbus As Boolean
        Public booNewsPent As Boolean
        Public booNewsPspo As Boolean
        Public booNewsPsci As Boolean
        Public booNewsPloc As Boolean

        Public booNewsTpol As Boolean
        Public booNewsTsoci As Boolean
        Public booNewsTpeo As Boolean
        Public booNewsTint As Boolean
        Public booNewsTcn As Boolean
        Public booNewsTkr As Boolean
        Public booNewsTbusall As Boolean
        Public booNewsTbrf As Boolean
        Public booNewsTbiz As Boolean
        Public booNewsTind As Boolean
        Public booNewsTent As Boolean
        Public booNewsTspo As Boolean
        Public booNewsTsci As Boolean
        Public booNewsThok As Boolean
        Public booNewsTtoh As Boolean
        Public booNewsTkan As Boolean
        Public booNewsTsin As Boolean
        Public booNewsThor As Boolean
        Public booNewsTtok As Boolean
        Public booNewsTkin As Boolean
        Public booNewsTchu As Boolean
        Public booNewsTsik As Boolean
        Public booNewsTkyu As Boolean
        Public booNewsToki As Boolean

        Public lngSpeed1 As Long
        Public lngSpeed2 As Long
        Public lngTerm As Long

    End Structure

#End Region

#Region " 設定内容保存メソッド "

    ''' <summary>
    ''' Writes every field of Argument under the application key and always returns True. Each code
    ''' list becomes comma-separated text: a list holding "A" and "B" becomes "A,B", and an empty
    ''' list becomes an empty string. Codes must not contain commas, since M_RegistryRead splits on
    ''' them and would return such a code as two entries.
    ''' </summary>
    Public Function M_RegistryWrite(ByVal Argument As TypeM_RegistryWrite) As Boolean

        Dim mocRegistry As Microsoft.Win32.RegistryKey
        Dim mstrFinanceCode1 As String
        Dim mstrFinanceCode2 As String
        Dim mstrFinanceArray1() As String
        Dim mstrFinanceArray2() As String
        Dim i As Long

        mocRegistry = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Telroro\Yahoomberg")

        ' An empty list still writes an empty string rather than skipping the value, so a list
        ' saved earlier is overwritten and M_RegistryRead sees it as empty.
        If Argument.strFinanceCode1.Count = 0 Then

            mocRegistry.SetValue("FinanceCode1", "")

        Else

            ' The ArrayList items are copied into a String array for Join; each item is converted
            ' to String on assignment.
            ReDim mstrFinanceArray1(0 To Argument.strFinanceCode1.Count - 1)

            For i = 0 To Argument.strFinanceCode1.Count - 1
                mstrFinanceArray1(i) = Argument.strFinanceCode1.Item(i)
            Next

            mstrFinanceCode1 = Join(mstrFinanceArray1, ",")
            mocRegistry.SetValue("FinanceCode1", mstrFinanceCode1)

        End If


        ' Same handling for the second list; on reading, an empty second list stays empty, while
        ' an empty first list is replaced by a default.
        If Argument.strFinanceCode2.Count = 0 Then

            mocRegistry.SetValue("FinanceCode2", "")

        Else

            ReDim mstrFinanceArray2(0 To Argument.strFinanceCode2.Count - 1)

            For i = 0 To Argument.strFinanceCode2.Count - 1
                mstrFinanceArray2(i) = Argument.strFinanceCode2.Item(i)
            Next

            mstrFinanceCode2 = Join(mstrFinanceArray2, ",")
            mocRegistry.SetValue("FinanceCode2", mstrFinanceCode2)

        End If

        ' Booleans are stored as the text "True" or "False"; each value name is the field name
        ' without its boo prefix, and M_RegistryRead must use exactly the same names.
        mocRegistry.SetValue("TorihikiNe", Argument.booTorihikiNe)

        mocRegistry.SetValue("ZenHi", Argument.booZenHi)
        mocRegistry.SetValue("ZenOwari", Argument.booZenOwari)
        mocRegistry.SetValue("Dekidaka", Argument.booDekidaka)
        mocRegistry.SetValue("JikaSougaku", Argument.booJikaSougaku)
        mocRegistry.SetValue("HajimeNe", Argument.booHajimeNe)
        mocRegistry.SetValue("TakaNe", Argument.booTakaNe)
        mocRegistry.SetValue("YasuNe", Argument.booYasuNe)
        mocRegistry.SetValue("UriKehai", Argument.booUriKehai)
        mocRegistry.SetValue("KaiKehai", Argument.booKaiKehai)
        mocRegistry.SetValue("Hakkzumi", Argument.booHakkzumi)
        mocRegistry.SetValue("HaitouR", Argument.booHaitouR)
        mocRegistry.SetValue("OneKabuHaito", Argument.booOneKabuHaito)
        mocRegistry.SetValue("KabukaSyuekiR", Argument.booKabukaSyuekiR)
        mocRegistry.SetValue("OneKabuRieki", Argument.booOneKabuRieki)
        mocRegistry.SetValue("JyunSisanBaiR", Argument.booJyunSisanBaiR)
        mocRegistry.SetValue("OneKabuKabunusi", Argument.booOneKabuKabunusi)
        mocRegistry.SetValue("KabunusiSihonHiR", Argument.booKabunusiSihonHiR)
        mocRegistry.SetValue("KabunusiShihonRiekiR", Argument.booKabunusiShihonRiekiR)
        mocRegistry.SetValue("SouSisanRiekiR", Argument.booSouSisanRiekiR)
        mocRegistry.SetValue("TyouseiOneKabueki", Argument.booTyouseiOneKabueki)
        mocRegistry.SetValue("Kessan", Argument.booKessan)
        mocRegistry.SetValue("TangenKabu", Argument.booTangenKabu)

        mocRegistry.SetValue("NewsPdom", Argument.booNewsPdom)
        mocRegistry.SetValue("NewsPcint", Argument.booNewsPcint)
        mocRegistry.SetValue("NewsPbus", Argument.booNewsPbus)
        mocRegistry.SetValue("NewsPent", Argument.booNewsPent)
        mocRegistry.SetValue("NewsPspo", Argument.booNewsPspo)
        mocRegistry.SetValue("NewsPsci", Argument.booNewsPsci)
        mocRegistry.SetValue("NewsPloc", Argument.booNewsPloc)

        mocRegistry.SetValue("NewsTpol", Argument.booNewsTpol)
        mocRegistry.SetValue("NewsTsoci", Argument.booNewsTsoci)
        mocRegistry.SetValue("NewsTpeo", Argument.booNewsTpeo)
        mocRegistry.SetValue("NewsTint", Argument.booNewsTint)
        mocRegistry.SetValue("NewsTcn", Argument.booNewsTcn)
        mocRegistry.SetValue("NewsTkr", Argument.booNewsTkr)
        mocRegistry.SetValue("NewsTbusall", Argument.booNewsTbusall)
        mocRegistry.SetValue("NewsTbrf", Argument.booNewsTbrf)
        mocRegistry.SetValue("NewsTbiz", Argument.booNewsTbiz)
        mocRegistry.SetValue("NewsTind", Argument.booNewsTind)
        mocRegistry.SetValue("NewsTent", Argument.booNewsTent)
        mocRegistry.SetValue("NewsTspo", Argument.booNewsTspo)
        mocRegistry.SetValue("NewsTsci", Argument.booNewsTsci)
        mocRegistry.SetValue("NewsThok", Argument.booNewsThok)
        mocRegistry.SetValue("NewsTtoh", Argument.booNewsTtoh)
        mocRegistry.SetValue("NewsTkan", Argument.booNewsTkan)
        mocRegistry.SetValue("NewsTsin", Argument.booNewsTsin)
        mocRegistry.SetValue("NewsThor", Argument.booNewsThor)
        mocRegistry.SetValue("NewsTtok", Argument.booNewsTtok)
        mocRegistry.SetValue("NewsTkin", Argument.booNewsTkin)
        mocRegistry.SetValue("NewsTchu", Argument.booNewsTchu)
        mocRegistry.SetValue("NewsTsik", Argument.booNewsTsik)
        mocRegistry.SetValue("NewsTkyu", Argument.booNewsTkyu)
        mocRegistry.SetValue("NewsToki", Argument.booNewsToki)

        ' Long values are not Int32, so SetValue stores them as text rather than as DWORD numbers.
        mocRegistry.SetValue("Speed1", Argument.lngSpeed1)
        mocRegistry.SetValue("Speed2", Argument.lngSpeed2)
        mocRegistry.SetValue("Term", Argument.lngTerm)

        mocRegistry.Close()

        Return True

    End Function

#End Region

#Region " 設定内容復元構造体 "

    ''' <summary>
    ''' Settings returned by M_RegistryRead; the fields match TypeM_RegistryWrite, plus booStatus.
    ''' </summary>
    Public Structure TypeM_RegistryRead

        Dim booStatus As Boolean

        '銘柄コード(配列) 
        Public strFinanceCode1 As ArrayList
        Public strFinanceCode2 As ArrayList

        '基本情報フラグ 
        Public booTorihikiNe As Boolean
        Public booZenHi As Boolean
        Public booZenOwari As Boolean
        Public booDekidaka As Boolean
        Public booJikaSougaku As Boolean
        Public booHajimeNe As Boolean
        Public booTakaNe As Boolean
        Public booYasuNe As Boolean
        Public booUriKehai As Boolean
        Public booKaiKehai As Boolean
        Public booHakkzumi As Boolean
        Public booHaitouR As Boolean
        Public booOneKabuHaito As Boolean
        Public booKabukaSyuekiR As Boolean
        Public booOneKabuRieki As Boolean
        Public booJyunSisanBaiR As Boolean
        Public booOneKabuKabunusi As Boolean
        Public booKabunusiSihonHiR As Boolean
        Public booKabunusiShihonRiekiR As Boolean
        Public booSouSisanRiekiR As Boolean
        Public booTyouseiOneKabueki As Boolean
        Public booKessan As Boolean
        Public booTangenKabu As Boolean

        'ニュース・フラグ
        Public booNewsPdom As Boolean
        Public booNewsPcint As Boolean
        Public booNewsPbus As Boolean
        Public booNewsPent As Boolean
        Public booNewsPspo As Boolean
        Public booNewsPsci As Boolean
        Public booNewsPloc As Boolean

        Public booNewsTpol As Boolean
        Public booNewsTsoci As Boolean
        Public booNewsTpeo As Boolean
        Public booNewsTint As Boolean
        Public booNewsTcn As Boolean
        Public booNewsTkr As Boolean
        Public booNewsTbusall As Boolean
        Public booNewsTbrf As Boolean
        Public booNewsTbiz As Boolean
        Public booNewsTind As Boolean
        Public booNewsTent As Boolean
        Public booNewsTspo As Boolean
        Public booNewsTsci As Boolean
        Public booNewsThok As Boolean
        Public booNewsTtoh As Boolean
        Public booNewsTkan As Boolean
        Public booNewsTsin As Boolean
        Public booNewsThor As Boolean
        Public booNewsTtok As Boolean
        Public booNewsTkin As Boolean
        Public booNewsTchu As Boolean
        Public booNewsTsik As Boolean
        Public booNewsTkyu As Boolean
        Public booNewsToki As Boolean

        Public lngSpeed1 As Long
        Public lngSpeed2 As Long
        Public lngTerm As Long

    End Structure

#End Region

#Region " 設定内容復元メソッド "

    ''' <summary>
    ''' Reads back everything M_RegistryWrite stores, supplying a default for each missing value, so
    ''' a first run yields a usable set of settings. The defaults turn on TorihikiNe, ZenHi, TakaNe,
    ''' YasuNe, NewsPbus and NewsTbusall and leave every other flag off.
    ''' </summary>
    Public Function M_RegistryRead() As TypeM_RegistryRead

        Dim mocRegistry As Microsoft.Win32.RegistryKey
        Dim mstrFinanceCode1() As String
        Dim mstrFinanceCode2() As String
        Dim mtypRegistry As New TypeM_RegistryRead
        Dim i As Long

        mocRegistry = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Telroro\Yahoomberg")

        'レジストリが存在しない場合
        If mocRegistry Is Nothing Then

            With M_RegistryRead
                .booStatus = False
            End With

            Return mtypRegistry

        Else

            ' Both lists are created before splitting, so strFinanceCode2 is an empty list, not
            ' Nothing, when no second list is stored.
            mtypRegistry.strFinanceCode1 = New ArrayList
            mtypRegistry.strFinanceCode2 = New ArrayList

            ' Split on an empty string yields one empty element, so a missing or empty value shows
            ' up as element 0 being empty: "A,B" yields two entries, while "" yields one empty
            ' entry.
            mstrFinanceCode1 = Split(mocRegistry.GetValue("FinanceCode1", ""), ",")
            mstrFinanceCode2 = Split(mocRegistry.GetValue("FinanceCode2", ""), ",")

            If mstrFinanceCode1.Length = 0 Or mstrFinanceCode1(0) = "" Then
                ' With no first list stored, it falls back to a single default code, so the first
                ' list is never empty after a read.
                mtypRegistry.strFinanceCode1.Add("4689.t")
            Else
                For i = 0 To mstrFinanceCode1.Length - 1
                    mtypRegistry.strFinanceCode1.Add(mstrFinanceCode1(i))
                Next
            End If

            ' The empty Then branch leaves strFinanceCode2 empty; only a stored value that is not
            ' empty fills it.
            If mstrFinanceCode2.Length = 0 Or mstrFinanceCode2(0) = "" Then
            Else
                For i = 0 To mstrFinanceCode2.Length - 1
                    mtypRegistry.strFinanceCode2.Add(mstrFinanceCode2(i))
                Next
            End If

            ' The stored text "True" or "False" is converted to Boolean implicitly; the second
            ' argument is used only when the name has never been written.
            mtypRegistry.booTorihikiNe = mocRegistry.GetValue("TorihikiNe", True)

            mtypRegistry.booZenHi = mocRegistry.GetValue("ZenHi", True)
            mtypRegistry.booZenOwari = mocRegistry.GetValue("ZenOwari", False)
            mtypRegistry.booDekidaka = mocRegistry.GetValue("Dekidaka", False)
            mtypRegistry.booJikaSougaku = mocRegistry.GetValue("JikaSougaku", False)
            mtypRegistry.booHajimeNe = mocRegistry.GetValue("HajimeNe", False)
            mtypRegistry.booTakaNe = mocRegistry.GetValue("TakaNe", True)
            mtypRegistry.booYasuNe = mocRegistry.GetValue("YasuNe", True)
            mtypRegistry.booUriKehai = mocRegistry.GetValue("UriKehai", False)
            mtypRegistry.booKaiKehai = mocRegistry.GetValue("KaiKehai", False)
            mtypRegistry.booHakkzumi = mocRegistry.GetValue("Hakkzumi", False)
            mtypRegistry.booHaitouR = mocRegistry.GetValue("HaitouR", False)
            mtypRegistry.booOneKabuHaito = mocRegistry.GetValue("OneKabuHaito", False)
            mtypRegistry.booKabukaSyuekiR = mocRegistry.GetValue("KabukaSyuekiR", False)
            mtypRegistry.booOneKabuRieki = mocRegistry.GetValue("OneKabuRieki", False)
            mtypRegistry.booJyunSisanBaiR = mocRegistry.GetValue("JyunSisanBaiR", False)
            mtypRegistry.booOneKabuKabunusi = mocRegistry.GetValue("OneKabuKabunusi", False)
            mtypRegistry.booKabunusiSihonHiR = mocRegistry.GetValue("KabunusiSihonHiR", False)
            mtypRegistry.booKabunusiShihonRiekiR = mocRegistry.GetValue("KabunusiShihonRiekiR", False)
            mtypRegistry.booSouSisanRiekiR = mocRegistry.GetValue("SouSisanRiekiR", False)
            mtypRegistry.booTyouseiOneKabueki = mocRegistry.GetValue("TyouseiOneKabueki", False)
            mtypRegistry.booKessan = mocRegistry.GetValue("Kessan", False)
            mtypRegistry.booTangenKabu = mocRegistry.GetValue("TangenKabu", False)


            mtypRegistry.booNewsPdom = mocRegistry.GetValue("NewsPdom", False)
            mtypRegistry.booNewsPcint = mocRegistry.GetValue("NewsPcint", False)
            mtypRegistry.booNewsPbus = mocRegistry.GetValue("NewsPbus", True)
            mtypRegistry.booNewsPent = mocRegistry.GetValue("NewsPent", False)
            mtypRegistry.booNewsPspo = mocRegistry.GetValue("NewsPspo", False)
            mtypRegistry.booNewsPsci = mocRegistry.GetValue("NewsPsci", False)
            mtypRegistry.booNewsPloc = mocRegistry.GetValue("NewsPloc", False)


            mtypRegistry.booNewsTpol = mocRegistry.GetValue("NewsTpol", False)
            mtypRegistry.booNewsTsoci = mocRegistry.GetValue("NewsTsoci", False)
            mtypRegistry.booNewsTpeo = mocRegistry.GetValue("NewsTpeo", False)
            mtypRegistry.booNewsTint = mocRegistry.GetValue("NewsTint", False)
            mtypRegistry.booNewsTcn = mocRegistry.GetValue("NewsTcn", False)
            mtypRegistry.booNewsTkr = mocRegistry.GetValue("NewsTkr", False)
            mtypRegistry.booNewsTbusall = mocRegistry.GetValue("NewsTbusall", True)
            mtypRegistry.booNewsTbrf = mocRegistry.GetValue("NewsTbrf", False)
            mtypRegistry.booNewsTbiz = mocRegistry.GetValue("NewsTbiz", False)
            mtypRegistry.booNewsTind = mocRegistry.GetValue("NewsTind", False)
            mtypRegistry.booNewsTent = mocRegistry.GetValue("NewsTent", False)
            mtypRegistry.booNewsTspo = mocRegistry.GetValue("NewsTspo", False)
            mtypRegistry.booNewsTsci = mocRegistry.GetValue("NewsTsci", False)
            mtypRegistry.booNewsThok = mocRegistry.GetValue("NewsThok", False)
            mtypRegistry.booNewsTtoh = mocRegistry.GetValue("NewsTtoh", False)
            mtypRegistry.booNewsTkan = mocRegistry.GetValue("NewsTkan", False)
            mtypRegistry.booNewsTsin = mocRegistry.GetValue("NewsTsin", False)
            mtypRegistry.booNewsThor = mocRegistry.GetValue("NewsThor", False)
            mtypRegistry.booNewsTtok = mocRegistry.GetValue("NewsTtok", False)
            mtypRegistry.booNewsTkin = mocRegistry.GetValue("NewsTkin", False)
            mtypRegistry.booNewsTchu = mocRegistry.GetValue("NewsTchu", False)
            mtypRegistry.booNewsTsik = mocRegistry.GetValue("NewsTsik", False)
            mtypRegistry.booNewsTkyu = mocRegistry.GetValue("NewsTkyu", False)
            mtypRegistry.booNewsToki = mocRegistry.GetValue("NewsToki", False)

            ' Defaults of 10, 5 and 90 apply when the values are missing; stored text is converted
            ' back to Long implicitly.
            mtypRegistry.lngSpeed1 = mocRegistry.GetValue("Speed1", 10)
            mtypRegistry.lngSpeed2 = mocRegistry.GetValue("Speed2", 5)
            mtypRegistry.lngTerm = mocRegistry.GetValue("Term", 90)

            mtypRegistry.booStatus = True

            mocRegistry.Close()

            Return mtypRegistry

        End If

    End Function

#End Region


#Region " 基本情報取得メソッド"

    ''' <summary>
    ''' Display-ready form of one basis report: every field is text that has already been formatted,
    ''' with "---" wherever a formatter found a non-numeric value. When booStatus is False the other
    ''' fields are Nothing.
    ''' </summary>
    Public Structure TypeM_FinanceBasisReport

        Public booStatus As Boolean
        Public strFinanceName As String
        Public strTorihikiNe As String
        Public strZenFugou As String
        Public strZenHiNe As String
        Public strZenHiR As String
        Public strZenOwari As String
        Public strDekidaka As String
        Public strJikaSougaku As String
        Public strHajimeNe As String
        Public strTakaNe As String
        Public strYasuNe As String
        Public strUriKehai As String
        Public strKaiKehai As String
        Public strHakkzumi As String
        Public strHaitouR As String
        Public strOneKabuHaito As String
        Public strKabukaSyuekiR As String
        Public strOneKabuRieki As String
        Public strJyunSisanBaiR As String
        Public strOneKabuKabunusi As String
        Public strKabunusiSihonHiR As String
        Public strKabunusiShihonRiekiR As String
        Public strSouSisanRiekiR As String
        Public strTyouseiOneKabueki As String
        Public strKessan As String
        Public strTangenKabu As String

    End Structure

    '*************************************************
    ' 基本情報取得メソッド(Unit)
    '-------------------------------------------------

    Public Function M_BasisReportGet(ByVal FinanceCode As String) As TypeM_FinanceBasisReport

        ' Fetches one code's basis report and converts each value for display. The signed change
        ' is split in two: strZenFugou holds "+", "-", "unch" or "---", while strZenHiNe and
        ' strZenHiR hold only the magnitude. Here both TorihikiNe and the change are shown as
        ' whole numbers, so a ZenHiNe of -1234.6 gives strZenFugou "-" and strZenHiNe "1,235".
        Dim Ent As New FinanceFrameworkNet.BasisReport
        Dim mtypResult As New TypeM_FinanceBasisReport

        Ent.TimeOut = 3
        Ent.FinanceCode = FinanceCode
        Ent.ReportGet()

        '存在すればTrue
        If Ent.ResultStatus = True Then

        Else

            ' On failure the method returns before filling anything, leaving every string Nothing.
            mtypResult.booStatus = False
            Return mtypResult

        End If

        ' FinanceName is copied as it comes, without going through a formatter, so it is never
        ' replaced by "---".
        mtypResult.strFinanceName = Ent.FinanceName

        '東証終値 
        mtypResult.strTorihikiNe = mFncDecToString(Ent.TorihikiNe)

        '前日比------------------------------------
        '前日比符号(+,-,unch) 
        mtypResult.strZenFugou = mFncFugou(Ent.ZenHiNe)

        '前日比 
        mtypResult.strZenHiNe = mFncDec3ToString(Ent.ZenHiNe)

        '前日比％ 
        mtypResult.strZenHiR = mFncDec4ToString(Ent.ZenHiR)
        '------------------------------------------

        '終値 
        mtypResult.strZenOwari = mFncDecToString(Ent.ZenOwari)

        '出来高 
        mtypResult.strDekidaka = mFncDecToString(Ent.Dekidaka)

        '時価総額 
        mtypResult.strJikaSougaku = mFncDecToString(Ent.JikaSougaku)

        '始値(円) 
        mtypResult.strHajimeNe = mFncDecToString(Ent.HajimeNe)

        '高値(円) 
        mtypResult.strTakaNe = mFncDecToString(Ent.TakaNe)

        '安値(円) 
        mtypResult.strYasuNe = mFncDecToString(Ent.YasuNe)

        '売気配 
        mtypResult.strUriKehai = mFncDecToString(Ent.UriKehai)

        '買気配 
        mtypResult.strKaiKehai = mFncDecToString(Ent.KaiKehai)

        '発行済み株数 
        mtypResult.strHakkzumi = mFncDecToString(Ent.Hakkzumi)

        ' HaitouR and the ratio and per-share fields below keep their sign and two decimals, so
        ' -0.456 becomes "-0.46".
        mtypResult.strHaitouR = mFncDec2ToString(Ent.HaitouR)

        '１株配当 
        mtypResult.strOneKabuHaito = mFncDec2ToString(Ent.OneKabuHaito)

        '株価収益率 
        mtypResult.strKabukaSyuekiR = mFncDec2ToString(Ent.KabukaSyuekiR)

        '１株利益 
        mtypResult.strOneKabuRieki = mFncDec2ToString(Ent.OneKabuRieki)

        '純資産倍率 
        mtypResult.strJyunSisanBaiR = mFncDec2ToString(Ent.JyunSisanBaiR)

        '１株株主資本 
        mtypResult.strOneKabuKabunusi = mFncDec2ToString(Ent.OneKabuKabunusi)

        '株主資本比率 
        mtypResult.strKabunusiSihonHiR = mFncDec2ToString(Ent.KabunusiSihonHiR)

        '株主資本利益率 
        mtypResult.strKabunusiShihonRiekiR = mFncDec2ToString(Ent.KabunusiShihonRiekiR)

        '総資産利益率 
        mtypResult.strSouSisanRiekiR = mFncDec2ToString(Ent.SouSisanRiekiR)

        '調整１株益 
        mtypResult.strTyouseiOneKabueki = mFncDec2ToString(Ent.TyouseiOneKabueki)


        '決算(YYMM) 
        If Ent.Kessan = "---" Then

            mtypResult.strKessan = Ent.Kessan

        Else

            ' Any Kessan text other than "---" must be a date that CDate can parse under the
            ' current culture, otherwise the conversion throws and no result is returned. The
            ' output keeps only year and month, in the pattern yyyy年MM月.
            mtypResult.strKessan = Format(CDate(Ent.Kessan), "yyyy年MM月")

        End If

        '単元株 
        mtypResult.strTangenKabu = mFncDecToString(Ent.TangenKabu)

        ' Set last, so True means every conversion, including the Kessan date parse, has
        ' succeeded.
        mtypResult.booStatus = True
        Return mtypResult

    End Function

    '-------------------------------------------------

    Public Function M_BasisReportGet2(ByVal FinanceCode As String) As TypeM_FinanceBasisReport

        ' Same steps as M_BasisReportGet except that TorihikiNe and strZenHiNe get two decimals: a
        ' ZenHiNe of -1234.6 gives strZenFugou "-" and strZenHiNe "1,234.60", where
        ' M_BasisReportGet gives "1,235".
        Dim Ent As New FinanceFrameworkNet.BasisReport
        Dim mtypResult As New TypeM_FinanceBasisReport

        Ent.TimeOut = 3
        Ent.FinanceCode = FinanceCode
        Ent.ReportGet()

        '存在すればTrue
        If Ent.ResultStatus = True Then

        Else

            mtypResult.booStatus = False
            Return mtypResult

        End If

        mtypResult.strFinanceName = Ent.FinanceName

        '東証終値 
        mtypResult.strTorihikiNe = mFncDec2ToString(Ent.TorihikiNe)

        '前日比------------------------------------
        '前日比符号(+,-,unch) 
        mtypResult.strZenFugou = mFncFugou(Ent.ZenHiNe)

        '前日比 
        mtypResult.strZenHiNe = mFncDec4ToString(Ent.ZenHiNe)

        '前日比％ 
        mtypResult.strZenHiR = mFncDec4ToString(Ent.ZenHiR)
        '------------------------------------------

        '終値 
        mtypResult.strZenOwari = mFncDecToString(Ent.ZenOwari)

        '出来高 
        mtypResult.strDekidaka = mFncDecToString(Ent.Dekidaka)

        '時価総額 
        mtypResult.strJikaSougaku = mFncDecToString(Ent.JikaSougaku)

        '始値(円) 
        mtypResult.strHajimeNe = mFncDecToString(Ent.HajimeNe)

        '高値(円) 
        mtypResult.strTakaNe = mFncDecToString(Ent.TakaNe)

        '安値(円) 
        mtypResult.strYasuNe = mFncDecToString(Ent.YasuNe)

        '売気配 
        mtypResult.strUriKehai = mFncDecToString(Ent.UriKehai)

        '買気配 
        mtypResult.strKaiKehai = mFncDecToString(Ent.KaiKehai)

        '発行済み株数 
        mtypResult.strHakkzumi = mFncDecToString(Ent.Hakkzumi)

        mtypResult.strHaitouR = mFncDec2ToString(Ent.HaitouR)

        '１株配当 
        mtypResult.strOneKabuHaito = mFncDec2ToString(Ent.OneKabuHaito)

        '株価収益率 
        mtypResult.strKabukaSyuekiR = mFncDec2ToString(Ent.KabukaSyuekiR)

        '１株利益 
        mtypResult.strOneKabuRieki = mFncDec2ToString(Ent.OneKabuRieki)

        '純資産倍率 
        mtypResult.strJyunSisanBaiR = mFncDec2ToString(Ent.JyunSisanBaiR)

        '１株株主資本 
        mtypResult.strOneKabuKabunusi = mFncDec2ToString(Ent.OneKabuKabunusi)

        '株主資本比率 
        mtypResult.strKabunusiSihonHiR = mFncDec2ToString(Ent.KabunusiSihonHiR)

        '株主資本利益率 
        mtypResult.strKabunusiShihonRiekiR = mFncDec2ToString(Ent.KabunusiShihonRiekiR)

        '総資産利益率 
        mtypResult.strSouSisanRiekiR = mFncDec2ToString(Ent.SouSisanRiekiR)

        '調整１株益 
        mtypResult.strTyouseiOneKabueki = mFncDec2ToString(Ent.TyouseiOneKabueki)


        '決算(YYMM) 
        If Ent.Kessan = "---" Then

            mtypResult.strKessan = Ent.Kessan

        Else

            ' Same rule as M_BasisReportGet: anything but "---" must parse with CDate, or the call
            ' throws.
            mtypResult.strKessan = Format(CDate(Ent.Kessan), "yyyy年MM月")

        End If

        '単元株 
        mtypResult.strTangenKabu = mFncDecToString(Ent.TangenKabu)

        mtypResult.booStatus = True
        Return mtypResult

    End Function

    '*************************************************
    ' 符号取得メソッド(Funcction)
    '-------------------------------------------------
    Private Function mFncFugou(ByVal freameworkObject) As String

        ' The parameter has no type, so it arrives as Object and the comparisons below are
        ' late-bound. Zero gives "unch", and anything IsNumeric rejects, including Nothing, gives
        ' "---". Only the sign is returned, which pairs with mFncDec4ToString and mFncDec3ToString
        ' dropping it.
        If IsNumeric(freameworkObject) = True Then

            If freameworkObject > 0 Then

                mFncFugou = "+"

            ElseIf freameworkObject < 0 Then

                mFncFugou = "-"

            Else

                mFncFugou = "unch"

            End If

        Else
            mFncFugou = "---"
        End If


    End Function

    '*************************************************
    ' 文字変換メソッド(Funcction)
    '-------------------------------------------------
    Private Function mFncDec4ToString(ByVal freameworkObject) As String

        ' Formats the absolute value with two decimals and thousands separators, so -1234.567
        ' gives "1,234.57"; mFncFugou reports the sign separately.
        If IsNumeric(freameworkObject) = True Then

            '#,##0.00
            mFncDec4ToString = Format(Math.Abs(freameworkObject), "#,##0.00")

        Else

            mFncDec4ToString = "---"

        End If

    End Function

    ''' <summary>
    ''' Whole-number version of mFncDec4ToString: -1234.6 gives "1,235", again without a sign.
    ''' </summary>
    Private Function mFncDec3ToString(ByVal freameworkObject) As String

        If IsNumeric(freameworkObject) = True Then

            '#,##0
            mFncDec3ToString = Format(Math.Abs(freameworkObject), "#,##0")

        Else

            mFncDec3ToString = "---"

        End If

    End Function

    ''' <summary>
    ''' Converts with CDec, so the sign stays: -1234.567 gives "-1,234.57". Used for the ratio and
    ''' per-share fields and for TorihikiNe in M_BasisReportGet2.
    ''' </summary>
    Private Function mFncDec2ToString(ByVal freameworkObject) As String

        If IsNumeric(freameworkObject) = True Then

            '#,##0.00
            mFncDec2ToString = Format(CDec(freameworkObject), "#,##0.00")

        Else

            mFncDec2ToString = "---"

        End If

    End Function

    ''' <summary>
    ''' Signed whole-number format with thousands separators: 1234567 gives "1,234,567", and any
    ''' fraction is rounded off by the format.
    ''' </summary>
    Private Function mFncDecToString(ByVal freameworkObject) As String

        If IsNumeric(freameworkObject) = True Then

            '#,##0
            mFncDecToString = Format(CDec(freameworkObject), "#,##0")

        Else

            mFncDecToString = "---"

        End If

    End Function

#End Region


End Module
