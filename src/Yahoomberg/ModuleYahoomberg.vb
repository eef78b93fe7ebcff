Module ModuleYahoomberg

    ''' <summary>
    ''' FormConfig sets this True when OK saved the settings and False on Cancel, so the screen
    ''' can tell whether it must take new settings.
    ''' </summary>
    Public LinkConfigStatus As Boolean

    'プログラムの開始
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New FormScreen)
    End Sub

End Module
