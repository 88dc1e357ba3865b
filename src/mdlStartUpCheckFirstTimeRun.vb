Imports System.Configuration
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO

Module mdlStartUpCheckFirstTimeRun

    ''' <summary>
    ''' Module-level state shared by every dialog in CheckFirstTimeRun: frm is reassigned for each
    ''' dialog shown, and intResult always holds the result of the last one.
    ''' </summary>
    Private frm As Form
    Private intResult As Windows.Forms.DialogResult
    Private strText As String = ""

    ''' <summary>
    ''' Does nothing when gStrFirstTimeRun is Nothing. The value "1" leads to the first-run path,
    ''' and any other value leads to the lost-connection path. blnViewOnly only changes the aborted
    ''' cases: the process is killed when it is False, and the sub simply returns when it is True.
    ''' </summary>
    Sub CheckFirstTimeRun(ByVal blnViewOnly As Boolean)

        Try
            If Not gStrFirstTimeRun Is Nothing Then

                If gStrFirstTimeRun.Equals("1") Then

                    strText = "Server / Database Not Found !!!" & vbNewLine & vbNewLine & _
                               "Please select one of the following options: "

                    ' The branches below read this dialog's result as follows: Yes edits the
                    ' connection settings, OK creates a new database, and No aborts. Any other
                    ' result leaves the sub without action.
                    frm = New frmDatabaseConnectionLost(strText, True, blnViewOnly)
                    intResult = frm.ShowDialog()

                    If intResult = Windows.Forms.DialogResult.Yes Then
                        ' From the settings dialog, No aborts and Yes means the settings were
                        ' saved. Any other result falls through, and the sub ends with nothing
                        ' changed.
                        frm = New frmDatabaseConnection(gStrSoftwareVersion)
                        intResult = frm.ShowDialog()

                        If intResult = Windows.Forms.DialogResult.No Then
                            If Not blnViewOnly Then
                                MessageBox.Show("User aborted operation! Exiting Program!", "Connecting To Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ' Kill ends the process at once, with no normal form or
                                ' application shutdown.
                                Process.GetCurrentProcess().Kill()
                            End If
                            Exit Sub
                        ElseIf intResult = Windows.Forms.DialogResult.Yes Then
                            'Config File Updated fine
                            MessageBox.Show("Connection string saved. You must restart program to activate new setting", "Save Connection String", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Application.Run starts a message loop on the restart screen and
                            ' returns only when that loop ends, after which the sub exits.
                            Application.Run(New frmRestartScreen)
                            Exit Sub
                        End If

                    ElseIf intResult = Windows.Forms.DialogResult.OK Then

                        Dim strMessage As String = ""
                        Dim CnnString As String = ""

                        ' The comparison ignores case, so "Single" also takes this path. The
                        ' database is first created on the local SQLEXPRESS instance, and only if
                        ' that succeeds are the scripts run inside it.
                        If gStrSoftwareVersion.ToLower.Equals("single") Then
                            If CreateDatabaseForSingle(strMessage) Then
                                If RunCreateScriptsForSingleEnterprise(strMessage, CnnString) Then
                                    gStringConnection = CnnString
                                    ' The connection string and the cleared FirstRun flag are
                                    ' written both to the globals and to the config setting, so
                                    ' the current run and the next start agree.
                                    clsAppconfigSettings.WriteSetting("ConnectionString", gStringConnection)
                                    gStrFirstTimeRun = "0"
                                    clsAppconfigSettings.WriteSetting("FirstRun", "0")
                                    MsgBox("Database and Tables Created. You need to exit and restart application to apply new settings !", MsgBoxStyle.Information, "Create New Database")
                                    Application.Run(New frmRestartScreen)
                                    Exit Sub
                                Else
                                    ' On failure a message is shown and the sub ends with FirstRun
                                    ' still "1", so the same first-run check appears at the next
                                    ' start.
                                    MsgBox("Failed to create Tables !" & vbNewLine & strMessage, MsgBoxStyle.Exclamation, "Create New Database")
                                End If
                            Else
                                MsgBox("Failed to create Database !" & vbNewLine & strMessage, MsgBoxStyle.Exclamation, "Create New Database")
                            End If
                        Else
                            ' Any other version hands database creation to frmDatabaseEnterprise.
                            ' Only a Yes result clears the FirstRun flag, and every other result
                            ' ends the sub unchanged.
                            frm = New frmDatabaseEnterprise
                            intResult = frm.ShowDialog()

                            If intResult = Windows.Forms.DialogResult.Yes Then
                                gStrFirstTimeRun = "0"
                                clsAppconfigSettings.WriteSetting("FirstRun", "0")
                                MsgBox("Database and Tables Created. You need to exit and restart application to apply new settings !", MsgBoxStyle.Information, "Create New Database")
                                Application.Run(New frmRestartScreen)
                                Exit Sub
                            End If

                        End If

                    ElseIf intResult = Windows.Forms.DialogResult.No Then
                        'Exit Application
                        If Not blnViewOnly Then
                            MessageBox.Show("User aborted operation! Exiting Program!", "Connecting To Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Process.GetCurrentProcess().Kill()
                        End If
                        Exit Sub
                    End If
                Else
                    'No connection to the server
                    If Not blnViewOnly Then
                        ' The longer troubleshooting text is shown only when not in view-only
                        ' mode.
                        strText = "System can not connect to Database Server. " & _
                                                "Please check your connection. " & _
                                                "Check your cables. " & _
                                                "Make sure you are connected to the network. " & _
                                                "Do you want to re-configure Database Settings now?"

                    Else
                        strText = "Do you want to re-configure Database Settings now?"
                    End If

                    frm = New frmDatabaseConnectionLost(strText, False, blnViewOnly)
                    intResult = frm.ShowDialog()

                    If intResult = Windows.Forms.DialogResult.Yes Then
                        frm = New frmDatabaseConnection(gStrSoftwareVersion)
                        intResult = frm.ShowDialog()

                        'Must Restart Application
                        If intResult = Windows.Forms.DialogResult.Yes Then
                            MessageBox.Show("Database Settings has been changed. You must restart program to apply", "Database Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' Here the restart screen is shown as a modal dialog instead of being
                            ' started through Application.Run as in the first-run branch.
                            Dim frmRestart As New frmRestartScreen
                            frmRestart.ShowDialog()
                            Exit Sub

                        ElseIf Not blnViewOnly Then
                            MessageBox.Show("User aborted operation! Exiting Program!", "Connecting To Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Process.GetCurrentProcess().Kill()
                        End If
                    Else
                        'Exit Application
                        If Not blnViewOnly Then
                            MessageBox.Show("User aborted operation! Exiting Program!", "Connecting To Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Process.GetCurrentProcess().Kill()
                        End If
                        Exit Sub
                    End If

                End If

            End If

        Catch ex As Exception
            ' Any exception from the dialogs, the settings writes or the database calls ends up
            ' here as a message box and is not rethrown.
            MessageBox.Show("First Time Run Check: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs one creation script against master on the local SQLEXPRESS instance. It returns False
    ''' when the folder is empty, when no file name contains "1", when that file reads as empty, or
    ''' on any exception. ErrorMessage is set only in the exception case, and a missing folder also
    ''' lands there.
    ''' </summary>
    Function CreateDatabaseForSingle( _
            ByRef ErrorMessage As String) As Boolean

        Dim blnResult As Boolean = True
        Dim arrFiles As String()
        Dim CnnStr As String
        Dim strSQLScript As String = ""
        CnnStr = "Data Source=.\SQLEXPRESS;Initial Catalog=master;Persist Security Info=True;User ID=sa;Password=CHANGE_ME"

        Try
            arrFiles = IO.Directory.GetFiles(Application.StartupPath & "\SQL Scripts")

            If arrFiles.Count > 0 Then
                For i = 0 To arrFiles.Count - 1
                    ' The "1" may appear anywhere in the file name, so the first matching file in
                    ' the order GetFiles returns is chosen, whatever else its name holds.
                    If IO.Path.GetFileName(arrFiles(i)).Contains("1") Then
                        strSQLScript = GetFileContents(arrFiles(i))

                        If strSQLScript.Length > 0 Then
                            For Each strBatch As String In SplitBatches(strSQLScript)
                                ' Each batch goes out as a separate command because GO is a
                                ' client-side separator and not T-SQL. If one batch throws, the
                                ' batches before it are already applied.
                                SQLHelper.ExecuteNonQuery(CnnStr, CommandType.Text, strBatch)
                            Next
                        Else
                            blnResult = False
                        End If

                        ' Only the first matching file is run. Because GetFileContents returns ""
                        ' on a read error, an unreadable file also leaves strSQLScript empty, and
                        ' the check after the loop then returns False.
                        Exit For
                    End If
                Next
                'no creation script among the files
                If strSQLScript.Length = 0 Then blnResult = False
            Else
                'No files
                blnResult = False
            End If

        Catch ex As Exception
            blnResult = False
            ErrorMessage = ex.Message
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Does the same as CreateDatabaseForSingle, except that the master connection is built from
    ''' the given server and credentials. It also rewrites the preset data and log file paths inside
    ''' the script before running it.
    ''' </summary>
    Function CreateDatabaseForEnterprise( _
           ByRef ErrorMessage As String, _
           ByVal strServer As String, _
           ByVal strDBName As String, _
           ByVal strUser As String, _
           ByVal strPass As String) As Boolean

        Dim blnResult As Boolean = True
        Dim arrFiles As String()
        Dim CnnStr As String
        Dim strSQLScript As String = ""
        Dim csb As New SqlConnectionStringBuilder
        ' A Nothing argument becomes an empty string before it is assigned to the builder.
        csb.DataSource = If(strServer, "")
        csb.InitialCatalog = "master"
        csb.PersistSecurityInfo = True
        csb.UserID = If(strUser, "")
        csb.Password = If(strPass, "")
        ' The builder escapes values such as a password containing a semicolon, which joining
        ' strings by hand would not do.
        CnnStr = csb.ConnectionString

        Try
            arrFiles = IO.Directory.GetFiles(Application.StartupPath & "\SQL Scripts")

            If arrFiles.Count > 0 Then
                For i = 0 To arrFiles.Count - 1
                    If IO.Path.GetFileName(arrFiles(i)).Contains("1") Then
                        strSQLScript = GetFileContents(arrFiles(i))

                        If strSQLScript.Length > 0 Then
                            ' Every occurrence of the preset path text is replaced by the
                            ' configured path. For example, if the script names the preset data
                            ' file path twice, both occurrences point to gStrDBFilePath.
                            strSQLScript = strSQLScript.Replace(gStrPresetDBFilePath, gStrDBFilePath)
                            strSQLScript = strSQLScript.Replace(gStrPresetDBLogPath, gStrDBLogPath)
                            For Each strBatch As String In SplitBatches(strSQLScript)
                                SQLHelper.ExecuteNonQuery(CnnStr, CommandType.Text, strBatch)
                            Next
                        Else
                            blnResult = False
                        End If

                        Exit For
                    End If
                Next
                'no creation script among the files
                If strSQLScript.Length = 0 Then blnResult = False
            Else
                'No files
                blnResult = False
            End If

        Catch ex As Exception
            blnResult = False
            ErrorMessage = ex.Message
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Runs every file in the SQL Scripts folder, in GetFiles order and without filtering by name,
    ''' against the database named gStrDatabaseName on the local SQLEXPRESS instance. The first
    ''' exception stops all remaining files and batches.
    ''' </summary>
    Function RunCreateScriptsForSingleEnterprise( _
           ByRef ErrorMessage As String, ByRef ConnectionString As String) As Boolean

        Dim blnResult As Boolean = True
        Dim arrFiles As String()
        Dim CnnStr As String
        Dim strSQLScript As String = ""

        CnnStr = "Data Source=.\SQLEXPRESS;Initial Catalog=" & gStrDatabaseName & ";Persist Security Info=True;User ID=sa;Password=CHANGE_ME"

        Try
            ' A failed look for this database before it was created must not be answered again
            ' from the connection pool.
            SqlConnection.ClearAllPools()
            ' A missing folder throws here and is reported through ErrorMessage with a False
            ' result.
            arrFiles = IO.Directory.GetFiles(Application.StartupPath & "\SQL Scripts")

            If arrFiles.Count > 0 Then
                For i = 0 To arrFiles.Count - 1
                    ' An empty file sets the result to False, but the loop continues, so later
                    ' files still run. ConnectionString is set after any non-empty file completes,
                    ' so it can hold a value even when the function returns False.
                    strSQLScript = GetFileContents(arrFiles(i))

                    If strSQLScript.Length > 0 Then
                        For Each strBatch As String In SplitBatches(strSQLScript)
                            SQLHelper.ExecuteNonQuery(CnnStr, CommandType.Text, strBatch)
                        Next
                        ConnectionString = CnnStr
                    Else
                        blnResult = False
                    End If
                Next
            Else
                'No files
                blnResult = False
            End If

        Catch ex As Exception
            blnResult = False
            ErrorMessage = ex.Message
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' The batches of a script: the text between lines that hold only GO, the batch separator.
    ''' </summary>
    Function SplitBatches(ByVal strSQLScript As String) As String()
        ' Multiline makes ^ and $ match at each line, and \r? lets a CRLF line still match because
        ' $ matches just before the \n. IgnoreCase accepts "go", and a line such as "GOTO x" does
        ' not split. For example, "CREATE DATABASE X\r\nGO\r\nUSE X\r\n" splits into "CREATE
        ' DATABASE X\r\n" and "\nUSE X\r\n". Pieces made only of whitespace are dropped.
        Return System.Text.RegularExpressions.Regex.Split(strSQLScript, "^[ \t]*GO[ \t]*\r?$", System.Text.RegularExpressions.RegexOptions.Multiline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase).Where(Function(s) s.Trim.Length > 0).ToArray
    End Function

    ''' <summary>
    ''' Returns the whole file text. On any read error it shows a message box and returns "", which
    ''' every caller here treats as a failed or empty script.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String) As String

        Dim strContents As String
        Dim strReader As StreamReader
        strContents = ""

        Try
            strReader = New StreamReader(FullPath)
            strContents = strReader.ReadToEnd()
            strReader.Close()
            Return strContents

        Catch Ex As Exception
            MessageBox.Show("mdlStartUpCheckFirstTimeRun (GetFileContents) - " & Ex.Message)
        End Try

        Return strContents

    End Function

End Module
