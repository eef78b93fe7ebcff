' Runs a keyword search on the quote site and scrapes the hits into parallel code and name arrays.
' After SearchString and optionally TimeOut are set, ResultGet fetches the search page into an
' MSHTML document and polls until it completes or the deadline passes. It then cuts codes and
' names out of the page text between fixed markup markers. Each ResultGet resets Hit and
' ResultStatus, and FinanceCode(i) and FinanceName(i) are then read for i from 0 to Hit - 1.
Imports mshtml
Imports System.Web

''' <summary>
''' 金融検索の検索・参照
''' </summary>
''' <remarks></remarks>
Public Class FinanceSearch

    '指定文字列の中に含まれる文字列
    Private Const STARTHTML_KEYWORD As String = "基本情報"

    '検索文字列
    Private mstrSearchString As String

    'ヒット数
    Private mintHit As Integer

    '金融コード
    Private mstrCode() As String

    '金融名
    Private mstrFinanceName() As String

    'データ取得の成否
    Private mbooResultStatus As Boolean

    'タイムアウト秒数
    Private mdblTimeOut As Double

    '本文のHTML
    Private mstrBodyHTML As String

    '本文の開始位置
    Private mlngStartHTML As Long

    'タイムアウト秒数
    Public Property TimeOut() As Double
        Get
            Return mdblTimeOut
        End Get
        Set(ByVal Value As Double)
            ' 0 selects the READY_TIME default. A negative value puts the deadline in the past, so
            ' ResultGet fails without waiting.
            mdblTimeOut = Value
        End Set
    End Property

    '検索文字列　書き込み 
    Public WriteOnly Property SearchString() As String
        Set(ByVal Value As String)
            mstrSearchString = Value
        End Set
    End Property

    '金融コード　読み込み
    Default Public ReadOnly Property FinanceCode(ByVal Index As Integer) As String
        Get
            ' Valid for 0 to Hit - 1; before the first ResultGet the array is Nothing.
            FinanceCode = mstrCode(Index)
        End Get
    End Property

    '金融名　読み込み
    Public ReadOnly Property FinanceName(ByVal Index As Integer) As String
        Get
            FinanceName = mstrFinanceName(Index)
        End Get
    End Property

    'ヒット数取得 
    Public ReadOnly Property Hit() As Integer
        Get
            Return mintHit
        End Get
    End Property

    'データ取得の成否　読み込み
    Public ReadOnly Property ResultStatus() As Boolean
        Get
            ResultStatus = mbooResultStatus
        End Get
    End Property

    '検索実行と結果取得
    Public Sub ResultGet()
        ' Errors jump to File_Err with ResultStatus still False, including Mid rejecting a
        ' negative length when an end marker is missing.
        On Error GoTo File_Err

        Dim booComplete As Boolean
        Dim dblTimer As Double
        Dim objHTMLDoc As New HTMLDocument
        Dim objDoc As IHTMLDocument2
        Dim objDoc4 As IHTMLDocument4
        Dim objResult As IHTMLDocument2
        Dim lngStart1 As Long
        Dim lngEnd As Long

        '最初の目印
        Const Part1Start As String = "<TD noWrap align=left><A href=""/q?s="
        '２つめの目印
        Const Part1End As String = "&amp;d=t"">"
        Const Part2Start As String = "<TD noWrap align=left><SMALL>"
        Const Part2End As String = "</SMALL></TD>"

        Dim lngCount As Long

        ' Reset first so a timeout or error reports Hit 0 and ResultStatus False; the arrays are
        ' not cleared on timeout.
        mlngStartHTML = 0
        mintHit = 0
        mbooResultStatus = False

        objDoc = objHTMLDoc
        objDoc4 = objHTMLDoc
        objDoc.write("<html></html>")
        objDoc.close()

        '指定されたURLより通信し、ドキュメントを取得する
        objResult = objDoc4.createDocumentFromUrl(gstrFncSearchURL(mstrSearchString), vbNullString)

        '取得完了まで待つ　
        If mdblTimeOut = 0 Then
            ' The deadline is on the module's Stopwatch Timer: with TimeOut 0 and Timer at 42.0,
            ' polling stops once Timer passes 52.0.
            dblTimer = Timer + READY_TIME
        Else
            dblTimer = Timer + mdblTimeOut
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

        '完了しない場合
        If booComplete = False Then
            mbooResultStatus = False
            objDoc4 = Nothing
            objResult = Nothing
            Exit Sub
        End If

        'ドキュメントから本文のHTML文字列を取得する
        mstrBodyHTML = CStr(CType(objResult, Object).documentElement.outerHTML)
        ' Markers before this keyword are ignored. If the keyword is absent this is 0, and the
        ' module's InStr returns 0 for start 0, which gives zero hits.
        mlngStartHTML = InStr(1, mstrBodyHTML, STARTHTML_KEYWORD)

        '目印を探す
        lngStart1 = InStr(mlngStartHTML, mstrBodyHTML, Part1Start)
        ' This exit skips setting ResultStatus True, so an empty result reads like a failure: Hit
        ' 0 and ResultStatus False.
        If lngStart1 = 0 Then
            '0件なら(0は元の値)
            mintHit = 0
            ReDim mstrCode(0)
            ReDim mstrFinanceName(0)
            Exit Sub
        End If
        lngEnd = InStr(lngStart1, mstrBodyHTML, Part1End)
        If lngStart1 = 0 Then
            '0件として扱う
            mintHit = 0
            ReDim mstrCode(0)
            ReDim mstrFinanceName(0)
        Else
            'リンク数分の配列を作る
            ReDim mstrCode(objResult.links.length)
            ReDim mstrFinanceName(objResult.links.length)

            lngStart1 = InStr(lngStart1, mstrBodyHTML, Part1Start)
            lngEnd = InStr(lngStart1, mstrBodyHTML, Part1End)

            lngCount = 0
            While (lngStart1 <> 0)
                ' Text of at most 6 characters is kept as a code: 1234.t (6) is taken, and
                ' 1234.abc (8) is skipped along with its name. The name is the first
                ' Part2Start..Part2End span after the code.
                If Len(Mid(mstrBodyHTML, lngStart1 + Len(Part1Start), lngEnd - lngStart1 - Len(Part1Start))) <= 6 Then
                    'コード取得
                    mstrCode(lngCount) = Mid((mstrBodyHTML), lngStart1 + Len(Part1Start), lngEnd - lngStart1 - Len(Part1Start))
                    'コード取得分をスキップ
                    lngStart1 = lngEnd
                    '目印を探す
                    lngStart1 = InStr(lngStart1, mstrBodyHTML, Part2Start)
                    lngEnd = InStr(lngStart1, mstrBodyHTML, Part2End)

                    '銘柄名取得
                    mstrFinanceName(lngCount) = Mid(mstrBodyHTML, lngStart1 + Len(Part2Start), lngEnd - lngStart1 - Len(Part2Start))
                    lngCount = lngCount + 1
                End If
                lngStart1 = lngEnd
                lngStart1 = InStr(lngStart1, mstrBodyHTML, Part1Start)
                If lngStart1 Then
                    lngEnd = InStr(lngStart1, mstrBodyHTML, Part1End)
                End If
            End While
            ' 3 codes give mintHit 2, arrays 0..2, and Hit 3 after the increment below. With none
            ' kept, mintHit -1 empties both arrays, and Hit ends at 0 with ResultStatus True.
            mintHit = lngCount - 1

            ReDim Preserve mstrCode(mintHit)
            ReDim Preserve mstrFinanceName(mintHit)
        End If

        mintHit = mintHit + 1   '１ベースなので
        mbooResultStatus = True
        Exit Sub

File_Err:
        mintHit = 0
        ReDim mstrCode(0)
        ReDim mstrFinanceName(0)
    End Sub

    'ドキュメントの本文の返却
    Public Function BodyHTMLGet()
        ' Returns the HTML of the last page that completed; a timed-out call leaves the previous
        ' page's text.
        BodyHTMLGet = mstrBodyHTML
    End Function
End Class
