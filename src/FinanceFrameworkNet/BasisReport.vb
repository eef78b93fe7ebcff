' Loads a stock's basic-data web page through the MSHTML engine and pulls individual figures out
' of its HTML text by string search. ReportGet must run first: it validates FinanceCode, fetches
' the page for that code, waits for it to finish loading, and stores the page's outer HTML
' together with the position of a fixed marker text. The data properties then search from that
' marker position for a Japanese label and take the text between an opening tag and a closing
' marker after it. Most return it as a Decimal when numeric or as raw text otherwise. ResultStatus
' reports whether the last ReportGet produced usable HTML.
Option Explicit On
Imports mshtml
Imports System.Windows.Forms
Public Class BasisReport
    ''' <summary>
    ''' Code for the security to fetch. ReportGet passes it to gbooFncCheckFinanceCode and
    ''' gstrFncBasisURL, and ShijyouMei builds its end marker from it.
    ''' </summary>
    Private mstrCode As String
    ''' <summary>
    ''' True only after the last ReportGet loaded the page and found the start marker; each failure
    ''' path in ReportGet sets it to False.
    ''' </summary>
    Private mbooResultStatus As Boolean
    Private msinTimeOut As Single
    ''' <summary>
    ''' Outer HTML of the loaded page, which all data properties search. It keeps its previous
    ''' content when a later ReportGet fails before the page is read, so check ResultStatus first.
    ''' </summary>
    Private mstrBodyHTML As String
    ''' <summary>
    ''' 1-based position of STARTHTML_KEYWORD in mstrBodyHTML. Each property starts its InStr search
    ''' here, so matching labels earlier in the page are skipped.
    ''' </summary>
    Private mlngStartHTML As Long
    ''' <summary>
    ''' Text whose presence marks a usable page; ReportGet fails when it is absent.
    ''' </summary>
    Private Const STARTHTML_KEYWORD = "現在の日時："
    ReadOnly Property ResultStatus() As Boolean
        Get
            Return mbooResultStatus
        End Get
    End Property
    ''' <summary>
    ''' Seconds to wait for the page, kept as Single. A value of 0 means the READY_TIME default. A
    ''' negative value puts the deadline in the past, so no poll happens and ReportGet fails.
    ''' </summary>
    Property TimeOut() As Double
        Get
            Return msinTimeOut
        End Get
        Set(ByVal Value As Double)
            msinTimeOut = Value
        End Set
    End Property
    Property FinanceCode() As String
        Get
            Return mstrCode
        End Get
        Set(ByVal Value As String)
            mstrCode = Value
        End Set
    End Property
    ''' <summary>
    ''' Finds the first '&lt;B&gt;' after the 取引値 label and returns the text up to the following
    ''' '&lt;/B&gt;'. The property has no declared type, so the caller gets a Decimal, the raw text,
    ''' or '---' when the closing tag isn't found.
    ''' </summary>
    ReadOnly Property TorihikiNe()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long

            Const KEYWORD_HTML_START = "<B>"
            Const KEYWORD_HTML_END = "</B>"

            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "取引値")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                TorihikiNe = "---"
                Exit Property
            End If
            ' With '<B>' at position 500 and '</B>' at 510, the value starts at 503 and is
            ' 510-500-3 = 7 characters long, exactly the text between the tags.
            TorihikiNe = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))

        End Get
    End Property
    ''' <summary>
    ''' Reads the value after the 前日比 label and chooses among three layouts by the single character
    ''' that follows '前日比&lt;BR&gt;'. A '&lt;' means another tag comes first, a '-' means no value,
    ''' and anything else means the number directly follows the '&lt;BR&gt;'.
    ''' </summary>
    ReadOnly Property ZenHiNe()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = " ("
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "前日比")
            ' Len("前日比<BR>") is 7, so this tests the character right after the label and its tag.
            If Mid(mstrBodyHTML, lngPosition + Len("前日比" & KEYWORD_HTML_START), 1) = "<" Then
                ' Skips a fixed 27 characters from the label start (7 for the label and tag plus
                ' 20) and reads up to the next ' '. The text goes through CDec directly rather
                ' than through mvalFncDataGet.
                lngPosition = lngPosition + Len("前日比<BR>") + 20
                lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
                If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                    ZenHiNe = "---"
                    Exit Property
                End If
                ZenHiNe = CDec(Mid(mstrBodyHTML, lngPosition, lngPositionEnd - lngPosition))
            ElseIf Mid(mstrBodyHTML, lngPosition + Len("前日比" & KEYWORD_HTML_START), 1) = "-" Then
                ' A leading '-' yields the '---' placeholder without any further search.
                ZenHiNe = "---"
            Else
                ' Plain layout: the value lies between the '<BR>' and the ' (' that opens the
                ' percentage part.
                lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
                lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
                If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                    ZenHiNe = "---"
                    Exit Property
                End If
                ZenHiNe = CDec(Mid(mstrBodyHTML, _
                lngPosition + Len(KEYWORD_HTML_START), _
                lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
            End If
        End Get
    End Property
    ''' <summary>
    ''' Reads the text between ' (' and '%)' after the 前日比 label, which drops the parentheses and
    ''' percent sign. For example, ' (+1.25%)' yields '+1.25', which mvalFncDataGet turns into a
    ''' Decimal.
    ''' </summary>
    ReadOnly Property ZenHiR()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = " ("
            Const KEYWORD_HTML_END = "%)"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "前日比")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                ZenHiR = "---"
                Exit Property
            End If
            ZenHiR = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' Same '&lt;BR&gt;' to end-marker extraction as the other single-label properties, anchored on
    ''' 前日終値. The properties from Dekidaka to KaiKehai repeat this pattern, each with its own label
    ''' and end marker.
    ''' </summary>
    ReadOnly Property ZenOwari()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "前日終値")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                ZenOwari = "---"
                Exit Property
            End If
            ZenOwari = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property Dekidaka()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "出来高")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                Dekidaka = "---"
                Exit Property
            End If
            Dekidaka = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' The end marker includes the unit text before '&lt;/TD&gt;'. This leaves the unit out of the
    ''' returned value, so a numeric value can become a Decimal.
    ''' </summary>
    ReadOnly Property JikaSougaku()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "百万円</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "時価総額")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                JikaSougaku = "---"
                Exit Property
            End If
            JikaSougaku = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property HajimeNe()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            ' The search takes the first occurrence of the label after the start marker, so the
            ' label text must not appear earlier in another cell past that point.
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "始値")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                HajimeNe = "---"
                Exit Property
            End If
            HajimeNe = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property TakaNe()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "高値")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                TakaNe = "---"
                Exit Property
            End If
            TakaNe = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property YasuNe()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "安値")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                YasuNe = "---"
                Exit Property
            End If
            YasuNe = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property UriKehai()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "売気配")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                UriKehai = "---"
                Exit Property
            End If
            UriKehai = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ReadOnly Property KaiKehai()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "買気配")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                KaiKehai = "---"
                Exit Property
            End If
            KaiKehai = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' The end marker '株&lt;/TD&gt;' strips the share-count unit; TangenKabu uses the same marker.
    ''' </summary>
    ReadOnly Property Hakkzumi()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "株</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "発行済株式数")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                Hakkzumi = "---"
                Exit Property
            End If
            Hakkzumi = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' The '%&lt;/TD&gt;' end marker leaves only the number, so text such as '2.10' becomes a
    ''' Decimal.
    ''' </summary>
    ReadOnly Property HaitouR()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "%</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "配当利回り")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                HaitouR = "---"
                Exit Property
            End If
            HaitouR = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' Delegates to mvalFncDataGet2 with the label followed by '&lt;BR&gt;', '&lt;BR&gt;(連) ' and
    ''' '&lt;BR&gt;(単) '. The helper picks whichever variant the page contains and strips the
    ''' matching prefix. The properties down to TyouseiOneKabueki follow the same scheme, each with
    ''' its own label and unit end marker.
    ''' </summary>
    ReadOnly Property OneKabuHaito()
        Get
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "円</TD>"

            OneKabuHaito = mvalFncDataGet2("1株配当<BR>", _
            "1株配当<BR>(連) ", _
            "1株配当<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property KabukaSyuekiR()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "倍</TD>"

            KabukaSyuekiR = mvalFncDataGet2("株価収益率<BR>", _
            "株価収益率<BR>(連) ", _
            "株価収益率<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property OneKabuRieki()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "円</TD>"

            OneKabuRieki = mvalFncDataGet2("1株利益<BR>", _
            "1株利益<BR>(連) ", _
            "1株利益<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)

        End Get
    End Property
    ReadOnly Property JyunSisanBaiR()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "倍</TD>"

            JyunSisanBaiR = mvalFncDataGet2("純資産倍率<BR>", _
            "純資産倍率<BR>(連) ", _
            "純資産倍率<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property OneKabuKabunusi()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "円</TD>"

            OneKabuKabunusi = mvalFncDataGet2("1株株主資本<BR>", _
            "1株株主資本<BR>(連) ", _
            "1株株主資本<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property KabunusiSihonHiR()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "%</TD>"

            KabunusiSihonHiR = mvalFncDataGet2("株主資本比率<BR>", _
            "株主資本比率<BR>(連) ", _
            "株主資本比率<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property KabunusiShihonRiekiR()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "%</TD>"

            KabunusiShihonRiekiR = mvalFncDataGet2("株主資本利益率<BR>", _
            "株主資本利益率<BR>(連) ", _
            "株主資本利益率<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property SouSisanRiekiR()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "%</TD>"

            SouSisanRiekiR = mvalFncDataGet2("総資産利益率<BR>", _
            "総資産利益率<BR>(連) ", _
            "総資産利益率<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)
        End Get
    End Property
    ReadOnly Property TyouseiOneKabueki()
        Get

            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD2_HTML_START = "<BR>(連) "
            Const KEYWORD3_HTML_START = "<BR>(単) "
            Const KEYWORD_HTML_END = "円</TD>"

            TyouseiOneKabueki = mvalFncDataGet2("調整1株益<BR>", _
            "調整1株益<BR>(連) ", _
            "調整1株益<BR>(単) ", _
            KEYWORD_HTML_START, _
            KEYWORD2_HTML_START, _
            KEYWORD3_HTML_START, _
            KEYWORD_HTML_END)

        End Get
    End Property
    ''' <summary>
    ''' Returns the text after the 決算年月 label as a slash-separated date string: 年 and 月 become '/'
    ''' and '01' is appended, so 'YYYY年M月' becomes 'YYYY/M/01'. The result is a String, not a
    ''' Decimal.
    ''' </summary>
    ReadOnly Property Kessan()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Dim strResult As String
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "決算年月")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                Kessan = "---"
                Exit Property
            End If
            ' Only an exact '---' is passed through; any other text goes through the replacements,
            ' whatever it contains.
            If Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)) = "---" Then
                strResult = "---"
            Else
                strResult = Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
                               lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START))
                strResult = strResult.Replace("年", "/")
                strResult = strResult.Replace("月", "/")
                strResult = strResult + "01"
            End If
            Kessan = strResult
        End Get
    End Property
    ReadOnly Property TangenKabu()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<BR>"
            Const KEYWORD_HTML_END = "株</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "単元株数")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                TangenKabu = "---"
                Exit Property
            End If
            TangenKabu = mvalFncDataGet(Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START)))
        End Get
    End Property
    ''' <summary>
    ''' Anchors on the '&lt;TD noWrap&gt;&amp;nbsp;&lt;B&gt;' cell. The next InStr finds the
    ''' '&lt;B&gt;' inside that same match, 17 characters later. The name is the raw text up to
    ''' '&lt;/B&gt;', with no numeric conversion.
    ''' </summary>
    ReadOnly Property FinanceName()
        Get
            Dim lngPosition As Long
            Dim lngPositionEnd As Long
            Const KEYWORD_HTML_START = "<B>"
            Const KEYWORD_HTML_END = "</B>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "<TD noWrap>&nbsp;<B>")
            lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                FinanceName = "---"
                Exit Property
            End If
            FinanceName = Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START))
        End Get
    End Property
    ''' <summary>
    ''' Reads the text that follows the bold name in the same header cell, up to a marker built from
    ''' the code: ':' plus FinanceCode without its last two characters plus ')&lt;/TD&gt;'. For a
    ''' six-character code '123456', the end marker is ':1234)&lt;/TD&gt;'.
    ''' </summary>
    ReadOnly Property ShijyouMei()
        Get
            Dim lngPosition As Long
            Dim lngPosition2 As Long
            Dim lngPositionEnd As Long
            Dim strCode As String
            Dim KEYWORD_HTML_START As String
            Dim KEYWORD_HTML_START_b As String
            Dim KEYWORD_HTML_END As String

            strCode = Mid(mstrCode, 1, Len(mstrCode) - 2)
            KEYWORD_HTML_START = "</B> ("
            KEYWORD_HTML_START_b = "</B>("
            KEYWORD_HTML_END = ":" + strCode + ")</TD>"
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, "<TD noWrap>&nbsp;<B>")
            ' Accepts the bold close tag followed either by a space and '(' or directly by '('.
            ' KEYWORD_HTML_START is switched to the form actually found, so the later length
            ' arithmetic skips the right number of characters.
            lngPosition2 = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START)
            If lngPosition2 = 0 Then
                lngPosition = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_START_b)
                KEYWORD_HTML_START = KEYWORD_HTML_START_b
            Else
                lngPosition = lngPosition2
            End If
            lngPositionEnd = InStr(lngPosition, mstrBodyHTML, KEYWORD_HTML_END)
            If (lngPosition = 0) Or (lngPositionEnd = 0) Then
                ShijyouMei = "---"
                Exit Property
            End If
            ShijyouMei = Mid(mstrBodyHTML, lngPosition + Len(KEYWORD_HTML_START), _
            lngPositionEnd - lngPosition - Len(KEYWORD_HTML_START))
        End Get
    End Property
    ''' <summary>
    ''' Fetches the page for FinanceCode and fills mstrBodyHTML and mlngStartHTML for the data
    ''' properties. The outcome is reported only through ResultStatus; exceptions raised while
    ''' loading are caught and not rethrown.
    ''' </summary>
    Sub ReportGet()
        Dim objhtmldocument As Object
        Dim objhtmldocument2 As IHTMLDocument2
        Dim objhtmldocument4 As IHTMLDocument4
        Dim objhtmldocument2Result As IHTMLDocument2
        Dim dblTimeOut As Single
        Dim booReadyStateComplete As Boolean
        Dim objHtmlException As Exception

        ' An invalid code ends the call before any page request is made.
        If gbooFncCheckFinanceCode(mstrCode) = False Then
            mbooResultStatus = False
            Exit Sub
        End If

        ' The same COM object is viewed through IHTMLDocument2 for writing and through
        ' IHTMLDocument4 for createDocumentFromUrl.
        objhtmldocument = New mshtml.HTMLDocument
        objhtmldocument2 = objhtmldocument
        objhtmldocument4 = objhtmldocument

        ' Writing and closing a minimal document gives the host document content before
        ' createDocumentFromUrl is called on it.
        With objhtmldocument2
            .write("<html></html>")
            .close()
        End With

        Try
            objhtmldocument2Result = objhtmldocument4.createDocumentFromUrl( _
            gstrFncBasisURL(mstrCode), Nothing)
            ' Timer returns seconds, and the deadline is computed once, before polling starts.
            If msinTimeOut = 0 Then
                dblTimeOut = Timer + READY_TIME
            Else
                dblTimeOut = Timer + msinTimeOut
            End If
            ' Polls readyState every 100 ms. DoEvents processes pending window messages between
            ' checks so the thread keeps handling them while waiting. With TimeOut 5, the loop
            ' makes at most about 50 checks.
            Do While dblTimeOut >= Timer
                Application.DoEvents()
                If objhtmldocument2Result.readyState = "complete" Then
                    booReadyStateComplete = True
                    Exit Do
                Else
                    Threading.Thread.Sleep(100)
                End If
            Loop
            ' The deadline passed without 'complete', so the call fails and drops its document
            ' references without reading any HTML.
            If booReadyStateComplete = False Then
                mbooResultStatus = False
                objhtmldocument4 = Nothing
                objhtmldocument2Result = Nothing
                Exit Sub
            End If
            ' Read late-bound through CObj. The full outer HTML, markup included, is stored, which
            ' is what the properties' tag-based searches work on.
            mstrBodyHTML = CObj(objhtmldocument2Result).documentElement.outerHTML

            'NetではhtmlのRead完了を待ってから判定
            mlngStartHTML = InStr(1, mstrBodyHTML, STARTHTML_KEYWORD)
            ' Without the marker, the properties would have no start position, so the load counts
            ' as failed.
            If mlngStartHTML = 0 Then
                objhtmldocument4 = Nothing
                objhtmldocument2Result = Nothing
                mbooResultStatus = False
                Exit Sub
            End If
            mbooResultStatus = True
        Catch objHtmlException
            ' Any exception from the MSHTML calls ends the attempt as a failure instead of
            ' propagating to the caller.
            mbooResultStatus = False
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns a Decimal when IsNumeric accepts the text, so '1234.5' becomes 1234.5. Otherwise it
    ''' returns the text unchanged, so '---' stays a String and callers must handle either type.
    ''' </summary>
    Private Function mvalFncDataGet(ByVal strReturn As String)
        If IsNumeric(strReturn) Then
            mvalFncDataGet = CDec(strReturn)
        Else
            mvalFncDataGet = strReturn
        End If
    End Function
    ''' <summary>
    ''' Handles labels that may carry a '(連) ' or '(単) ' tag after '&lt;BR&gt;'. The tagged variants
    ''' are tried in that order, then the plain label. The matching start marker is remembered so
    ''' its length can be skipped when the value is cut out.
    ''' </summary>
    Private Function mvalFncDataGet2(ByVal KEYWORD As String, _
                                     ByVal KEYWORD2 As String, _
                                     ByVal KEYWORD3 As String, _
                                     ByVal strPositionKeywordFrom As String, _
                                     ByVal strPositionKeywordFrom2 As String, _
                                     ByVal strPositionKeywordFrom3 As String, _
                                     ByVal strPositionKeywordTo As String)
        Dim lngPosition As Long
        Dim lngPositionEnd As Long
        Dim KeywordSelected As String
        Dim strPositionKeywordSelected As String
        ' Order matters: the plain label plus '<BR>' is a prefix of both tagged forms, so checking
        ' it first would leave the tag text inside the value.
        If InStr(mlngStartHTML, mstrBodyHTML, KEYWORD2) <> 0 Then
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, KEYWORD2)
            lngPosition = InStr(lngPosition, mstrBodyHTML, strPositionKeywordFrom2)
            KeywordSelected = "key2"
            strPositionKeywordSelected = strPositionKeywordFrom2
        ElseIf InStr(mlngStartHTML, mstrBodyHTML, KEYWORD3) <> 0 Then
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, KEYWORD3)
            lngPosition = InStr(lngPosition, mstrBodyHTML, strPositionKeywordFrom3)
            KeywordSelected = "key3"
            strPositionKeywordSelected = strPositionKeywordFrom3
        Else
            lngPosition = InStr(mlngStartHTML, mstrBodyHTML, KEYWORD)
            lngPosition = InStr(lngPosition, mstrBodyHTML, strPositionKeywordFrom)
            KeywordSelected = "key1"
            strPositionKeywordSelected = strPositionKeywordFrom
        End If
        ' Example: label '1株配当' at 200, with '<BR>(連) ' (8 characters) at 204 and '円</TD>' at 214,
        ' gives a value starting at 212 of length 214-204-8 = 2, e.g. '30', returned as Decimal
        ' 30.
        lngPositionEnd = InStr(lngPosition, mstrBodyHTML, strPositionKeywordTo)
        ' '---' is returned when the end marker isn't found after the start marker.
        If (lngPosition = 0) Or (lngPositionEnd = 0) Then
            mvalFncDataGet2 = "---"
            Exit Function
        End If

        ' The branches below re-cut the same substring using the start marker of the selected
        ' variant. strPositionKeywordSelected already equals that marker, so each branch yields
        ' the text tested here.
        If IsNumeric(Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordSelected), _
                        lngPositionEnd - lngPosition - Len(strPositionKeywordSelected))) Then
            'ひとつに丸める。数字の場合(条件文の長いもの)
            If KeywordSelected = "key2" Then
                mvalFncDataGet2 = CDec(Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom2), _
                                    lngPositionEnd - lngPosition - Len(strPositionKeywordFrom2)))
            ElseIf KeywordSelected = "key3" Then
                mvalFncDataGet2 = CDec(Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom3), _
                lngPositionEnd - lngPosition - Len(strPositionKeywordFrom3)))
            Else
                mvalFncDataGet2 = CDec(Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom), _
                                             lngPositionEnd - lngPosition - Len(strPositionKeywordFrom)))
            End If
        Else
            'ひとつに丸める。数字以外（"---"など）の場合(条件文の長いもの)
            If KeywordSelected = "key2" Then
                ' Non-numeric text such as '---' is returned as a String, with the variant's
                ' prefix removed.
                mvalFncDataGet2 = Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom2), _
                                    lngPositionEnd - lngPosition - Len(strPositionKeywordFrom2))
            ElseIf KeywordSelected = "key3" Then
                mvalFncDataGet2 = Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom3), _
                    lngPositionEnd - lngPosition - Len(strPositionKeywordFrom3))
            Else
                'ひとつに丸める。数字以外（"---"など）の場合(条件文の長いもの)
                mvalFncDataGet2 = Mid(mstrBodyHTML, lngPosition + Len(strPositionKeywordFrom), _
                                    lngPositionEnd - lngPosition - Len(strPositionKeywordFrom))
            End If
        End If
    End Function
End Class
