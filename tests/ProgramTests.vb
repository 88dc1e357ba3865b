Imports System.IO

''' <summary>
''' Checks start-up seeding, the login form, config backup and restore, appSettings access,
''' alert-time unit conversions and privilege sections, mostly by running the program's private
''' handlers and reading its global ApplicationVariables.
''' </summary>
Public Class ProgramTests
    ''' <summary>
    ''' Joins the row counts of twelve lookup tables in a fixed order, so one string compares them
    ''' all; the table names are fixed and pasted into the SQL.
    ''' </summary>
    Private Shared Function LookupCounts() As String
        Return String.Join(",", {"xStatus", "xCompanyType", "CallStatus", "CallPriority", "CallReferral", "CallEnquiryType", "xAddressTypes", "xPrivilege", "xSalutation", "xState", "xCountry", "xDefault"}.Select(Function(t) Count("SELECT COUNT(*) FROM [" & t & "]").ToString))
    End Function

    <Fact>
    Public Sub StartUpSeedsTheLookupRowsOnce()
        CreateSeeded()
        Assert.Equal("4,5,4,3,1,1,2,3,4,7,1,7", LookupCounts())
        Assert.Equal(4, clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID)
        ' Running the seeding a second time must leave every count unchanged, so a later start-up
        ' does not duplicate lookup rows.
        RunPrivate(GetType(ApplicationVariables).Assembly.GetType("mdlStartUp"), "LoadProgramDefaults")
        Assert.Equal("4,5,4,3,1,1,2,3,4,7,1,7", LookupCounts())
        Assert.Equal("Document Path", ApplicationVariables.gstrSavePath)
    End Sub

    ''' <summary>
    ''' Drives the login form's private OK_Click with the given entries and returns the texts of any
    ''' message boxes it showed, each answered OK; an empty list means none appeared. gResult and
    ''' CurrentUser are reset first so each attempt's outcome is its own.
    ''' </summary>
    Private Shared Function TryLogin(ByVal strName As String, ByVal strPassword As String, Optional ByVal blnRemember As Boolean = False) As List(Of String)
        Dim frm As New frmLogin(True)
        frm.txtUsername.Text = strName
        frm.txtPassword.Text = strPassword
        frm.chkSaveLogOn.Checked = blnRemember
        ApplicationVariables.gResult = -1
        ApplicationVariables.CurrentUser = Nothing
        Return Answer(Sub() RunPrivate(frm, "OK_Click", frm, EventArgs.Empty))
    End Function

    <Fact>
    Public Sub SeededAdministratorLogsIn()
        CreateSeeded()
        Assert.Empty(TryLogin("admin", "admin"))
        Assert.Equal(1, ApplicationVariables.gResult)
        Assert.Equal(1L, ApplicationVariables.CurrentUser.PrivilegeID)
        ' After login the SMTP host global holds the seeded SmtpServer default.
        Assert.Equal("My SMTP Server", ApplicationVariables.gSmtpHost)
    End Sub

    <Fact>
    Public Sub LoginRefusesBlankNameWrongPasswordAndInactiveUser()
        CreateSeeded()
        Assert.Equal({"Blank User Name"}, TryLogin("", "admin"))
        Assert.Equal({"Error Incorrect Logon"}, TryLogin("admin", "wrong"))
        ' Deactivating every user makes even the right password fail, with the same message as a
        ' wrong one, and CurrentUser stays Nothing.
        clsDatabaseFunctions.DbExecute("UPDATE [xUsers] SET [UserIsActive] = 0")
        Assert.Equal({"Error Incorrect Logon"}, TryLogin("admin", "admin"))
        Assert.Null(ApplicationVariables.CurrentUser)
        ' Pointing the connection at a missing database turns the failure into a single box
        ' starting "Error: " and sets gResult to 0.
        ApplicationVariables.gStringConnection = ApplicationVariables.gStringConnection.Replace(ApplicationVariables.gStrDatabaseName, "NoSuchDatabase")
        Assert.StartsWith("Error: ", TryLogin("admin", "admin").Single)
        Assert.Equal(0, ApplicationVariables.gResult)
    End Sub

    <Fact>
    Public Sub RememberMeFillsTheNextLogin()
        CreateSeeded()
        Try
            ' Logging in with remember-me checked stores UserName and Password settings; a form
            ' built with False reads them when shown, fills the name and logs in, setting gResult
            ' to 1. The Finally removes both settings so later tests do not start logged in.
            TryLogin("admin", "admin", True)
            Dim frm As New frmLogin(False)
            ApplicationVariables.gResult = -1
            frm.Show()
            Assert.Equal("admin", frm.txtUsername.Text)
            Assert.Equal(1, ApplicationVariables.gResult)
        Finally
            clsAppconfigSettings.RemoveSetting("UserName")
            clsAppconfigSettings.RemoveSetting("Password")
        End Try
    End Sub

    <Fact>
    Public Sub RestoreConfigBringsBackTheLastWorkingSettings()
        Dim strGood As String = Create()
        Dim strConfig As String = GetType(ApplicationVariables).Assembly.Location & ".config"
        Dim strFolder As String = "ValvaRioTest" & Environment.TickCount
        ' BackUpConfig keeps its copy in this folder under local application data, under the
        ' config's file name; the tick count keeps the folder unique per run.
        Dim strBackup As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), strFolder, Path.GetFileName(strConfig))
        Try
            File.WriteAllText(strConfig, "<configuration><appSettings><add key=""ConnectionString"" value=""" & strGood & """ /></appSettings></configuration>")
            clsGeneralMethods.BackUpConfig(strFolder)
            File.WriteAllText(strConfig, "<configuration><appSettings><add key=""ConnectionString"" value=""broken"" /></appSettings></configuration>")
            ApplicationVariables.gStringConnection = ""
            ' Restoring copies the backed-up config over the broken one and reloads the connection
            ' string global from it.
            Assert.True(clsGeneralMethods.RestoreConfig(strFolder))
            Assert.Equal(strGood, ApplicationVariables.gStringConnection)
            Assert.Contains(strGood, File.ReadAllText(strConfig))

            ' A backup whose catalog does not exist is refused, and so is a folder holding no
            ' backup.
            File.WriteAllText(strBackup, File.ReadAllText(strConfig).Replace(strGood, strGood.Replace("Catalog=", "Catalog=Missing")))
            Assert.False(clsGeneralMethods.RestoreConfig(strFolder))
            Assert.False(clsGeneralMethods.RestoreConfig(strFolder & "None"))
        Finally
            File.Delete(strConfig)
            Directory.Delete(Path.GetDirectoryName(strBackup), True)
        End Try
    End Sub

    <Fact>
    Public Sub AppconfigSettingsAddReplaceAndRemoveKeys()
        Assert.Null(clsAppconfigSettings.ReadSetting("TestKey"))
        clsAppconfigSettings.WriteSetting("TestKey", "one")
        clsAppconfigSettings.WriteSetting("TestKey", "two")
        Assert.Equal("two", clsAppconfigSettings.ReadSetting("TestKey"))
        clsAppconfigSettings.RemoveSetting("TestKey")
        Assert.Null(clsAppconfigSettings.ReadSetting("TestKey"))
    End Sub

    <Fact>
    Public Sub AppDataConvertsUnitsAndRefusesMissingKeys()
        Dim strMinutes As String = clsAppconfigSettings.ReadSetting("DesktopAlertLoopTime")
        Dim strSeconds As String = clsAppconfigSettings.ReadSetting("DesktopNewMessageAlertLoopTime")
        Try
            ' The alert loop time is stored in minutes and read in milliseconds, 1 minute giving
            ' 60000; the new-message time is stored in seconds and both of its getters give
            ' milliseconds.
            Assert.Equal(CDbl(strMinutes) * 60000, ClsAppData.DesktopAlertLoopTime)
            Assert.Equal(CDbl(strMinutes), ClsAppData.DesktopAlertLoopTimeInMinute)
            Assert.Equal(CDbl(strSeconds) * 1000, ClsAppData.DesktopNewMessageAlertLoopTimeInSecs)
            Assert.Equal(CDbl(strSeconds) * 1000, ClsAppData.DesktopNewMessageAlertLoopTimeInMins)
            ' The minutes setter stores seconds, so 2 becomes "120", while the
            ' DesktopAlertLoopTime setter stores its value unchanged.
            ClsAppData.DesktopNewMessageAlertLoopTimeInMins = 2
            Assert.Equal("120", clsAppconfigSettings.ReadSetting("DesktopNewMessageAlertLoopTime"))
            ClsAppData.DesktopAlertLoopTime = 5
            Assert.Equal("5", clsAppconfigSettings.ReadSetting("DesktopAlertLoopTime"))
            ' A key not found in the configuration raises a plain Exception that names it; the
            ' Finally writes the original values back.
            Dim ex = Assert.Throws(Of Exception)(Sub() ClsAppData.WriteAppSettingKey("NoSuchKey", "1"))
            Assert.Equal("Configuration Key Name not Found : NoSuchKey", ex.Message)
        Finally
            ClsAppData.WriteAppSettingKey("DesktopAlertLoopTime", strMinutes)
            ClsAppData.WriteAppSettingKey("DesktopNewMessageAlertLoopTime", strSeconds)
        End Try
    End Sub

    <Fact>
    Public Sub PrivilegesGrantTheirSections()
        Dim Read = ClsUserPermission.PermissionType.Read, Write = ClsUserPermission.PermissionType.Write, Delete = ClsUserPermission.PermissionType.Delete
        Dim admin As New ClsUserPermission(1), general As New ClsUserPermission(2), guest As New ClsUserPermission(3)
        Assert.True(admin.HasAccess(Delete, ClsUserPermission.Section.Administrations))
        Assert.False(general.HasAccess(Read, ClsUserPermission.Section.Administrations))
        Assert.False(general.HasAccess(Read, ClsUserPermission.Section.Maintenance))
        Assert.True(general.HasAccess(Write, ClsUserPermission.Section.Contacts))
        Assert.False(general.HasAccess(Delete, ClsUserPermission.Section.Contacts))
        Assert.False(general.HasAccess(Write, ClsUserPermission.Section.Reports))
        Assert.True(guest.HasAccess(Read, ClsUserPermission.Section.Reports))
        Assert.False(guest.HasAccess(Read, ClsUserPermission.Section.PhoneMonitoring))
    End Sub
End Class
