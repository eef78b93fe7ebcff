''' <summary>
''' Builds Yahoo Japan page addresses for a finance code by joining fixed URL prefixes with the
''' code. The company and bulletin-board links keep only the part of the code before its first
''' period.
''' </summary>
Public Class BasicService

    Default Public ReadOnly Property LinkBasicURL(ByVal strFinanceCode As String, ByVal strParameter As String) As String
        Get
            ' As the default property, this can be read as service(code, param), with both
            ' arguments appended as given.
            Return "http://quote.yahoo.co.jp/q?s=" & strFinanceCode & "&d=" & strParameter
        End Get
    End Property

    Public ReadOnly Property LinkNewsURL(ByVal strFinanceCode As String) As String
        Get
            Return "http://biz.yahoo.co.jp/news?s=" & strFinanceCode
        End Get
    End Property

    Public ReadOnly Property LinkCompanyURL(ByVal strFinanceCode As String) As String
        Get
            ' For "7203.T", InStr returns 5, so Mid keeps the first 4 characters, "7203", and Trim
            ' strips surrounding spaces. A code with no period gives Mid a length of -1, which
            ' raises ArgumentException.
            Return "http://profile.yahoo.co.jp/biz/fundamental/" & Trim(Mid(strFinanceCode, 1, InStr(strFinanceCode, ".") - 1)) & ".html"
        End Get
    End Property

    Public ReadOnly Property LinkBulletinBoardURL(ByVal strFinanceCode As String) As String
        Get
            ' Uses the same prefix extraction as the company link, but without Trim, so any spaces
            ' before the period stay in the board name.
            Return "http://messages.yahoo.co.jp/?action=q&board=" & Mid(strFinanceCode, 1, InStr(strFinanceCode, ".") - 1)
        End Get
    End Property

    Public ReadOnly Property LinkJavaChartURL(ByVal strFinanceCode As String) As String
        Get
            Return "http://achart.yahoo.co.jp/chart.html?s=" & strFinanceCode
        End Get
    End Property

    Public ReadOnly Property FrameworkVersion() As String
        Get
            Return Framework_Version
        End Get
    End Property

End Class
