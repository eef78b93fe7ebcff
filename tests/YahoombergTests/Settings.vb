''' <summary>
''' Puts the program's settings in the registry (Mono keeps it under the test run's own HOME).
''' </summary>
Friend Module Settings

    Friend Sub ResetSettings()
        ' Passing False means a missing key raises no error, so the next read falls back to
        ' first-run defaults.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Telroro", False)
    End Sub

    ''' <summary>
    ''' Builds settings with fixed speeds and display flags. A term of 0 turns the chart off with no
    ''' term flag set; 30, 90 or 180 sets only the matching flag.
    ''' </summary>
    Friend Function SettingsOf(ByVal strCodes1 As String(), ByVal strCodes2 As String(), ByVal lngTerm As Long) As TypeC_RegistrySet
        Dim typSet As TypeC_RegistrySet = Nothing
        typSet.strFinanceCode1 = New ArrayList(strCodes1)
        typSet.strFinanceCode2 = New ArrayList(strCodes2)
        typSet.booTorihikiNe = True
        typSet.booZenHi = True
        typSet.booNewsPbus = True
        typSet.booNewsTbusall = True
        typSet.lngSpeed1 = 10
        typSet.lngSpeed2 = 5
        typSet.booChart = lngTerm <> 0
        typSet.booTerm30 = lngTerm = 30
        typSet.booTerm90 = lngTerm = 90
        typSet.booTerm180 = lngTerm = 180
        Return typSet
    End Function

    Friend Sub SaveSettings(ByVal strCodes1 As String(), ByVal strCodes2 As String(), ByVal lngTerm As Long)
        ' Resetting first ensures that no value left by an earlier test survives into the new
        ' settings.
        ResetSettings()
        C_ConfigSet(SettingsOf(strCodes1, strCodes2, lngTerm))
    End Sub

End Module
