''' <summary>
''' Opens this project's settings key, HKEY_CURRENT_USER\Software\ExcelWorkbook6, for writing. The
''' key is created when it is missing.
''' </summary>
Friend Module GlobalRegistry

    Public Function OpenRegistry() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\ExcelWorkbook6")
    End Function

End Module
