Imports System.Configuration

''' <summary>
''' Reads and writes appSettings keys of the program's own config file (App.exe.config).
''' </summary>
Module clsAppconfigSettings

    Public Function ReadSetting(ByVal strKey As String) As String
        Return ConfigurationManager.AppSettings(strKey)
    End Function

    Public Sub WriteSetting(ByVal strKey As String, ByVal strValue As String)
        Dim objConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        objConfig.AppSettings.Settings.Remove(strKey)
        objConfig.AppSettings.Settings.Add(strKey, strValue)
        objConfig.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    Public Sub RemoveSetting(ByVal strKey As String)
        Dim objConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        objConfig.AppSettings.Settings.Remove(strKey)
        objConfig.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

End Module
