Option Explicit On
Imports System.Configuration

''' <summary>
''' Shared wrappers over appSettings keys. Both new-message properties read and write the same key.
''' </summary>
Public Class ClsAppData

#Region "Properties"

    ''' <summary>
    ''' Get or set number specifying from email address for missed notification email alert
    ''' </summary> 
    Public Shared Property MissedNotificationEmailFrom() As String
        Get
            Return System.Configuration.ConfigurationManager.AppSettings("MissedNotificationEmailFrom")
        End Get
        Set(ByVal value As String)
            WriteAppSettingKey("MissedNotificationEmailFrom", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Get or set number specifying time lapse between Desktop Agent Missed message alerts
    ''' </summary> 
    Public Shared Property DesktopAlertLoopTime() As Double
        Get
            ' Stored in minutes and returned in milliseconds: 5 becomes 300000.
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DesktopAlertLoopTime"), Double) * 60000 'We want minutes * 60000 miliseconds
        End Get
        Set(ByVal value As Double)
            WriteAppSettingKey("DesktopAlertLoopTime", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Get or set number specifying time lapse between checks for new messages being received
    ''' </summary> 
    Public Shared Property DesktopNewMessageAlertLoopTimeInSecs() As Double
        Get
            ' Stored in seconds and returned in milliseconds: 30 becomes 30000.
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DesktopNewMessageAlertLoopTime"), Double) * 1000 'We want seconds * 1000 miliseconds
        End Get
        Set(ByVal value As Double)
            WriteAppSettingKey("DesktopNewMessageAlertLoopTime", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Get or set number specifying time lapse between checks for new messages being received
    ''' </summary> 
    Public Shared Property DesktopNewMessageAlertLoopTimeInMins() As Double
        Get
            ' The shared key holds seconds, so the interval is seconds * 1000 milliseconds.
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DesktopNewMessageAlertLoopTime"), Double) * 1000
        End Get
        Set(ByVal value As Double)
            ' The shared key holds seconds, so minutes are multiplied by 60 before saving: 2
            ' minutes is stored as 120.
            WriteAppSettingKey("DesktopNewMessageAlertLoopTime", (value * 60).ToString)
        End Set
    End Property

    ''' <summary>
    ''' Get number specifying time lapse in minutes between Desktop Agent Missed message alerts
    ''' </summary> 
    Public Shared ReadOnly Property DesktopAlertLoopTimeInMinute() As Double
        Get
            ' Returns the stored minutes with no conversion.
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DesktopAlertLoopTime"), Double) 'We want minutes 
        End Get
    End Property

    ''' <summary>
    ''' Get or set number specifying default company trade as link for Agent Status page
    ''' </summary> 
    Public Shared Property DefaultCompanyTradeAsLinkID() As Long
        Get
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DefaultCompanyTradeAsLinkID"), Long)
        End Get
        Set(ByVal value As Long)
            WriteAppSettingKey("DefaultCompanyTradeAsLinkID", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Set or clear specifying default company trade as link for Agent Status page when user no longer has access
    ''' </summary> 
    Public Shared Sub RemoveDefaultCompanyTradeAsLinkID()
        Try
            ' Zero is the cleared value. Errors are ignored so that clearing never throws.
            WriteAppSettingKey("DefaultCompanyTradeAsLinkID", "0")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Get or set number specifying default Refer To for Agent Status page
    ''' </summary> 
    Public Shared Property DefaultReferToID() As Long
        Get
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DefaultReferToID"), Long)
        End Get
        Set(ByVal value As Long)
            WriteAppSettingKey("DefaultReferToID", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Get or set number specifying default Enquiry Type for Agent Status page
    ''' </summary>
    Public Shared Property DefaultEnquiryTypeID() As Long
        Get
            Return CType(System.Configuration.ConfigurationManager.AppSettings("DefaultEnquiryTypeID"), Long)
        End Get
        Set(ByVal value As Long)
            WriteAppSettingKey("DefaultEnquiryTypeID", value.ToString)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Write AppSetting to config file
    ''' </summary>
    Public Shared Sub WriteAppSettingKey(ByVal strKeyName As String, ByVal strValue As String)
        Try
            ' ConfigurationUserLevel.None writes to the application's own config file, not to a
            ' per-user copy.
            Dim objConfiguration As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

            Dim objAppSettingsSection As AppSettingsSection = objConfiguration.AppSettings

            ' This is Nothing when the key is absent, which makes the next line throw.
            Dim objAppSettingkeyElement As KeyValueConfigurationElement = objAppSettingsSection.Settings(strKeyName)

            objAppSettingkeyElement.Value = strValue
            objConfiguration.Save(ConfigurationSaveMode.Modified)
            ' Without this refresh, later AppSettings reads return the cached value from before
            ' the save.
            ConfigurationManager.RefreshSection("appSettings")
        Catch ex As Exception
            ' Any failure is reported as a missing key and the original exception is dropped. Keys
            ' are never added, so each one must already exist in the config file.
            Throw New Exception("Configuration Key Name not Found : " & strKeyName)
        End Try
    End Sub

End Class
