' Downloads a stock's price history for a date range as HTML pages through MSHTML and parses the
' table rows into parallel arrays: one of dates and six of Decimal values. Callers set
' FinanceCode, FromDate, ToDate, Unit and optionally TimeOut, call ReportGet, then check
' ResultStatus before reading the arrays and ListCount. ReportGet waits for each page to finish
' loading while pumping Windows messages, then finds the table by a keyword. It walks dates
' backwards from ToDate to FromDate, searching the HTML text for each date string and reading the
' values that follow it. Pages are fetched 50 rows at a time by passing an offset to
' gstrFncTimeURL, and the current page's HTML and keyword position live in fields shared across
' that loop.
Imports mshtml
Imports System.Threading
Imports System.Windows.Forms

Public Class TimeList

    ''' <summary>
    ''' Text searched for in each page's HTML; its position becomes the start point for every date
    ''' search, so text before it is ignored.
    ''' </summary>
    Private Const STARTHTML_KEYWORD As String = "株価時系列データ"

    Private mstrCode As String

    Private mdatFromDate As Date
    Private mdatToDate As Date

    ''' <summary>
    ''' Compared with "m" and "w" in ReportGet; "m" switches date strings and stepping to whole
    ''' months, and any other value steps one day at a time.
    ''' </summary>
    Private mstrUnit As String

    ''' <summary>
    ''' The seven arrays are parallel: index i of each holds one table row. Rows are stored newest
    ''' first, because ReportGet walks backwards from ToDate.
    ''' </summary>
    Private mdatListDate() As Date 'リスト.日付
    Private mdecHajimeNe() As Decimal
    Private mdecTakaNe() As Decimal
    Private mdecYasuNe() As Decimal
    Private mdecOwariNe() As Decimal
    Private mdecDekidaka() As Decimal
    Private mdecTyoseiOwariNe() As Decimal

    ''' <summary>
    ''' Number of rows actually filled. After ReportGet the arrays' upper bound equals this count,
    ''' so the element at that index stays at its default; read indices 0 to ListCount - 1.
    ''' </summary>
    Private mintListCount As Integer

    ''' <summary>
    ''' Set False at the start of ReportGet and True only after the whole date walk finishes, so
    ''' every early exit or exception reports failure.
    ''' </summary>
    Private mbooResultStatus As Boolean
    ''' <summary>
    ''' Seconds allowed per page load. 0 means READY_TIME seconds.
    ''' </summary>
    Private mdblTimeOut As Double

    ''' <summary>
    ''' Outer HTML of the page being parsed, replaced each time a further page of 50 rows is loaded.
    ''' </summary>
    Private mstrBodyHTML As String
    ''' <summary>
    ''' 1-based InStr position of STARTHTML_KEYWORD in mstrBodyHTML, or 0 when the keyword is
    ''' absent.
    ''' </summary>
    Private mlngStartHTML As Long

    Public ReadOnly Property ResultStatus() As Boolean
        Get
            ResultStatus = mbooResultStatus
        End Get
    End Property

    Public Property TimeOut() As Double
        Get
            TimeOut = mdblTimeOut
        End Get
        Set(ByVal Value As Double)
            mdblTimeOut = Value
        End Set
    End Property

    Public Property FinanceCode() As String
        Get
            FinanceCode = mstrCode
        End Get
        Set(ByVal Value As String)
            mstrCode = Value
        End Set
    End Property

    Public Property FromDate() As Date
        Get
            FromDate = mdatFromDate
        End Get
        Set(ByVal Value As Date)
            mdatFromDate = Value
        End Set
    End Property

    Public Property ToDate() As Date
        Get
            ToDate = mdatToDate
        End Get
        Set(ByVal Value As Date)
            mdatToDate = Value
        End Set
    End Property

    Public Property Unit() As String
        Get
            Unit = mstrUnit
        End Get
        Set(ByVal Value As String)
            mstrUnit = Value
        End Set
    End Property

    Public ReadOnly Property ListDate() As Date()
        Get
            ListDate = mdatListDate
        End Get
    End Property

    Public ReadOnly Property HajimeNe() As Decimal()
        Get
            HajimeNe = mdecHajimeNe
        End Get
    End Property

    Public ReadOnly Property TakaNe() As Decimal()
        Get
            TakaNe = mdecTakaNe
        End Get
    End Property

    Public ReadOnly Property YasuNe() As Decimal()
        Get
            YasuNe = mdecYasuNe
        End Get
    End Property

    Public ReadOnly Property OwariNe() As Decimal()
        Get
            OwariNe = mdecOwariNe
        End Get
    End Property

    Public ReadOnly Property Dekidaka() As Decimal()
        Get
            Dekidaka = mdecDekidaka
        End Get
    End Property

    Public ReadOnly Property TyoseiOwariNe() As Decimal()
        Get
            TyoseiOwariNe = mdecTyoseiOwariNe
        End Get
    End Property

    Public ReadOnly Property ListCount() As Integer
        Get
            ListCount = mintListCount
        End Get
    End Property

    ''' <summary>
    ''' Fetches and parses the whole range into the arrays. Exceptions from the load or from parsing
    ''' are caught, so ResultStatus is the only failure signal.
    ''' </summary>
    Public Sub ReportGet()

        Dim booPageFlg As Boolean
        Dim dblPageTimeOut As Double
        Dim booSplitNotice As Boolean
        Dim lngResumePosition As Long
        Dim lngSplitPosition As Long
        Dim lngFirstPageFromPosition As Long
        Dim lngFirstPageToPosition As Long
        Dim datFromDate As Date
        Dim lngAllListCount As Long

        ' Rejects the code before any page is requested; the arrays and ListCount are left as they
        ' were.
        If gbooFncCheckFinanceCode(mstrCode) = False Then
            mbooResultStatus = False
            Exit Sub
        End If

        mlngStartHTML = 0

        mbooResultStatus = False

        Dim objMyHTMLDocument As IHTMLDocument2
        Dim objMyHTMLDocument4 As IHTMLDocument4
        Dim objHTMLDocument As IHTMLDocument2 = New mshtml.HTMLDocument

        Dim lngCounter As Long
        Dim lngCounter2 As Long
        Dim lngPageOffset As Long

        Dim strFromPosition As String

        Dim strHajimeNeFromKeyword As String
        Dim strHajimeNeToKeyword As String
        Dim strTakaNeFromKeyword As String
        Dim strTakaNeToKeyword As String
        Dim strYasuNeFromKeyword As String
        Dim strYasuNeToKeyword As String
        Dim strOwariNeFromKeyword As String
        Dim strOwariNeToKeyword As String
        Dim strDekidakaFromKeyword As String
        Dim strDekidakaToKeyword As String
        Dim strTyoseiOwariNeFromKeyword As String
        Dim strTyoseiOwariNeToKeyword As String

        Dim strSplitKeyword As String

        ' Writing and closing an empty page gives a ready document whose IHTMLDocument4 interface
        ' can then create the real pages with createDocumentFromUrl.
        objHTMLDocument.write(New Object() {"<html></html>"})
        objHTMLDocument.close()

        objMyHTMLDocument = objHTMLDocument

        objMyHTMLDocument4 = objMyHTMLDocument

        'ロードするだけだが、ロードが終わらないとプロパティが設定できない
        Try
            ' First page uses offset 0. The wait below polls readyState every 100 ms until
            ' "complete" or the deadline; a timeout clears the documents and exits with
            ' ResultStatus False.
            objMyHTMLDocument = objMyHTMLDocument4.createDocumentFromUrl(gstrFncTimeURL(mstrCode, mdatFromDate, mdatToDate, mstrUnit, 0), CStr(Nothing))
            If mdblTimeOut = 0 Then
                dblPageTimeOut = Timer + READY_TIME
            Else
                dblPageTimeOut = Timer + mdblTimeOut
            End If

            Do While dblPageTimeOut >= Timer
                Application.DoEvents()
                If objMyHTMLDocument.readyState = "complete" Then
                    booPageFlg = True
                    Exit Do
                End If
                Thread.Sleep(100)
            Loop
            If booPageFlg = False Then
                mbooResultStatus = False
                objMyHTMLDocument4 = Nothing
                objMyHTMLDocument = Nothing
                Exit Sub
            End If

            ' The late-bound CObj call reads documentElement, which the IHTMLDocument2 variable
            ' does not expose.
            mstrBodyHTML = CObj(objMyHTMLDocument).documentElement.outerHTML

            mlngStartHTML = InStr(1, mstrBodyHTML, STARTHTML_KEYWORD)

            strHajimeNeFromKeyword = "<SMALL>"
            strHajimeNeToKeyword = "</SMALL>"
            strTakaNeFromKeyword = "<SMALL>"
            strTakaNeToKeyword = "</SMALL>"
            strYasuNeFromKeyword = "<SMALL>"
            strYasuNeToKeyword = "</SMALL>"
            strOwariNeFromKeyword = "<SMALL><B>"
            strOwariNeToKeyword = "</B></SMALL>"
            strDekidakaFromKeyword = "<SMALL>"
            strDekidakaToKeyword = "</SMALL>"
            strTyoseiOwariNeFromKeyword = "<SMALL>"
            strTyoseiOwariNeToKeyword = "</SMALL>"

            strSplitKeyword = "分割:"

            ' Arrays are sized by calendar days in the range as an upper bound on rows. For
            ' example, 1 January to 31 January gives 30, so each array gets 31 elements (0 to 30).
            ' They are trimmed after the loop.
            lngAllListCount = DateDiff("d", mdatFromDate, mdatToDate)

            ReDim mdatListDate(lngAllListCount)
            ReDim mdecHajimeNe(lngAllListCount)
            ReDim mdecTakaNe(lngAllListCount)
            ReDim mdecYasuNe(lngAllListCount)
            ReDim mdecOwariNe(lngAllListCount)
            ReDim mdecDekidaka(lngAllListCount)
            ReDim mdecTyoseiOwariNe(lngAllListCount)

            ' lngCounter indexes the arrays across all pages; lngCounter2 counts rows on the
            ' current page, split notices included, and triggers the next page load at 50.
            datFromDate = mdatToDate
            lngCounter = 0
            lngCounter2 = 0
            booSplitNotice = False
            ' Each pass searches one date string. Dates with no match in the page, such as
            ' non-trading days, add nothing and simply step back.
            Do While datFromDate >= mdatFromDate
                ' A page holds 50 rows, split notices included, so the offset steps by 50: after
                ' two pages it is 100.
                If lngCounter2 >= 50 Then
                    lngPageOffset = lngPageOffset + 50
                    objMyHTMLDocument = Nothing
                    objMyHTMLDocument = objMyHTMLDocument4.createDocumentFromUrl(gstrFncTimeURL(mstrCode, mdatFromDate, mdatToDate, mstrUnit, lngPageOffset), CStr(Nothing))
                    booPageFlg = False
                    If mdblTimeOut = 0 Then
                        dblPageTimeOut = Timer + READY_TIME
                    Else
                        dblPageTimeOut = Timer + mdblTimeOut
                    End If
                    Do While dblPageTimeOut >= Timer
                        Application.DoEvents()
                        If objMyHTMLDocument.readyState = "complete" Then
                            booPageFlg = True
                            Exit Do
                        End If
                        Thread.Sleep(100)
                    Loop
                    If booPageFlg = False Then
                        mbooResultStatus = False
                        objMyHTMLDocument4 = Nothing
                        objMyHTMLDocument = Nothing
                        Exit Sub
                    End If
                    mstrBodyHTML = CObj(objMyHTMLDocument).documentElement.outerHTML
                    mlngStartHTML = InStr(1, mstrBodyHTML, STARTHTML_KEYWORD)
                    ' A further page without the keyword ends the walk early. The rows gathered so
                    ' far are kept and the result still counts as success.
                    If mlngStartHTML = 0 Then
                        Exit Do
                    End If
                    lngCounter2 = 0
                End If
                ' InStr raises an error for a start position below 1, so a page without the
                ' keyword is searched from its first character.
                If mlngStartHTML = 0 Then
                    mlngStartHTML = 1
                End If

                ' The date string matches the page text. For example, 5 March 2020 becomes
                ' "2020年3月5日" for daily rows, and "2020年3月" when Unit is "m".
                If mstrUnit = "m" Then
                    strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月"
                Else
                    strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月" & DateAndTime.Day(datFromDate) & "日"
                End If

                ' After a split notice, the same date is searched again from the notice's
                ' position, so the match found is the date occurrence after the notice rather than
                ' the notice itself.
                If booSplitNotice = True Then
                    lngFirstPageFromPosition = InStr(lngResumePosition, mstrBodyHTML, strFromPosition)
                    booSplitNotice = False
                Else
                    lngFirstPageFromPosition = InStr(mlngStartHTML, mstrBodyHTML, strFromPosition)
                End If

                If lngFirstPageFromPosition <> 0 Then
                    lngSplitPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strSplitKeyword)
                    ' A split keyword within 100 characters after the date match marks the row as
                    ' a notice. For example, a date at 5000 with the keyword at 5060 is a notice;
                    ' with the keyword at 5200 it is read as a price row. The date is not stepped,
                    ' and the notice still counts toward the 50-row page.
                    If lngSplitPosition <= lngFirstPageFromPosition + 100 And lngSplitPosition <> 0 Then
                        booSplitNotice = True
                        lngResumePosition = lngSplitPosition
                        lngCounter2 = lngCounter2 + 1
                    Else
                        If mstrUnit = "m" Then
                            ' Monthly rows are stored as the first of the month; the string is
                            ' converted to Date on assignment.
                            mdatListDate(lngCounter) = Year(datFromDate) & "/" & Month(datFromDate) & "/01"
                        Else
                            mdatListDate(lngCounter) = datFromDate
                        End If

                        '始値ねのFrom位置
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strHajimeNeFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strHajimeNeToKeyword)

                        '始値ねのDecimal値を設定
                        If mstrUnit <> "w" AndAlso Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strHajimeNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strHajimeNeFromKeyword)) = strFromPosition Then
                            '期間によってFromPositionの体裁が2つあるため
                            If mstrUnit = "m" Then
                                strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月"
                            Else
                                strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月" & DateAndTime.Day(datFromDate) & "日"
                            End If
                            ' Reached when, for a non-weekly unit, the first SMALL cell after the
                            ' match holds the date string itself. The date is searched again from
                            ' the keyword and then from one character past that hit, so the values
                            ' are read after the second occurrence.
                            lngFirstPageFromPosition = InStr(mlngStartHTML, mstrBodyHTML, strFromPosition)

                            If mstrUnit = "m" Then
                                strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月"
                            Else
                                strFromPosition = Year(datFromDate) & "年" & Month(datFromDate) & "月" & DateAndTime.Day(datFromDate) & "日"
                            End If
                            lngFirstPageFromPosition = InStr(lngFirstPageFromPosition + 1, mstrBodyHTML, strFromPosition)
                            lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strHajimeNeFromKeyword)
                            lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strHajimeNeToKeyword)
                        End If
                        ' Value text lies between the end of the opening tag and the closing tag.
                        ' For example, "<SMALL>980</SMALL>" starting at 10 gives a closing tag at
                        ' 20, so Mid starts at 17 with length 20 - 10 - 7 = 3, giving "980". A
                        ' missing tag gives a bad length or non-numeric text, and the Catch turns
                        ' that into failure.
                        mdecHajimeNe(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strHajimeNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strHajimeNeFromKeyword)))

                        '高値ねのFrom位置
                        lngFirstPageFromPosition = lngFirstPageToPosition
                        ' Each following search starts at the previous value's closing tag, so the
                        ' six values are taken in column order along the row.
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strTakaNeFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strTakaNeToKeyword)

                        '高値ねのDecimal値を設定
                        mdecTakaNe(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strTakaNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strTakaNeFromKeyword)))

                        '安値ねのFrom位置
                        lngFirstPageFromPosition = lngFirstPageToPosition
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strYasuNeFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strYasuNeToKeyword)

                        '安値ねのDecimal値を設定
                        mdecYasuNe(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strYasuNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strYasuNeFromKeyword)))

                        '終値ねのFrom位置
                        lngFirstPageFromPosition = lngFirstPageToPosition
                        ' OwariNe alone is wrapped in <B> inside SMALL, so its longer tags are
                        ' used in both the search and the length arithmetic.
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strOwariNeFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strOwariNeToKeyword)

                        '終値ねのDecimal値を設定
                        mdecOwariNe(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strOwariNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strOwariNeFromKeyword)))

                        '出来高数のFrom位置
                        lngFirstPageFromPosition = lngFirstPageToPosition
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strDekidakaFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strDekidakaToKeyword)

                        '出来高数のDecimal値を設定
                        mdecDekidaka(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strDekidakaFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strDekidakaFromKeyword)))

                        '調整終値ねのFrom位置
                        lngFirstPageFromPosition = lngFirstPageToPosition
                        lngFirstPageFromPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strTyoseiOwariNeFromKeyword)
                        lngFirstPageToPosition = InStr(lngFirstPageFromPosition, mstrBodyHTML, strTyoseiOwariNeToKeyword)

                        '調整終値ねのDecimal値を設定
                        mdecTyoseiOwariNe(lngCounter) = CDec(Mid(mstrBodyHTML, lngFirstPageFromPosition + Len(strTyoseiOwariNeFromKeyword), lngFirstPageToPosition - lngFirstPageFromPosition - Len(strTyoseiOwariNeFromKeyword)))

                        ' Both counters advance only for a parsed price row. Split notices advance
                        ' just lngCounter2.
                        lngCounter = lngCounter + 1
                        lngCounter2 = lngCounter2 + 1
                    End If
                End If

                ' The date steps back only when no split notice is pending, so a notice causes a
                ' second search for the same date before moving on.
                If booSplitNotice = False Then
                    If mstrUnit = "m" Then
                        datFromDate = DateAdd("m", -1, datFromDate)
                    Else
                        datFromDate = DateAdd("d", -1, datFromDate)
                    End If
                End If
            Loop
            lngCounter2 = lngCounter

            ' Preserve keeps the parsed rows and drops the unused tail. The upper bound becomes
            ' the row count, one more element than was filled.
            ReDim Preserve mdatListDate(lngCounter2)
            ReDim Preserve mdecHajimeNe(lngCounter2)
            ReDim Preserve mdecTakaNe(lngCounter2)
            ReDim Preserve mdecYasuNe(lngCounter2)
            ReDim Preserve mdecOwariNe(lngCounter2)
            ReDim Preserve mdecDekidaka(lngCounter2)
            ReDim Preserve mdecTyoseiOwariNe(lngCounter2)

            mintListCount = lngCounter2
            mbooResultStatus = True
        Catch ex As Exception
            ' Any exception leaves each array with a single default element and ResultStatus
            ' False, discarding rows parsed before the error.
            ReDim mdatListDate(0)
            ReDim mdecHajimeNe(0)
            ReDim mdecTakaNe(0)
            ReDim mdecYasuNe(0)
            ReDim mdecOwariNe(0)
            ReDim mdecDekidaka(0)
            ReDim mdecTyoseiOwariNe(0)
            mbooResultStatus = False
        End Try

    End Sub

End Class
