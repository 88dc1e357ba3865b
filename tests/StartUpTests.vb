Imports System.Data.SqlClient

''' <summary>
''' Checks how the program creates and configures its database: the first run in single mode, the
''' enterprise and connection dialogs, the creation script and the splitting of scripts into
''' batches. Each dialog test puts back the config settings it changes.
''' </summary>
Public Class StartUpTests
    ''' <summary>
    ''' Connection to the server's master database, used to create databases outside the program and
    ''' to check what the creation script left there.
    ''' </summary>
    Private Const Master As String = "Data Source=.\SQLEXPRESS;Initial Catalog=master;User ID=sa"

    ''' <summary>A new empty database named in gStrDatabaseName, standing in for the one the creation script names.</summary>
    Private Shared Sub NewEmptyDatabase()
        ' The process ID and tick count keep the name unique, and setting the global makes the
        ' program's creation code target this database.
        ApplicationVariables.gStrDatabaseName = "S" & Process.GetCurrentProcess.Id & "_" & Environment.TickCount
        SQLHelper.ExecuteNonQuery(Master, CommandType.Text, "CREATE DATABASE [" & ApplicationVariables.gStrDatabaseName & "]")
    End Sub

    ''' <summary>Runs the action and puts the config's connection string and first-run flag back afterwards.</summary>
    Private Shared Sub KeepingSettings(ByVal action As Action)
        ' Reads both settings before the action and writes them back in the Finally, so config
        ' writes made by the program do not reach later tests, even when an assertion fails.
        Dim strConnection As String = clsAppconfigSettings.ReadSetting("ConnectionString"), strFirstRun As String = clsAppconfigSettings.ReadSetting("FirstRun")
        Try
            action()
        Finally
            clsAppconfigSettings.WriteSetting("ConnectionString", strConnection)
            clsAppconfigSettings.WriteSetting("FirstRun", strFirstRun)
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunInSingleModeCreatesTheDatabaseSavesItAndAsksForARestart()
        ' No database has this name yet, so the connection check below returns False rather than
        ' throwing.
        ApplicationVariables.gStrDatabaseName = "S" & Process.GetCurrentProcess.Id & "_" & Environment.TickCount
        ' As at the program's start, the database is looked for before it is there.
        Assert.False(clsGeneralMethods.ConnectToDatabase("Data Source=.\SQLEXPRESS;Initial Catalog=" & ApplicationVariables.gStrDatabaseName & ";Persist Security Info=True;User ID=sa;Password=CHANGE_ME"))
        ' The empty database is created only after that check, so the first-run code finds a
        ' database to fill.
        SQLHelper.ExecuteNonQuery(Master, CommandType.Text, "CREATE DATABASE [" & ApplicationVariables.gStrDatabaseName & "]")
        ' FirstRun "1" together with version "Single" sends CheckFirstTimeRun down its single-mode
        ' creation path.
        ApplicationVariables.gStrFirstTimeRun = "1"
        ApplicationVariables.gStrSoftwareVersion = "Single"
        KeepingSettings(Sub()
                            Dim forms As New List(Of String), texts As List(Of String)
                            ' This timer answers the program's own dialogs while Answer's timer
                            ' answers the message boxes; both tick inside the modal loops. The
                            ' connection-lost form gets OK and the restart screen is closed, and
                            ' each name is recorded in order.
                            Using t As New Timer With {.Interval = 50}
                                AddHandler t.Tick, Sub()
                                                       For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible).ToList
                                                           If TypeOf f Is frmDatabaseConnectionLost Then forms.Add(f.Name) : f.DialogResult = DialogResult.OK
                                                           If TypeOf f Is frmRestartScreen Then forms.Add(f.Name) : f.Close()
                                                       Next
                                                   End Sub
                                t.Start()
                                texts = Answer(Sub() CheckFirstTimeRun(False))
                            End Using
                            ' The connection-lost form must appear before the restart screen.
                            Assert.Equal({"frmDatabaseConnectionLost", "frmRestartScreen"}, forms)
                            Assert.Equal({"Database and Tables Created. You need to exit and restart application to apply new settings !"}, texts)
                            Assert.Equal(ApplicationVariables.gStringConnection, clsAppconfigSettings.ReadSetting("ConnectionString"))
                            Assert.Equal(ApplicationVariables.gStrDatabaseName, New SqlConnectionStringBuilder(ApplicationVariables.gStringConnection).InitialCatalog)
                            ' FirstRun is set to "0" after creation, and the scripts leave exactly
                            ' one user.
                            Assert.Equal("0", clsAppconfigSettings.ReadSetting("FirstRun"))
                            Assert.Equal(1, Count("SELECT COUNT(*) FROM [xUsers]"))
                        End Sub)
    End Sub

    <Fact>
    Public Sub EnterpriseCreationRefusesAnEmptyServerThenCreatesTheTablesWithTheChosenFolders()
        NewEmptyDatabase()
        Dim frm As New frmDatabaseEnterprise
        KeepingSettings(Sub()
                            ' With the server box empty the click only marks it red and explains
                            ' why; DialogResult stays None, so the dialog would stay open.
                            RunPrivate(frm, "btnCreate_Click", frm, EventArgs.Empty)
                            Assert.Equal(Drawing.Color.Red, frm.txtServer.Appearance.BackColor)
                            Assert.Equal("Please enter the server name.", frm.lblErrorInfo.Text)
                            Assert.Equal(DialogResult.None, frm.DialogResult)

                            frm.txtServer.Text = ".\SQLEXPRESS"
                            frm.txtUser.Text = "sa"
                            frm.txtDataPath.Text = "D:\Data"
                            frm.txtLogPath.Text = "E:\Log"
                            RunPrivate(frm, "btnCreate_Click", frm, EventArgs.Empty)
                            ' A filled form closes with Yes and keeps the chosen data and log
                            ' folders in the globals.
                            Assert.Equal(DialogResult.Yes, frm.DialogResult)
                            Assert.Equal({"D:\Data", "E:\Log"}, {ApplicationVariables.gStrDBFilePath, ApplicationVariables.gStrDBLogPath})
                            Assert.Equal(ApplicationVariables.gStringConnection, clsAppconfigSettings.ReadSetting("ConnectionString"))
                            Assert.Equal(1, Count("SELECT COUNT(*) FROM [xUsers]"))
                        End Sub)
        ' Puts the preset folders back so later creations in this run use them.
        ApplicationVariables.gStrDBFilePath = ApplicationVariables.gStrPresetDBFilePath
        ApplicationVariables.gStrDBLogPath = ApplicationVariables.gStrPresetDBLogPath
    End Sub

    <Fact>
    Public Sub ReconfigureSavesOnlyADatabaseThatConnects()
        Create()
        Dim frm As New frmDatabaseConnection("Single")
        KeepingSettings(Sub()
                            Dim strBefore As String = clsAppconfigSettings.ReadSetting("ConnectionString")
                            frm.txtDatabase.Text = "Missing" & Environment.TickCount
                            ' A database that does not connect is reported on the form, and the
                            ' saved connection string is left as it was.
                            RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
                            Assert.Equal("Cannot connect to this server and database.", frm.lblErrorInfo.Text)
                            Assert.Equal(strBefore, clsAppconfigSettings.ReadSetting("ConnectionString"))

                            frm.txtDatabase.Text = ApplicationVariables.gStrDatabaseName
                            ' The database Create made is accepted and saved as the catalog of the
                            ' config's connection string.
                            RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
                            Assert.Equal(DialogResult.Yes, frm.DialogResult)
                            Assert.Equal(ApplicationVariables.gStrDatabaseName, New SqlConnectionStringBuilder(clsAppconfigSettings.ReadSetting("ConnectionString")).InitialCatalog)
                        End Sub)
    End Sub

    <Fact>
    Public Sub CreationScriptIsTheFileNamedOneAndHoldsThePresetFolders()
        Dim strMessage As String = ""
        ' The ByRef message explains a failure and is shown by the assertion.
        Assert.True(CreateDatabaseForEnterprise(strMessage, ".\SQLEXPRESS", "", "sa", ""), strMessage)
        ' Only the creation script ran on master: the database it names exists and master got no tables.
        Assert.True(clsGeneralMethods.ConnectToDatabase(Master.Replace("master", "ValvaRio")))
        Assert.Throws(Of SqlException)(Sub() SQLHelper.ExecuteNonQuery(Master, CommandType.Text, "SELECT COUNT(*) FROM [xUsers]"))
        ' The enterprise dialog's folders replace the preset ones in that script.
        Dim strScript As String = GetFileContents(IO.Directory.GetFiles(Application.StartupPath & "\SQL Scripts").Single(Function(f) IO.Path.GetFileName(f).Contains("1")))
        Assert.Contains("FILENAME = N'" & ApplicationVariables.gStrPresetDBFilePath & "\", strScript)
        Assert.Contains("FILENAME = N'" & ApplicationVariables.gStrPresetDBLogPath & "\", strScript)
    End Sub

    <Fact>
    Public Sub ScriptsRunInTheBatchesBetweenGoLines()
        Dim strFile As String = Application.StartupPath & "\SQL Scripts\4 Regions.sql"
        ' The batches are split by GO lines in either case, "GO" and "go", each on its own line.
        IO.File.WriteAllText(strFile, "CREATE TABLE [Region] ([RegionName] NVARCHAR(50))" & vbCrLf & "GO" & vbCrLf & "INSERT INTO [Region] VALUES (N'CHICAGO')" & vbCrLf & "go" & vbCrLf)
        Try
            ' Create runs the scripts in the folder, and this file's batches must have run for the
            ' row to be read back.
            Create()
            Assert.Equal("CHICAGO", clsDatabaseFunctions.DbScalar("SELECT [RegionName] FROM [Region]"))
        Finally
            ' Deleting the file in the Finally keeps later Create calls from running it.
            IO.File.Delete(strFile)
        End Try
    End Sub
End Class
