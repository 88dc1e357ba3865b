''' <summary>
''' Program-wide values. Those kept in the config file are read from it when the program starts.
''' </summary>
Module ApplicationVariables
    Public gResult As Integer = 0
    Public CurrentUser As PhoneMonitoringBO.xUsers

    Public gStringConnection As String = clsAppconfigSettings.ReadSetting("ConnectionString")
    Public gStrFirstTimeRun As String = clsAppconfigSettings.ReadSetting("FirstRun")
    Public gStrSoftwareVersion As String = clsAppconfigSettings.ReadSetting("SoftwareVersion")
    Public gApplicationFolderName As String = "ValvaRio"
    Public gStrDatabaseName As String = "ValvaRio"

    ' The creation script holds these folders; the enterprise dialog puts its own in their place.
    Public gStrPresetDBFilePath As String = "C:\SQLData\Data"
    Public gStrDBFilePath As String = "C:\SQLData\Data"
    Public gStrPresetDBLogPath As String = "C:\SQLData\Log"
    Public gStrDBLogPath As String = "C:\SQLData\Log"

    ' Name of the Defaults row that holds the attachment folder.
    Public gstrSavePath As String = ""
    Public gSmtpHost As String = ""
    Public gEMailSentFrom As String = ""
    Public gEMailUserName As String = ""
    Public gEmailPassword As String = ""
    Public gChilkatUnlockCode As String = ""

    Public gCompanyType As String = ""
    Public gContactID As Long = 0
    Public gAttachmentID As Long = 0
    Public gAttachmentForiegnID As Long = 0
    Public gAttachmentTypeID As Long = 0
    Public gAddressTypeID As Long = 0

    ' Report parameters, set by the report screens and read by frmReportViewer.
    Public gCallStartDate As Date
    Public gCallEndDate As Date
    Public gRptFileName As String = ""
    Public gSelectedCompany As String = ""
    Public gSelectedCompanyID As String = ""
    Public gSelectAll As Boolean = False

    Public ReadOnly Property gUserID As Long
        Get
            If CurrentUser Is Nothing Then Return 0
            Return CurrentUser.UserID
        End Get
    End Property

    Public Sub ClearCompanySelection()
        gSelectedCompany = ""
        gSelectedCompanyID = ""
    End Sub
End Module
