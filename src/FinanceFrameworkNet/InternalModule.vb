''' <summary>
''' Builds the request URLs for the news, quote, time-series and search pages and checks the code
''' format. It also supplies versions of InStr and Timer that the scraping loops in this project
''' call in place of the standard ones.
''' </summary>
Module InternalModule
    'ニュースのURL
    Public Function gstrFncNewsURL(ByVal NewsType As String, ByVal NewsClass As String, ByVal NewsDate As Date, ByVal Page As Integer) As String
        If NewsType = "" Then
            ' Without a NewsType the ty parameter is left out; the date goes in as yyyyMMdd.
            Return "http://headlines.yahoo.co.jp/hl?c=" & NewsClass & _
            "&t=l&d=" & Format(NewsDate, "yyyyMMdd") & "&p=" & CStr(Page)
        Else
            Return "http://headlines.yahoo.co.jp/hl?c=" & NewsClass & "&ty=" & NewsType & _
                    "&t=l&d=" & Format(NewsDate, "yyyyMMdd") & "&p=" & CStr(Page)
        End If

    End Function

    '基本情報の基本URL取得
    Public Function gstrFncBasisURL(ByVal Code As String) As String
        gstrFncBasisURL = "http://quote.yahoo.co.jp/q?s=" + Trim(Code) & "&d=t"
    End Function

    '時系列の基本URL取得
    Public Function gstrFncTimeURL(ByVal Code As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal Unit As String, ByVal Line As Integer) As String
        ' Month and day are not padded: month 3 gives a=3, not a=03.
        gstrFncTimeURL = "http://table.yahoo.co.jp/t?c=" & CStr(Year(FromDate)) & "&a=" & CStr(Month(FromDate)) & "&b=" & CStr(Day(FromDate)) & _
                "&f=" & CStr(Year(ToDate)) & "&d=" & CStr(Month(ToDate)) & "&e=" & CStr(Day(ToDate)) & _
                "&g=" & Unit & "&s=" & Code & "&y=" & CStr(Line) & "&z=" & Code
    End Function

    '検索のURL取得
    Public Function gstrFncSearchURL(ByVal strSearchStr As String) As String
        ' The search text is percent-encoded from its EUC-JP bytes, with spaces becoming +.
        gstrFncSearchURL = "http://quote.yahoo.co.jp/q?s=" & mstrFncEncodeURLEUC(strSearchStr) & "&d=v1&k=c3&h=on&z=m"
    End Function

    'EUC-JPでのURLエンコード
    Private Function mstrFncEncodeURLEUC(ByRef strSource As String) As String
        Dim objEncode As System.Text.Encoding

        objEncode = System.Text.Encoding.GetEncoding("euc-jp")
        Return Web.HttpUtility.UrlEncode(strSource, objEncode)
    End Function

    'コードのチェック
    Public Function gbooFncCheckFinanceCode(ByVal Code As String) As Boolean
        ' Nothing and the empty string both compare equal to Nothing here, so both return False.
        ' Otherwise a dot is required: 1234 fails and 1234.t passes.
        If Code = Nothing Then
            Return False
        End If
        If InStr(Code, ".") = 0 Then
            Return False
        End If
        Return True
    End Function

    'Long の開始位置を受ける InStr (Strings.InStr へ渡す)
    '前の検索が見つけなかった開始位置 0 からは、何も見つからない (0)
    Public Function InStr(ByVal Start As Long, ByVal String1 As String, ByVal String2 As String) As Integer
        ' Strings.InStr throws for a start below 1, so a chained search after a miss returns 0
        ' here instead. A start above Integer.MaxValue overflows in CInt.
        If Start < 1 Then
            Return 0
        End If
        Return Strings.InStr(CInt(Start), String1, String2)
    End Function

    'このモジュールの InStr が隠す二引数の形
    Public Function InStr(ByVal String1 As String, ByVal String2 As String) As Integer
        Return Strings.InStr(String1, String2)
    End Function

    '午前0時で0に戻らない Timer (このモジュールが初めて使われてからの秒数)。待ち時間の期限に使う
    Private ReadOnly mobjTimer As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Public Function Timer() As Double
        Return mobjTimer.Elapsed.TotalSeconds
    End Function

End Module
