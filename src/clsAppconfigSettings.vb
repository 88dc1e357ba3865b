Imports System.Configuration

''' <summary>
''' Reads and writes appSettings keys of the program's own config file (App.exe.config).
''' </summary>
Module clsAppconfigSettings

    ''' <summary>Reads the file itself: Mono keeps ConfigurationManager.AppSettings as first read, refresh or not.</summary>
    Public Function ReadSetting(ByVal strKey As String) As String
        Dim objSetting As KeyValueConfigurationElement = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings(strKey)
        Return If(objSetting Is Nothing, Nothing, objSetting.Value)
    End Function

    Public Sub WriteSetting(ByVal strKey As String, ByVal strValue As String)
        Dim objConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        If objConfig.AppSettings.Settings(strKey) Is Nothing Then
            objConfig.AppSettings.Settings.Add(strKey, strValue)
        Else
            objConfig.AppSettings.Settings(strKey).Value = strValue
        End If
        objConfig.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    Public Sub RemoveSetting(ByVal strKey As String)
        Dim objConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        objConfig.AppSettings.Settings.Remove(strKey)
        ' Saved in full: under Mono a removal saved as Modified empties the whole section.
        objConfig.Save(ConfigurationSaveMode.Full)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

End Module
