' Collects news headlines or photo entries for a date and category from the news site into three
' ArrayLists. NewsGet clears the lists, then loads listing pages 0 through 9 in turn and stops at
' the first page that does not complete before its deadline. On each page it filters the links by
' a dated prefix. For an empty NewsType it records each matching link and its text. For type p it
' calls PhotoDetailsGet on each matching link, which loads the detail page and adds entries to all
' three lists. MaxPageGet, NewsTextGet1 and NewsTextGet2 cut values out of raw page HTML between
' fixed markers.
Imports mshtml
Imports FinanceFrameworkNet.Constant

''' <summary>
''' ニュースの検索・参照
''' </summary>
''' <remarks></remarks>
Public Class News

    'データ取得の成否
    Private mbooResultStatus As Boolean

    'タイムアウト秒数
    Private msinTimeOut As Single

    '写真のリンク
    Private marrPhotoLink As New ArrayList

    'ニュース本文
    Private marrNewsText As New ArrayList

    '詳細のリンク
    Private marrDetailsLink As New ArrayList

    '写真のリンク　読み込み
    ReadOnly Property PhotoLink() As ArrayList
        Get
            ' Returns the live list rather than a copy, so a reference held by a caller is cleared
            ' and refilled by the next NewsGet.
            PhotoLink = marrPhotoLink
        End Get
    End Property

    'ニュース本文　読み込み
    ReadOnly Property NewsText() As ArrayList
        Get
            ' Index-aligned with DetailsLink in both modes. PhotoLink lines up with them only for
            ' type p, since the empty-type path adds no photos.
            NewsText = marrNewsText
        End Get
    End Property

    '詳細のリンク　読み込み
    ReadOnly Property DetailsLink() As ArrayList
        Get
            DetailsLink = marrDetailsLink
        End Get
    End Property

    'データ取得の成否　読み込み
    ReadOnly Property ResultStatus() As Boolean
        Get
            ResultStatus = mbooResultStatus
        End Get
    End Property

    'タイムアウト秒数
    Property TimeOut() As Double
        Get
            TimeOut = msinTimeOut
        End Get
        Set(ByVal Value As Double)
            ' Stored as a Single. 0 selects READY_TIME, and a negative value makes every page time
            ' out immediately.
            msinTimeOut = Value
        End Set
    End Property

    'ニュース取得
    Public Sub NewsGet(ByVal NewsType As String, ByVal NewsClass As String, ByVal NewsDate As Date)
        Dim booComplete As Boolean
        ' The deadline is in Timer seconds, held as a Single.
        Dim dblTimer As Single
        Dim objHTMLDoc As New HTMLDocument
        Dim objDoc As IHTMLDocument2 = objHTMLDoc
        Dim objDoc4 As IHTMLDocument4 = objHTMLDoc
        Dim objResult As IHTMLDocument2
        Dim lngi As Integer
        Dim lngIndex As Integer
        Dim lngMaxPage As Integer
        Dim strAllLink As Object
        Dim strNameLink As String

        objDoc.write("<html></html>")
        objDoc.close()

        'ドキュメント初期化
        mbooResultStatus = False
        ' Cleared before fetching, so a timeout on page 0 leaves empty lists and ResultStatus
        ' False, while a later timeout keeps what earlier pages added.
        marrDetailsLink.Clear()
        marrNewsText.Clear()
        marrPhotoLink.Clear()

        Try
            'リンクを得る　ページごと
            lngMaxPage = 9

            For lngi = 0 To lngMaxPage

                '指定されたURLより通信し、HTMLドキュメントを取得する
                objResult = objDoc4.createDocumentFromUrl(gstrFncNewsURL(NewsType, NewsClass, NewsDate, lngi), vbNullString)

                '通信が完了するまで待つ　
                booComplete = False
                ' Each page gets a fresh deadline on the module Timer: TimeOut 0 at Timer 42.0
                ' gives 52.0.
                If msinTimeOut = 0 Then
                    dblTimer = Timer + READY_TIME
                Else
                    dblTimer = CSng(Timer + msinTimeOut)
                End If
                Do Until dblTimer < Timer
                    System.Windows.Forms.Application.DoEvents()
                    If objResult.readyState = "complete" Then
                        booComplete = True
                        Exit Do
                    Else
                        System.Threading.Thread.Sleep(100)
                    End If
                Loop

                '通信が完了しない場合
                If booComplete = False Then
                    ' A page that never completes ends the paging but keeps the entries and
                    ' ResultStatus from earlier pages.
                    Exit For
                End If

                ' If the max-page text is not a number, CInt throws, and the Catch turns this into
                ' a full failure with all lists cleared.
                If lngi = 0 Then
                    '最大ページ数取得
                    lngMaxPage = MaxPageGet(CStr(CType(objResult, Object).documentElement.outerHTML))
                End If

                ' In either mode, only links whose href starts with this dated prefix are
                ' considered.
                strNameLink = "http://headlines.yahoo.co.jp/hl?a=" & Format(NewsDate, "yyyyMMdd")

                strAllLink = objResult.links()
                For lngIndex = 0 To strAllLink.length - 1
                    ' A NewsType other than empty or p matches nothing, so the lists stay empty
                    ' and ResultStatus stays False.
                    Select Case NewsType
                        Case ""
                            If (CStr(strAllLink(lngIndex).href).StartsWith(strNameLink) And CStr(strAllLink(lngIndex).href).EndsWith(NewsClass)) Then
                                marrDetailsLink.Add(strAllLink(lngIndex).href)
                                marrNewsText.Add(strAllLink(lngIndex).innerText)
                                mbooResultStatus = True
                            End If
                        Case "p"
                            ' Links without inner text are skipped; each remaining link costs a
                            ' separate page load with its own deadline.
                            If CStr(strAllLink(lngIndex).href).StartsWith(strNameLink) And IsNothing(strAllLink(lngIndex).innerText) = False Then
                                ' ResultStatus turns True on the first photo found and
                                ' stays True for type "p".
                                Call PhotoDetailsGet(strAllLink(lngIndex).href, NewsDate)
                            End If
                    End Select
                Next
            Next lngi

            '解放
            objDoc4 = Nothing
            objResult = Nothing

        Catch err As Exception
            '取得失敗時
            mbooResultStatus = False
            ' An error anywhere in the paging, such as a late-bound member missing on a link,
            ' discards everything gathered so far, including earlier pages.
            marrDetailsLink.Clear()
            marrNewsText.Clear()
            marrPhotoLink.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Loads one detail page and appends one entry per image whose href starts with the dated photo
    ''' prefix. Each entry is the image src, this page's URL, and its headline joined to its SMALL
    ''' text, so several matching images give several entries that share the same URL and text.
    ''' </summary>
    Private Sub PhotoDetailsGet(ByVal DetailsURL As String, ByVal NewsDate As Date)
        Dim booComplete As Boolean
        Dim dblTimer As Single
        Dim objHTMLDoc As New HTMLDocument
        Dim objDoc As IHTMLDocument2 = objHTMLDoc
        Dim objDoc4 As IHTMLDocument4 = objHTMLDoc
        Dim objResult As IHTMLDocument2
        Dim strAllLink As Object
        Dim strHTML1 As String
        Dim strNameLink As String
        Dim lngi As Integer
        Dim lngCount As Integer

        objDoc.write("<html></html>")
        objDoc.close()

        'ドキュメント初期化
        lngCount = marrPhotoLink.Count

        ' A failure in here drops only the entries this page added, and keeps those from earlier
        ' detail pages.
        Try
            '指定されたURLより通信し、HTMLドキュメントを取得する
            objResult = objDoc4.createDocumentFromUrl(DetailsURL, vbNullString)

            '通信が完了するまで待つ　
            If msinTimeOut = 0 Then
                dblTimer = Timer + READY_TIME
            Else
                dblTimer = CSng(Timer + msinTimeOut)
            End If
            Do Until dblTimer < Timer
                System.Windows.Forms.Application.DoEvents()
                If objResult.readyState = "complete" Then
                    booComplete = True
                    Exit Do
                Else
                    System.Threading.Thread.Sleep(100)
                End If
            Loop

            '通信が完了しない場合
            If booComplete = False Then
                ' On timeout nothing is added and ResultStatus keeps its value.
                objDoc4 = Nothing
                objResult = Nothing
                Exit Sub
            End If

            '全文取得
            strHTML1 = CStr(CType(objResult, Object).documentElement.outerHTML)

            '写真のリンク
            strNameLink = "http://ca.c.yimg.jp/news/" & Format(NewsDate, "yyyyMMdd")
            strAllLink = objResult.images()
            For lngi = 0 To strAllLink.length - 1
                If (CStr(strAllLink(lngi).href).StartsWith(strNameLink)) Then
                    marrPhotoLink.Add(strAllLink(lngi).src)
                    marrDetailsLink.Add(DetailsURL)
                    ' Both helpers return an empty string when their markers are missing, so the
                    ' text can be just " - ". Both pieces are recomputed for each matching image.
                    marrNewsText.Add(NewsTextGet1(strHTML1) + " - " + NewsTextGet2(strHTML1))
                    mbooResultStatus = True
                End If
            Next lngi

        Catch err As Exception
            '取得失敗時
            marrDetailsLink.RemoveRange(lngCount, marrDetailsLink.Count - lngCount)
            ' In type p only this method adds to the lists, so all three have equal counts and the
            ' same lngCount trims each of them.
            marrNewsText.RemoveRange(lngCount, marrNewsText.Count - lngCount)
            marrPhotoLink.RemoveRange(lngCount, marrPhotoLink.Count - lngCount)
            mbooResultStatus = (lngCount > 0)
        End Try
    End Sub

    '最大ページ数の抽出
    Private Function MaxPageGet(ByVal bufHTML As String) As Integer
        Const MAXPAGE_STARTHTML As String = "<SMALL>1/"
        Const MAXPAGE_ENDHTML As String = "ページを表示"
        Dim lngStart As Long
        Dim lngEnd As Long

        ' Reads the number between <SMALL>1/ and ページを表示 that follows the right-aligned cell. For
        ' <SMALL>1/12ページを表示 the length is end - start - 9 = 2, giving 12. A missing marker returns
        ' 0, and non-numeric text makes CInt throw.
        lngStart = InStr(1, bufHTML, "<TD noWrap align=right width=")

        '最大ページ数を求める
        If lngStart = 0 Then
            '該当するものがないなら0
            Return 0
        End If
        lngStart = InStr(lngStart, bufHTML, MAXPAGE_STARTHTML)
        If lngStart = 0 Then
            '該当するものがないなら0
            Return 0
        End If
        lngEnd = InStr(lngStart, bufHTML, MAXPAGE_ENDHTML)
        If lngStart = 0 Or lngEnd = 0 Then
            'いち文字でも取得できないなら0
            MaxPageGet = 0
        Else
            MaxPageGet = CInt(Mid(bufHTML, lngStart + Len(MAXPAGE_STARTHTML), lngEnd - lngStart - Len(MAXPAGE_STARTHTML)))
        End If
    End Function

    'ニュース本文の抽出
    Private Function NewsTextGet1(ByVal bufHTML As String) As String
        Const Part1Start As String = "<H3>"
        Const Part1End As String = "</H3>"
        Dim lngStart As Long
        Dim lngEnd As Long

        ' The headline is the first <H3>...</H3> after the </CENTER><BR><BR> marker; a missing
        ' marker gives an empty string.
        lngStart = InStr(1, bufHTML, "</CENTER><BR><BR>")

        '該当するものがないなら空文字
        If lngStart = 0 Then
            Return ""
        End If
        lngStart = InStr(lngStart, bufHTML, Part1Start)
        If lngStart = 0 Then
            Return ""
        End If
        lngEnd = InStr(lngStart, bufHTML, Part1End)

        If lngStart = 0 Or lngEnd = 0 Then
            'いち文字でも取得できないなら空文字
            NewsTextGet1 = ""
        Else
            NewsTextGet1 = Mid(bufHTML, lngStart + Len(Part1Start), lngEnd - lngStart - Len(Part1Start))
        End If
    End Function
    Private Function NewsTextGet2(ByVal bufHTML As String) As String
        Const Part1Start As String = "<SMALL>"
        Const Part1End As String = "</SMALL>"
        Dim lngStart As Long
        Dim lngEnd As Long

        ' Starts from the first </H3> in the page, not from the headline NewsTextGet1 found, and
        ' returns the text of the first <SMALL>...</SMALL> after it.
        lngStart = InStr(1, bufHTML, "</H3>")

        '該当するものがないなら空文字
        If lngStart = 0 Then
            Return ""
        End If
        lngStart = InStr(lngStart, bufHTML, Part1Start)
        If lngStart = 0 Then
            Return ""
        End If
        lngEnd = InStr(lngStart, bufHTML, Part1End)

        If lngStart = 0 Or lngEnd = 0 Then
            'いち文字でも取得できないなら空文字
            NewsTextGet2 = ""
        Else
            NewsTextGet2 = Mid(bufHTML, lngStart + Len(Part1Start), lngEnd - lngStart - Len(Part1Start))
        End If
    End Function
End Class
