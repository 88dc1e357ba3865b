' Prepares the program at start-up and opens either the main menu or a recovery path. Main first
' writes the running assembly's folder to a text file in My Documents. It then ends other running
' copies and tests the database connection. On success it backs up the config, seeds the lookup
' tables, shows the login and runs the main menu. On failure it tries to restore the config from
' the backup and asks for a restart; if that also fails it calls CheckFirstTimeRun.
Imports System.IO

Module mdlStartUp
    ''' <summary>
    ''' Holds the result of ConnectToDatabase and decides which branch Main takes; it is set and
    ''' read only in Main.
    ''' </summary>
    Private blnValid As Boolean = False

    <STAThread()> _
    Sub Main()
        ' These are declared outside the Try so the Catch can close whichever of them was opened
        ' before the failure.
        Dim FilePath As FileStream = Nothing
        Dim StrWriter As StreamWriter = Nothing

        Try
            'Write File Location for ClickOnce Warning Error
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "ValvaRioPath.txt") Then
                ' The file is removed and recreated on every start, so it only ever holds the
                ' folder of the copy that ran last.
                File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "ValvaRioPath.txt")
            End If
            'Create file
            FilePath = New FileStream(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & "ValvaRioPath.txt", FileMode.Create)
            StrWriter = New StreamWriter(FilePath)
            ' GetDirectoryName drops the file name from the assembly path, so a program at
            ' folder\Prog.exe writes just folder.
            StrWriter.WriteLine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location))
            ' Closing the writer flushes the line and also closes the underlying stream, so the
            ' FileStream close after it has nothing left to release.
            StrWriter.Close()
            FilePath.Close()

        Catch ex As Exception
            ' Failures while writing the path file are swallowed after cleanup, and start-up
            ' continues without the file.
            If Not FilePath Is Nothing Then
                FilePath.Close()
            End If
            If Not StrWriter Is Nothing Then
                StrWriter.Close()
            End If
        End Try

        Try
            CreateStartUpShortcut()

            ' Other copies are ended before the database and config are touched, so only this
            ' instance continues past this point.
            KillProces()
            blnValid = ConnectToDatabase(gStringConnection)
            If blnValid Then
                gStrFirstTimeRun = "0"
                WriteSetting("FirstRun", "0")
                ' The backup is taken only after a successful connection, so RestoreConfig on a
                ' later failed start gets back a config that is known to connect.
                BackUpConfig(gApplicationFolderName)
                LoadMainForm()
            Else

                'If app config changed giving error, Need to restore from backup
                If RestoreConfig(gApplicationFolderName) Then
                    Dim frmRestart As frmRestartScreen

                    MessageBox.Show("Settings Changes Detected. Settings Restored. You must restart program to apply", _
                       "Settings Restore", MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
                    frmRestart = New frmRestartScreen
                    ' The restart screen becomes the application's message loop, so the login and
                    ' main menu are not loaded on this path.
                    Application.Run(frmRestart)

                Else
                    ' This is reached only when neither the connection nor the config restore
                    ' succeeded.
                    CheckFirstTimeRun(False)
                End If
            End If
        Catch ex As Exception
            ' Any exception from the start-up sequence is logged and then reported with a generic
            ' message box, after which Main returns.
            WriteToLogFile("MDL StartUp", ControlChars.CrLf & ex.ToString & ex.StackTrace)
            MsgBox("Unexpected Error. Please contact support.", MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Goes through every running process. It kills those that share this process's name, or whose
    ''' command line names this program's file, and skips the current process by Id.
    ''' </summary>
    Private Sub KillProces()
        Dim lookupProc As Process
        Dim parProc() As Process

        parProc = Process.GetProcesses

        For Each lookupProc In parProc
            Try
                ' Because of OrElse, the command-line check in IsSameProgram runs only for
                ' processes whose name differs from this one.
                If lookupProc.ProcessName = Process.GetCurrentProcess.ProcessName OrElse IsSameProgram(lookupProc) Then
                    If Not lookupProc.Id = Process.GetCurrentProcess.Id Then
                        ' Kill can throw if the process has already exited or access is denied;
                        ' the per-process Try lets the loop go on to the rest.
                        lookupProc.Kill()
                    End If
                End If
            Catch ex As Exception
                ' The process ended while the list was read.
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Under Mono other copies take the runtime's process name; their command line names this
    ''' program's file.
    ''' </summary>
    Private Function IsSameProgram(ByVal proc As Process) As Boolean
        Try
            ' On Linux this file holds the process arguments separated by null characters. For
            ' example, runtime NUL dir/Prog.exe NUL splits into three parts, and the second part
            ' matches by file name. Where the path does not exist, File.Exists returns False.
            Dim strCmdLine As String = "/proc/" & proc.Id & "/cmdline"
            Return File.Exists(strCmdLine) AndAlso File.ReadAllText(strCmdLine).Split(ControlChars.NullChar).Any(Function(a) Path.GetFileName(a) = Path.GetFileName(System.Reflection.Assembly.GetExecutingAssembly.Location))
        Catch ex As Exception
            ' A process whose command line cannot be read counts as a different program and is
            ' left running.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The defaults must be seeded before the login form runs. gResult, which the login is expected
    ''' to set, decides whether the application continues.
    ''' </summary>
    Private Sub LoadMainForm()
        Dim frmLogin As frmLogin

        LoadProgramDefaults()


        frmLogin = New frmLogin(False)
        frmLogin.ShowDialog()

        ' A positive gResult after the modal login closes starts the main menu as the message
        ' loop; any other value ends the application.
        If gResult > 0 Then

            Application.Run(New frmMainMenu)
        Else
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Each block looks up one value and inserts it only when the lookup comes back empty, so
    ''' running this on every start adds each value once.
    ''' </summary>
    Private Sub LoadProgramDefaults()
        Dim ds As DataSet
        Dim objCallEnquiryType As PhoneMonitoringBO.CallEnquiryType
        Dim objCallPriority As PhoneMonitoringBO.CallPriority
        Dim objCallReferral As PhoneMonitoringBO.CallReferral
        Dim objCallStatus As PhoneMonitoringBO.CallStatus

        ' A count of zero or less from StatusCheck is treated as a missing status.
        If StatusCheck("Active") <= 0 Then
            StatusInsert("Active")
        End If
        If StatusCheck("Pending") <= 0 Then
            StatusInsert("Pending")
        End If
        If StatusCheck("Complete") <= 0 Then
            StatusInsert("Complete")
        End If
        If StatusCheck("Cancelled") <= 0 Then
            StatusInsert("Cancelled")
        End If

        ' The Boolean is passed unchanged to both the lookup and the insert, so a value is matched
        ' and created with the same flag.
        ds = CompanyTypeGetDataset("Default", False)
        If ds.Tables(0).Rows.Count < 1 Then
            CompanyTypeInsert("Default", False)
            ' Clear empties only the local DataSet; the next lookup replaces ds anyway.
            ds.Clear()
        End If

        ds = CompanyTypeGetDataset("Customer", True)
        If ds.Tables(0).Rows.Count < 1 Then
            CompanyTypeInsert("Customer", True)
            ds.Clear()
        End If
        ds = CompanyTypeGetDataset("Employee", True)
        If ds.Tables(0).Rows.Count < 1 Then
            CompanyTypeInsert("Employee", True)
            ds.Clear()
        End If
        ds = CompanyTypeGetDataset("Supplier", True)
        If ds.Tables(0).Rows.Count < 1 Then
            CompanyTypeInsert("Supplier", True)
            ds.Clear()
        End If
        ds = CompanyTypeGetDataset("TradingAs", False)
        If ds.Tables(0).Rows.Count < 1 Then
            CompanyTypeInsert("TradingAs", False)
            ds.Clear()
        End If

        ' Call statuses, priorities, referrals and enquiry types are business objects. A getter
        ' returning Nothing means the value is absent, so a new object is filled in and saved with
        ' Update.
        objCallStatus = GetCallStatus("Completed")
        If IsNothing(objCallStatus) = True Then
            objCallStatus = New PhoneMonitoringBO.CallStatus
            objCallStatus.CallStatus = "Completed"
            objCallStatus.Update()
        End If

        objCallStatus = GetCallStatus("FollowUp")
        If IsNothing(objCallStatus) = True Then
            objCallStatus = New PhoneMonitoringBO.CallStatus
            objCallStatus.CallStatus = "FollowUp"
            objCallStatus.Update()
        End If

        objCallStatus = GetCallStatus("Pending")
        If IsNothing(objCallStatus) = True Then
            objCallStatus = New PhoneMonitoringBO.CallStatus
            objCallStatus.CallStatus = "Pending"
            objCallStatus.Update()
        End If

        objCallStatus = GetCallStatus("Unprocessed")
        If IsNothing(objCallStatus) = True Then
            objCallStatus = New PhoneMonitoringBO.CallStatus
            objCallStatus.CallStatus = "Unprocessed"
            objCallStatus.Update()
        End If

        objCallPriority = GetCallPriority("Normal")
        If IsNothing(objCallPriority) Then
            objCallPriority = New PhoneMonitoringBO.CallPriority
            objCallPriority.CallPriority = "Normal"
            objCallPriority.Update()
        End If

        objCallPriority = GetCallPriority("Medium")
        If IsNothing(objCallPriority) Then
            objCallPriority = New PhoneMonitoringBO.CallPriority
            objCallPriority.CallPriority = "Medium"
            objCallPriority.Update()
        End If

        objCallPriority = GetCallPriority("Urgent")
        If IsNothing(objCallPriority) Then
            objCallPriority = New PhoneMonitoringBO.CallPriority
            objCallPriority.CallPriority = "Urgent"
            objCallPriority.Update()
        End If

        objCallReferral = GetCallReferral("None")
        If IsNothing(objCallReferral) Then
            objCallReferral = New PhoneMonitoringBO.CallReferral
            objCallReferral.CallReferralSource = "None"
            objCallReferral.Update()
        End If

        objCallEnquiryType = GetCallEnquiryType("None")
        If IsNothing(objCallEnquiryType) Then
            objCallEnquiryType = New PhoneMonitoringBO.CallEnquiryType
            objCallEnquiryType.CallEnquiryType = "None"
            objCallEnquiryType.Update()
        End If

        ds = AddressTypeGetDataset("Postal", True)
        If ds.Tables(0).Rows.Count < 1 Then
            AddressTypeInsert("Postal", True)
            ds.Clear()
        End If

        ds = AddressTypeGetDataset("Physical", True)
        If ds.Tables(0).Rows.Count < 1 Then
            AddressTypeInsert("Physical", True)
            ds.Clear()
        End If

        ds = PrivilegeGetDataset("Administrator")
        If ds.Tables(0).Rows.Count < 1 Then
            ' Privileges are inserted with fixed numbers 1, 2 and 3 next to their names.
            PrivilegeInsert(1, "Administrator")
            ds.Clear()
        End If

        ds = PrivilegeGetDataset("General User")
        If ds.Tables(0).Rows.Count < 1 Then
            PrivilegeInsert(2, "General User")
            ds.Clear()
        End If

        ds = PrivilegeGetDataset("Guest User")
        If ds.Tables(0).Rows.Count < 1 Then
            PrivilegeInsert(3, "Guest User")
            ds.Clear()
        End If

        ds = SalutationGetDataset("Mr")
        If ds.Tables(0).Rows.Count < 1 Then
            SalutationInsert("Mr")
            ds.Clear()
        End If
        ds = SalutationGetDataset("Mrs")
        If ds.Tables(0).Rows.Count < 1 Then
            SalutationInsert("Mrs")
            ds.Clear()
        End If
        ds = SalutationGetDataset("Miss")
        If ds.Tables(0).Rows.Count < 1 Then
            SalutationInsert("Miss")
            ds.Clear()
        End If
        ds = SalutationGetDataset("Ms")
        If ds.Tables(0).Rows.Count < 1 Then
            SalutationInsert("Ms")
            ds.Clear()
        End If

        ds = StateGetDataset("W.A.")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("W.A.")
            ds.Clear()
        End If
        ds = StateGetDataset("N.S.W.")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("N.S.W.")
            ds.Clear()
        End If
        ds = StateGetDataset("Vic")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("Vic")
            ds.Clear()
        End If
        ds = StateGetDataset("S.A.")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("S.A.")
            ds.Clear()
        End If
        ds = StateGetDataset("Qld")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("Qld")
            ds.Clear()
        End If
        ds = StateGetDataset("N.T.")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("N.T.")
            ds.Clear()
        End If
        ds = StateGetDataset("Tas")
        If ds.Tables(0).Rows.Count < 1 Then
            StateInsert("Tas")
            ds.Clear()
        End If


        ds = CountryGetDataset("Aus", "Australia")
        If ds.Tables(0).Rows.Count < 1 Then
            CountryInsert("Aus", "Australia")
            ds.Clear()
        End If

        ds = DefaultGetDataset("Document Path")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("Document Path", Application.LocalUserAppDataPath)
            ds.Clear()
        End If

        ' The value is re-read after a possible insert so that row 0 exists. The second column
        ' holds the value; on a new database gstrSavePath becomes LocalUserAppDataPath.
        ds = DefaultGetDataset("Document Path")
        gstrSavePath = ds.Tables(0).Rows(0).Item(1)

        ds = DefaultGetDataset("State")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("State", "W.A.")
            ds.Clear()
        End If

        ' The mail settings below get fixed text when missing, and values that already exist are
        ' never overwritten.
        ds = DefaultGetDataset("SmtpServer")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("SmtpServer", "My SMTP Server")
            ds.Clear()
        End If

        ds = DefaultGetDataset("DefaultEmail")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("DefaultEmail", "My Default Email")
            ds.Clear()
        End If

        ds = DefaultGetDataset("EmailUserName")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("EmailUserName", "My Email UserName")
            ds.Clear()
        End If

        ds = DefaultGetDataset("EmailPassword")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("EmailPassword", "My Email Password")
            ds.Clear()
        End If

        ds = DefaultGetDataset("ChilkatUnlockCode")
        If ds.Tables(0).Rows.Count < 1 Then
            DefaultInsert("ChilkatUnlockCode", "My ChilkatUnlockCode")
            ds.Clear()
        End If

        ' Only the DataSet from the last lookup is still referenced here, so that is the only one
        ' disposed.
        ds.Dispose()
    End Sub

End Module
