Module Constant

    'フレームワークのバージョン
    Public Const Framework_Version As String = "1.1.0"  '.NET版

    ''' <summary>
    ''' Seconds the readers wait for a page when TimeOut is 0.
    ''' </summary>
    Public Const READY_TIME As Integer = 10

End Module
