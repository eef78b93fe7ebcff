Imports FinanceFrameworkNet

Public Class FinanceUrlTests

    <Fact>
    Public Sub CheckFinanceCodeNeedsADot()
        ' A code is valid only when it contains a dot; an empty string and Nothing both fail.
        Assert.True(InternalModule.gbooFncCheckFinanceCode("4689.t"))
        Assert.False(InternalModule.gbooFncCheckFinanceCode("4689"))
        Assert.False(InternalModule.gbooFncCheckFinanceCode(""))
        Assert.False(InternalModule.gbooFncCheckFinanceCode(Nothing))
    End Sub

    <Fact>
    Public Sub UrlBuildersFormatTheirParameters()
        ' The code is trimmed before it goes into the quote URL.
        Assert.Equal("http://quote.yahoo.co.jp/q?s=4689.t&d=t", InternalModule.gstrFncBasisURL(" 4689.t "))
        ' The from date is split into c, a and b and the to date into f, d and e, with months and
        ' days unpadded; the unit goes in g and the number 50 in y.
        Assert.Equal("http://table.yahoo.co.jp/t?c=2026&a=1&b=5&f=2026&d=3&e=9&g=d&s=4689.t&y=50&z=4689.t",
                     InternalModule.gstrFncTimeURL("4689.t", #1/5/2026#, #3/9/2026#, "d", 50))
        ' An empty type adds no ty parameter, the date is written as yyyyMMdd, and the page number
        ' goes last.
        Assert.Equal("http://headlines.yahoo.co.jp/hl?c=bus_all&t=l&d=20260105&p=2",
                     InternalModule.gstrFncNewsURL("", "bus_all", #1/5/2026#, 2))
        ' The type "p" adds ty=p before the other parameters.
        Assert.Equal("http://headlines.yahoo.co.jp/hl?c=bus&ty=p&t=l&d=20260105&p=0",
                     InternalModule.gstrFncNewsURL("p", "bus", #1/5/2026#, 0))
        ' EUC-JP bytes of ヤフー, and a space as "+".
        Assert.Equal("http://quote.yahoo.co.jp/q?s=%a5%e4%a5%d5%a1%bc+a&d=v1&k=c3&h=on&z=m",
                     InternalModule.gstrFncSearchURL("ヤフー a"))
    End Sub

    <Fact>
    Public Sub BasicServiceLinksForACode()
        Dim objService As New BasicService
        ' The default property takes the code and the value that is placed after d= in the quote
        ' URL.
        Assert.Equal("http://quote.yahoo.co.jp/q?s=4689.t&d=t", objService("4689.t", "t"))
        Assert.Equal("http://biz.yahoo.co.jp/news?s=4689.t", objService.LinkNewsURL("4689.t"))
        ' The company and board URLs use only the part of the code before the dot.
        Assert.Equal("http://profile.yahoo.co.jp/biz/fundamental/4689.html", objService.LinkCompanyURL("4689.t"))
        Assert.Equal("http://messages.yahoo.co.jp/?action=q&board=4689", objService.LinkBulletinBoardURL("4689.t"))
        Assert.Equal("http://achart.yahoo.co.jp/chart.html?s=4689.t", objService.LinkJavaChartURL("4689.t"))
        Assert.Equal("1.1.0", objService.FrameworkVersion)
    End Sub

End Class
