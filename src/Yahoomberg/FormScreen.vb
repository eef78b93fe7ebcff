' A Windows Forms screen that lays out market values, scrolling text, a news line, a photo browser
' and a candle chart, with a context menu attached. The constructor builds the controls, and the
' Dispose override releases them. The private fields hold state shared by the other parts of this
' partial class: fetched and setting data structures, list and scroll indices, two display flags
' and five URL slots.
#Region "-----FormScreen 『汎用データ監視スクリーン』-----"
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and places every control declared below, so the WithEvents
    ''' fields stay Nothing until this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, and managed components must
        ' not be touched; components is Nothing when no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both branches so the form's handle and child controls are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The fields come in groups of three: a Panel, a Label with the matching suffix, and a
    ''' numbered Label. Declaring them WithEvents lets handlers bind to them with Handles clauses.
    ''' </summary>
    Friend WithEvents PanelUriKehai As System.Windows.Forms.Panel
    Friend WithEvents LabelUriKehai As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PanelYasuNe As System.Windows.Forms.Panel
    Friend WithEvents LabelYasuNe As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PanelTakaNe As System.Windows.Forms.Panel
    Friend WithEvents LabelTakaNe As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents PanelHajimeNe As System.Windows.Forms.Panel
    Friend WithEvents LabelHajimeNe As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PanelJikaSougaku As System.Windows.Forms.Panel
    Friend WithEvents LabelJikaSougaku As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PanelDekidaka As System.Windows.Forms.Panel
    Friend WithEvents LabelDekidaka As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' These three labels are declared in the order 4, 3, 5; nothing here depends on that order.
    ''' </summary>
    Friend WithEvents Label1Scroll4 As System.Windows.Forms.Label
    Friend WithEvents Label1Scroll3 As System.Windows.Forms.Label
    Friend WithEvents Label1Scroll5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents WebBrowserPhoto As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' The Global prefix is required because this field is also named CandleChart and would
    ''' otherwise hide the namespace of the same name.
    ''' </summary>
    Friend WithEvents CandleChart As Global.CandleChart.CandleChart
    Friend WithEvents LabelNewsText As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

#Region "メンバー"
    ''' <summary>  
    ''' 汎用データ取得データ構造
    ''' </summary>    
    Private mtypScreenDataGet As TypeC_ScreenDataGet

    '// ニュースリストインデックス2012/7/24
    Dim mlngDetailsIndex As Long

    '// ニュースリストインデックス2012/11/13
    Private mlngNewsIndex As Long

    '// データ表示フラグ2012/9/24
    Private mbooShowFlag As Boolean

    '// データ表示フラグ2012/10/2
    Private mbooShowFlag2 As Boolean

    '// スクロールインデックス
    Private mlngScroolIndex1 As Long

    '// 日経新聞スクロールインデックス
    Private mlngNewsScroolIndex As Long

    ''' <summary>  
    ''' 汎用設定取得データ構造
    ''' </summary>    
    Private mtypScreenSettingGet As TypeC_ScreenSettingGet

    ''' <summary>  
    ''' 銘柄URL
    ''' </summary> 
    Private mFinanceURL(4) As String
#End Region

End Class
#End Region
