' Hosts the application's main window: a navigation bar on the left and, in the right-hand panel,
' one child screen at a time, chosen from the bar or opened by an alert. After login, Load builds
' the window from the current user's read permissions and opens the call list. It also starts two
' polling timers, one for unprocessed calls and one for unprocessed messages, which raise desktop
' alerts on the UI thread unless a snooze time is still in the future. Closing or minimizing sends
' the window to the tray icon, and logging out reruns Load for the next user. The snooze times,
' timers and open alert windows are shared fields, while the alert menu acts on whichever alert
' the mouse last entered.
Imports PhoneMonitoringBusinessFramework.clsBusinessFramework
Imports Microsoft.Practices.CompositeUI.Infragistics.Win
Imports System.IO


Public Class frmMainMenu

    ''' <summary>
    ''' The one child screen currently shown in the right panel. Every method that opens a screen
    ''' disposes the old one first, so only one is hosted at a time, and the Resize handler lays out
    ''' whatever this refers to.
    ''' </summary>
    Dim frm As Form
    ''' <summary>
    ''' The last window state that was not Minimized. Restoring from the tray goes back to it, so a
    ''' window that was maximized before it went to the tray comes back maximized.
    ''' </summary>
    Dim previousWindowState As FormWindowState
    ''' <summary>
    ''' Shared polling timer for unprocessed messages. Load disposes and recreates it, and
    ''' ToggleDesktopNewMessageAlertThread starts or stops it from the user's alert setting.
    ''' </summary>
    Private Shared timerDeskTopNewMessageAlert As Timers.Timer
    ''' <summary>
    ''' The message alert window most recently shown. The call alert closes it before showing
    ''' itself, so the two alerts do not stack.
    ''' </summary>
    Private Shared windowNewMessageAlertInfo As Infragistics.Win.Misc.UltraDesktopAlertWindowInfo
    ''' <summary>
    ''' Message alerts are suppressed while this time is later than now. Snooze choices move it
    ''' forward, and ToggleDesktopNewMessageAlertThread moves it one minute into the past, which
    ''' clears any snooze.
    ''' </summary>
    Private Shared dateTimeNewMessageSnoozedUntil As System.DateTime = System.DateTime.Now
    Private m_intUnprocessedMessages As Integer
    ''' <summary>
    ''' Shared polling timer for unprocessed calls. It pairs with the message timer above, and its
    ''' interval comes from ClsAppData.DesktopAlertLoopTime.
    ''' </summary>
    Private Shared timerDesktopAlert As Timers.Timer
    ''' <summary>
    ''' The call alert window most recently shown. It is kept so the message alert and the
    ''' DisableAlert menu choice can close it.
    ''' </summary>
    Private Shared windowAlertInfo As Infragistics.Win.Misc.UltraDesktopAlertWindowInfo
    ''' <summary>
    ''' Call alerts are suppressed until this time has passed. It is set the same way as the message
    ''' snooze time, but only for the call alert.
    ''' </summary>
    Private Shared dateTimeSnoozedUntil As System.DateTime = System.DateTime.Now
    ''' <summary>
    ''' Tells the shared snooze menu which alert it applies to. It is set when the mouse enters an
    ''' alert window and starts as CallAlert, the enum's first value.
    ''' </summary>
    Private CurrentAlert As AlertType
    ''' <summary>
    ''' Parameterless delegate used with Me.Invoke to run the alert methods on the form's UI thread.
    ''' </summary>
    Private Delegate Sub MakeDelegate()

    Private Enum AlertType
        CallAlert
        MessageAlert
    End Enum

    ''' <summary>
    ''' Builds the designer controls, registers the snooze tools and alert handlers, and removes the
    ''' close button. Any failure is shown in a critical message box with the stack trace instead of
    ''' being thrown, so the form is still created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_intUnprocessedMessages = 0
        ' This call is required by Windows Form Designer.
        Try

            InitializeComponent()

            'Add any initialization after the InitializeComponent() call.
            ' -Initialize the alert toolbar manager
            InitDesktopAlertToolbarManager()
            ' Runs after InitializeComponent because it works on the form's existing window.
            clsFormUtilities.RemoveCloseButton(Me)

        Catch ex As Exception
            ' The full exception text is shown because there is no log call here, unlike the timer
            ' paths.
            MsgBox("Error: " & vbCrLf & ex.ToString & ex.StackTrace, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs at first show and again after each successful re-login from the logout items. Each run
    ''' resets the title, the navigation groups for the user's privileges, both polling timers and
    ''' the starting call list screen.
    ''' </summary>
    Private Sub frmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim sTitle As String
            ' Falls back to the assembly file name without its extension when no product title is
            ' set.
            If Not My.Application.Info.Title = "" Then
                sTitle = My.Application.Info.Title
            Else
                sTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
            ' When the title is empty, GetFileNameWithoutExtension gives the base file name, so a
            ' name like PhoneMonitor.exe shows as PhoneMonitor.
            Me.Text = sTitle


            ' Done before any screen opens, so the groups the user cannot read are already hidden.
            InitExMainMenuVisibility()

            ' A form loaded minimized remembers Normal, so the first restore from the tray does
            ' not leave it minimized.
            previousWindowState = IIf(Me.WindowState = FormWindowState.Minimized, FormWindowState.Normal, Me.WindowState)

            ' The previous login's timers are stopped, or they would keep polling for the new user.
            If Not IsNothing(timerDesktopAlert) Then timerDesktopAlert.Dispose()
            If Not IsNothing(timerDeskTopNewMessageAlert) Then timerDeskTopNewMessageAlert.Dispose()
            ' Call polling is set up only when the configured loop time is positive. For zero or
            ' less, no new timer or Elapsed handler is created.
            If (ClsAppData.DesktopAlertLoopTime > 0) Then
                timerDesktopAlert = New Timers.Timer(ClsAppData.DesktopAlertLoopTime)
                ' System.Timers.Timer raises Elapsed on a thread-pool thread because no
                ' synchronizing object is set. That is why the handler marshals its UI work
                ' through Me.Invoke.
                AddHandler timerDesktopAlert.Elapsed, New Timers.ElapsedEventHandler(AddressOf OnTimedDesktopAlert)
                ' The new timer is created stopped, and the toggle starts it only if the user's
                ' record has desktop alerts enabled.
                ToggleDesktopAlertThread()
            End If

            ' The same positive-value rule applies to message polling. The configured value is
            ' passed to the timer constructor as its interval.
            If (ClsAppData.DesktopNewMessageAlertLoopTimeInSecs > 0) Then
                timerDeskTopNewMessageAlert = New Timers.Timer(ClsAppData.DesktopNewMessageAlertLoopTimeInSecs)
                AddHandler timerDeskTopNewMessageAlert.Elapsed, New Timers.ElapsedEventHandler(AddressOf OnTimedDesktopNewMessageAlert)
                ' The toggle also clears any earlier message snooze.
                ToggleDesktopNewMessageAlertThread()
            End If
            ' The call list is the default screen, matching the Calls group that
            ' InitExMainMenuVisibility selects.
            frm = New frmPhoneCallList(Me)
            ShowChildForm(frm)
            ' The tray icon's right-click menu is the popUpMenu strip, whose items are handled by
            ' the mit... methods further down.
            notifyIcon.ContextMenuStrip = popUpMenu
        Catch ex As Exception
            MsgBox("Error: " & vbCrLf & ex.ToString & ex.StackTrace, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

#Region "Minimize form to tray"
    ''' <summary>
    ''' Copies the base window parameters and ORs one extra bit into the class style. Because Or is
    ''' used, every style bit the base class already set is kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H200
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Reads the current user's record and starts the call timer when desktop alerts are enabled or
    ''' stops it when they are disabled. If no record comes back, the timer is left as it was. It is
    ''' Shared, so it can be called without a form reference, and errors are only logged.
    ''' </summary>
    Public Shared Sub ToggleDesktopAlertThread()
        Try
            ' Moving the snooze time one minute into the past means the next tick is never
            ' suppressed. A toggle therefore always cancels an active call snooze.
            dateTimeSnoozedUntil = System.DateTime.Now.AddMinutes(-1)
            Dim userInfo As PhoneMonitoringBO.UserInfo = clsDatabaseFunctions.GetUserInfo(ApplicationVariables.CurrentUser.UserID)

            If Not IsNothing(userInfo) AndAlso userInfo.UserInfoEnableDesktopAlert = True Then
                ' The interval is read again from ClsAppData, so a changed setting takes effect
                ' when the timer is restarted here.
                timerDesktopAlert.Interval = ClsAppData.DesktopAlertLoopTime
                timerDesktopAlert.Start()
                GC.KeepAlive(timerDesktopAlert)
                'Start Thread
                timerDesktopAlert.Start()
            ElseIf (Not IsNothing(userInfo) AndAlso userInfo.UserInfoEnableDesktopAlert = False) Then
                ' Stop keeps the timer object and its handler, so a later toggle can restart it
                ' without rebuilding anything.
                timerDesktopAlert.Stop()
            End If

        Catch ex As Exception
            ' A missing timer or a failed database read lands here and is only logged, so callers
            ' never see an exception.
            clsGeneralMethods.WriteToLogFile("ToggleDesktopAlertThread", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as ToggleDesktopAlertThread, applied to the message timer. Message polling is also
    ''' governed by the UserInfoEnableDesktopAlert flag, so one flag switches both alerts.
    ''' </summary>
    Public Shared Sub ToggleDesktopNewMessageAlertThread()
        Try
            ' Clears any message snooze, including the short 10s and 30s snoozes set by the alert
            ' menu.
            dateTimeNewMessageSnoozedUntil = System.DateTime.Now.AddMinutes(-1)
            Dim userInfo As PhoneMonitoringBO.UserInfo = clsDatabaseFunctions.GetUserInfo(ApplicationVariables.CurrentUser.UserID)


            If Not IsNothing(userInfo) AndAlso userInfo.UserInfoEnableDesktopAlert = True Then
                ' The interval is taken again from DesktopNewMessageAlertLoopTimeInSecs, which the
                ' 10s and 30s snooze choices overwrite. The next toggle therefore picks up
                ' whatever value was stored last.
                timerDeskTopNewMessageAlert.Interval = ClsAppData.DesktopNewMessageAlertLoopTimeInSecs
                timerDeskTopNewMessageAlert.Start()
                GC.KeepAlive(timerDeskTopNewMessageAlert)
                'Start Thread
                timerDeskTopNewMessageAlert.Start()
            ElseIf (Not IsNothing(userInfo) AndAlso userInfo.UserInfoEnableDesktopAlert = False) Then
                ' Only the message timer is stopped here. The call timer has its own toggle.
                timerDeskTopNewMessageAlert.Stop()
            End If

        Catch ex As Exception
            ' The log tag names this method, so failures of the two toggles can be told apart in
            ' the log file.
            clsGeneralMethods.WriteToLogFile("ToggleDesktopNewMessageAlertThread", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Elapsed handler for the call timer. It shows the call alert only when the snooze time has
    ''' passed, and it runs on a pool thread.
    ''' </summary>
    Private Sub OnTimedDesktopAlert()
        Try
            ' The timer is stopped during the check and restarted after it, even when the check
            ' fails, so a slow query cannot let ticks overlap.
            timerDesktopAlert.Stop()
            ' Compare returns a negative value when the snooze time is earlier than now. For
            ' example, with a snooze until 10:05, a tick at 10:03 is skipped and a tick at 10:06
            ' shows the alert.
            If System.DateTime.Compare(dateTimeSnoozedUntil, System.DateTime.Now) < 0 Then
                Dim ShowAlertDelegate As New MakeDelegate(AddressOf Me.ShowAlert)
                ' Invoke blocks this pool thread until ShowAlert has run on the UI thread,
                ' including its database query. Exceptions from ShowAlert come back through Invoke
                ' and are logged below.
                Me.Invoke(ShowAlertDelegate)
            End If
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("OnTimeDesktopAlert", ex.Message)
        Finally
            ' Restarting in Finally keeps polling alive after an error, so one failed query does
            ' not end the call alerts.
            timerDesktopAlert.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Elapsed handler for the message timer. It mirrors OnTimedDesktopAlert with the message
    ''' snooze time and ShowNewMessageAlert.
    ''' </summary>
    Private Sub OnTimedDesktopNewMessageAlert()
        Try
            ' Stopped for the same reason as the call timer, so a slow message query cannot let
            ' ticks overlap.
            timerDeskTopNewMessageAlert.Stop()
            ' A negative result means the message snooze has expired. After a 30s snooze set at
            ' 12:00:00, ticks before 12:00:30 do nothing.
            If System.DateTime.Compare(dateTimeNewMessageSnoozedUntil, System.DateTime.Now) < 0 Then
                Dim ShowAlertDelegate As New MakeDelegate(AddressOf Me.ShowNewMessageAlert)
                ' Runs ShowNewMessageAlert on the UI thread, where the alert component can create
                ' its window.
                Me.Invoke(ShowAlertDelegate)
            End If
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("OnTimedDesktopNewMessageAlert", ex.Message)
        Finally
            ' The timer is restarted even when the check throws, so message polling keeps running
            ' after a failed tick.
            timerDeskTopNewMessageAlert.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Counts today's calls for the current user whose status is the one named "Unprocessed", and
    ''' shows the call alert when there is at least one. A count of zero shows nothing and leaves
    ''' any open alert as it is.
    ''' </summary>
    Private Sub ShowAlert()
        ' Both date bounds are Today, so only calls in today's range are counted. The status ID is
        ' looked up by name on every tick.
        Dim intUnprocessedCall As Integer = clsDatabaseFunctions.SearchCall(System.DateTime.Today, System.DateTime.Today, False, 0, 0, clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID, 0, ApplicationVariables.CurrentUser.UserID, 0, 0).Count
        If (intUnprocessedCall > 0) Then
            ' Closing the message alert first means only one of the two alerts is on screen at a
            ' time.
            If Not windowNewMessageAlertInfo Is Nothing Then
                windowNewMessageAlertInfo.Close()
            End If
            ' The returned window info is kept so the other alert, or DisableAlert, can close this
            ' window later.
            windowAlertInfo = alertWindow.Show("Phone Alert", "You've " & intUnprocessedCall.ToString & " unprocessed call(s).")
        End If

    End Sub

    ''' <summary>
    ''' Counts the result of a message search for the current user and shows the message alert when
    ''' it is at least one. Zero leaves the screen unchanged.
    ''' </summary>
    Private Sub ShowNewMessageAlert()
        Dim intUnprocessedMessage As Integer = clsDatabaseFunctions.SearchMessage(ApplicationVariables.CurrentUser.UserID, False, Now, Now, "", 4).Count
        If (intUnprocessedMessage > 0) Then
            ' The call alert is closed before the message alert appears, which mirrors ShowAlert.
            If Not windowAlertInfo Is Nothing Then
                windowAlertInfo.Close()
            End If
            ' Kept in the shared field that ShowAlert and DisableAlert close.
            windowNewMessageAlertInfo = alertNewMessage.Show("Message Alert", "You've " & intUnprocessedMessage.ToString & " unprocessed message(s).")
        End If
    End Sub

    ''' <summary>
    ''' Clicking the link text in a message alert opens the message inbox.
    ''' </summary>
    Private Sub alertNewMessage_DesktopAlertLinkClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.DesktopAlertLinkClickedEventArgs) Handles alertNewMessage.DesktopAlertLinkClicked
        OpenMessageInbox()
    End Sub

    ''' <summary>
    ''' Clicking the link text in a call alert opens the call list in its missed-call form.
    ''' </summary>
    Private Sub alertWindow_DesktopAlertLinkClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.DesktopAlertLinkClickedEventArgs) Handles alertWindow.DesktopAlertLinkClicked
        OpenMyMissedCall()
    End Sub

    ''' <summary>
    ''' Only the button keyed "OpenMissedCall" is acted on. Any other button key falls through the
    ''' Select and does nothing.
    ''' </summary>
    Private Sub alertWindow_AlertButtonClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.AlertButtonClickedEventArgs) Handles alertWindow.AlertButtonClicked
        Dim buttonkey As String = e.Button.Key()
        Select Case (buttonkey)
            Case "OpenMissedCall"
                OpenMyMissedCall()
        End Select
    End Sub

    ''' <summary>
    ''' Only "OpenNewMessage" opens the inbox. Other keys are ignored.
    ''' </summary>
    Private Sub alertNewMessage_AlertButtonClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.AlertButtonClickedEventArgs) Handles alertNewMessage.AlertButtonClicked
        Dim ButtonKey As String = e.Button.Key()
        Select Case ButtonKey
            Case "OpenNewMessage"
                OpenMessageInbox()

        End Select
    End Sub

    ''' <summary>
    ''' Brings the window back from the tray through the double-click handler, passing Nothing as
    ''' both arguments, then hosts a new inbox as the only child screen.
    ''' </summary>
    Private Sub OpenMessageInbox()
        If Not IsNothing(frm) Then frm.Dispose()
        notifyIcon_MouseDoubleClick(Nothing, Nothing)
        frm = New frmMessageInbox(Me)
        ShowChildForm(frm)
    End Sub

    ''' <summary>
    ''' Same pattern as OpenMessageInbox, but it builds the call list through the constructor that
    ''' takes True.
    ''' </summary>
    Private Sub OpenMyMissedCall()
        If Not IsNothing(frm) Then frm.Dispose()
        notifyIcon_MouseDoubleClick(Nothing, Nothing)
        frm = New frmPhoneCallList(True, Me)
        ShowChildForm(frm)

    End Sub

    ''' <summary>
    ''' Every close request is cancelled and turned into a minimize. Through OnResize, that sends
    ''' the window to the tray. Leaving the program is done by the Exit and Logout paths, which call
    ''' Application.Exit.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        e.Cancel = True
        WindowState = FormWindowState.Minimized

    End Sub
    ''' <summary>
    ''' Tray handling runs only when ApplicationVariables.gResult is above zero. The logout paths
    ''' set it to -1 while the login dialog is open. In that state the base OnResize is skipped too,
    ''' so the form's Resize event and the child layout in frmMainMenu_Resize do not run either.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        If ApplicationVariables.gResult > 0 Then
            MyBase.OnResize(e)

            ' Only non-minimized states are remembered, so a restore from the tray returns to
            ' Normal or Maximized and never to Minimized.
            If (Not WindowState = FormWindowState.Minimized) Then previousWindowState = WindowState
            ' The tray icon is visible exactly when the window is minimized. It is hidden again on
            ' any other state.
            notifyIcon.Visible = (WindowState = FormWindowState.Minimized)
            ' Hides the taskbar button when minimized. It is turned back on by the double-click
            ' handler and by mitOpen.
            If notifyIcon.Visible Then ShowInTaskbar = False

        End If
    End Sub
    ''' <summary>
    ''' Restores the window from the tray: it hides the icon, returns to the remembered state,
    ''' brings the taskbar button back and maximizes the child screen. OpenMessageInbox and
    ''' OpenMyMissedCall call it directly with Nothing arguments.
    ''' </summary>
    Private Sub notifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles notifyIcon.MouseDoubleClick
        Me.notifyIcon.Visible = False
        ' Changing WindowState raises OnResize, which records the state and lays out the child
        ' screen.
        Me.WindowState = Me.previousWindowState
        Me.ShowInTaskbar = True
        Me.frm.WindowState = FormWindowState.Maximized
    End Sub
#End Region

#Region "Menu item events"
    ''' <summary>
    ''' Removes the stored UserName and Password settings, then shows the login dialog modally.
    ''' gResult is set to -1 first, so only a value above zero written during the dialog counts as a
    ''' successful login.
    ''' </summary>
    Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
        clsAppconfigSettings.RemoveSetting("UserName")
        clsAppconfigSettings.RemoveSetting("Password")
        Dim frmLogin As New frmLogin(True)
        ApplicationVariables.gResult = -1
        frmLogin.ShowDialog()
        ' On success, the old screen is disposed and Load is rerun. That rebuilds menu visibility,
        ' timers and the call list for the user who just signed in.
        If ApplicationVariables.gResult > 0 Then
            If Not IsNothing(frm) Then frm.Dispose()
            frmMainMenu_Load(Nothing, Nothing)
        Else
            ' When no login succeeds, the form is disposed and the application exits.
            Me.Dispose()
            Me.Close()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Exits the application from the File menu. The tray's mitExit does the same.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the About box modally. The tray version also centres it on screen.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim FrmSetting As New frmAboutBox
        FrmSetting.ShowDialog()
    End Sub


#End Region

#Region "Ex Main menu item"
    ''' <summary>
    ''' Disposes the current screen, then builds the screen whose explorer-bar item key was clicked
    ''' and hosts it through ShowChildForm. The keys must match the item keys set on the bar, and an
    ''' unmatched key opens nothing.
    ''' </summary>
    Private Sub exMainMenu_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles exMainMenu.ItemClick
        If Not (frm Is Nothing) Then
            frm.Dispose()
        End If
        Dim strItemClicked As String = e.Item.Key
        Select Case strItemClicked
            ' Most screens receive Me in their constructor. The report screens below are built
            ' without it.
            Case "Users"
                frm = New frmUsersView(Me)
                ShowChildForm(frm)
            Case "Configurations"
                frm = New frmConfigurationView(Me)
                ShowChildForm(frm)
            Case "Defaults"
                frm = New frmDefaultView(Me)
                ShowChildForm(frm)
            Case "Address Type"
                frm = New frmAddressTypeView(Me)
                ShowChildForm(frm)
            Case "Attachment Type"
                frm = New frmAttachmentTypeView(Me)
                ShowChildForm(frm)
            Case "Company Type"
                frm = New frmCompanyTypeView(Me)
                ShowChildForm(frm)
            Case "Privileges"
                frm = New frmPrivilegeView(Me)
                ShowChildForm(frm)

            Case "Departments"
                frm = New frmDepartmentView(Me)
                ShowChildForm(frm)

            Case "Salutation"
                frm = New frmSalutationView(Me)
                ShowChildForm(frm)
            Case "Performance Report"
                frm = New frmReportCallPerformance
                ShowChildForm(frm)

            Case "Contact Type Call Report"
                frm = New frmReportContactTypeCall
                ShowChildForm(frm)
            Case "Referral Report"
                frm = New frmReportReferral
                ShowChildForm(frm)

            Case "Monthly Contact Type Call Report"
                frm = New frmReportMonthlyContactType
                ShowChildForm(frm)
            ' Customers, Suppliers and Employees all open the same frmCompanyView. Only the shared
            ' gCompanyType value, set before the view is constructed, differs between them.
            Case "Customers"
                ApplicationVariables.gCompanyType = "Customers"
                frm = New frmCompanyView(Me)
                ShowChildForm(frm)
            Case "Suppliers"
                ApplicationVariables.gCompanyType = "Suppliers"
                frm = New frmCompanyView(Me)
                ShowChildForm(frm)
            Case "Employees"
                ApplicationVariables.gCompanyType = "Employees"
                frm = New frmCompanyView(Me)
                ShowChildForm(frm)
            Case "PhoneMonitoringCalls"
                'Phone Monitoring Calls
                frm = New frmPhoneCallList(Me)
                ShowChildForm(frm)
            Case "PhoneMonitoringLogCalls"
                frm = New frmPhoneMonitoringLogCalls(Me)
                ShowChildForm(frm)
            Case "Inbox"
                frm = New frmMessageInbox(Me)
                ShowChildForm(frm)
            Case "PhoneMonitoringCallStats"
                frm = New FrmPhoneCallStats(Me)
                ShowChildForm(frm)

            Case "MyAccountGeneral"
                frm = New frmUserGeneralInfoView(Me)
                ShowChildForm(frm)

            Case "SettingsGeneral"
                frm = New frmGeneralSetting(Me)
                ShowChildForm(frm)
            Case "SettingsCallAttributes"
                frm = New frmPhoneMonitoringAttributesView(Me)
                ShowChildForm(frm)
            Case "Company Information"
                frm = New frmCompanyInfoView(Me)
                ShowChildForm(frm)
        End Select

    End Sub
#End Region


    ''' <summary>
    ''' Setting TopLevel to False must come before assigning Parent, because WinForms refuses to add
    ''' a top-level form to a control. Dock Fill then makes the screen take the whole panel.
    ''' </summary>
    Private Sub ShowChildForm(ByVal frmChild As Form)
        ' Every screen goes through here. It becomes a child window hosted in the right-hand
        ' panel of the split container, beside the navigation bar.
        frmChild.TopLevel = False
        frmChild.Dock = DockStyle.Fill
        frmChild.Parent = SplitContainer1.Panel2
        ' Every hosted screen gets the same caption, "Window".
        frmChild.Text = "Window"
        frmChild.Show()
    End Sub


    ''' <summary>
    ''' Shows or hides each navigation group by whether the user's privilege grants Read on the
    ''' matching section. Administrations maps to Administration and PhoneMonitoring to Calls, while
    ''' the other sections share their group's name. Both branches set Visible, so rerunning after a
    ''' user switch also re-shows groups the previous user could not see.
    ''' </summary>
    Private Sub InitExMainMenuVisibility()
        Dim lngPermissionID As Long = ApplicationVariables.CurrentUser.PrivilegeID
        ' The permission object is built from the current user's PrivilegeID, so CurrentUser must
        ' be set before Load runs.
        Dim up As New ClsUserPermission(lngPermissionID)

        'Set default display screen
        exMainMenu.Groups("Calls").Selected = True
        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.Administrations) Then
            exMainMenu.Groups("Administration").Visible = False
        Else
            exMainMenu.Groups("Administration").Visible = True
        End If
        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.Contacts) Then
            exMainMenu.Groups("Contacts").Visible = False
        Else
            exMainMenu.Groups("Contacts").Visible = True
        End If
        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.PhoneMonitoring) Then
            exMainMenu.Groups("Calls").Visible = False
        Else
            exMainMenu.Groups("Calls").Visible = True
        End If
        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.MyAccount) Then
            exMainMenu.Groups("MyAccount").Visible = False
        Else
            exMainMenu.Groups("MyAccount").Visible = True
        End If
        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.Maintenance) Then
            exMainMenu.Groups("Maintenance").Visible = False
        Else
            exMainMenu.Groups("Maintenance").Visible = True
        End If

        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.Reports) Then
            exMainMenu.Groups("Reports").Visible = False
        Else
            exMainMenu.Groups("Reports").Visible = True
        End If

        If Not up.HasAccess(ClsUserPermission.PermissionType.Read, ClsUserPermission.Section.Settings) Then
            exMainMenu.Groups("Settings").Visible = False
        Else
            exMainMenu.Groups("Settings").Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Registers ten snooze and disable tools with the toolbar manager, groups them in the popup
    ''' menu "PopupMenu1", and wires the tool-click and drop-down handlers. It is called once from
    ''' the constructor, so each AddHandler attaches a single handler. Both alerts share this one
    ''' menu.
    ''' </summary>
    Private Sub InitDesktopAlertToolbarManager()

        'Add tools to the toolbar and to the popup menu
        Me.toolbarManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() _
                                                {New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze10s"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze30s"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze1m"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze5m"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze10m"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze15m"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze30m"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze1h"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("Snooze2h"), _
                                                 New Infragistics.Win.UltraWinToolbars.ButtonTool("DisableAlert")})


        ' The 10s and 30s snoozes are labelled as not valid for calls because the ToolClick
        ' handler acts on them only when the current alert is a message alert.
        toolbarManager.Tools("Snooze10s").SharedProps.Caption = "Snooze 10s (Not Valid For Calls)"
        toolbarManager.Tools("Snooze30s").SharedProps.Caption = "Snooze 30s (Not Valid For Calls)"
        toolbarManager.Tools("Snooze1m").SharedProps.Caption = "Snooze 1m"
        toolbarManager.Tools("Snooze5m").SharedProps.Caption = "Snooze 5m"
        toolbarManager.Tools("Snooze10m").SharedProps.Caption = "Snooze 10m"
        toolbarManager.Tools("Snooze15m").SharedProps.Caption = "Snooze 15m"
        toolbarManager.Tools("Snooze30m").SharedProps.Caption = "Snooze 30m"
        toolbarManager.Tools("Snooze1h").SharedProps.Caption = "Snooze 1h"
        toolbarManager.Tools("Snooze2h").SharedProps.Caption = "Snooze 2h"
        toolbarManager.Tools("DisableAlert").SharedProps.Caption = "Disable Alert (Call/Message)"


        'Create new popup menu
        Dim popupMenu1 As New Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenu1")
        ' The popup menu must be added to the manager's Tools before AddToolRange, and the
        ' drop-down handlers look it up again by its key, "PopupMenu1".
        Me.toolbarManager.Tools.Add(popupMenu1)
        popupMenu1.Tools.AddToolRange(New String() {"Snooze10s", "Snooze30s", "Snooze1m", "Snooze5m", "Snooze10m", "Snooze15m", "Snooze30m", "Snooze1h", "Snooze2h", "DisableAlert"})

        ' IsFirstInGroup draws a separator before this item. DisableAlert is also set apart from
        ' the snooze items.
        popupMenu1.Tools("Snooze10s").InstanceProps.IsFirstInGroup = True
        popupMenu1.Tools("DisableAlert").InstanceProps.IsFirstInGroup = True

        'Add toolclick handlers
        AddHandler toolbarManager.ToolClick, AddressOf toolbarManager_ToolClick

        'Add drop down handler
        AddHandler alertWindow.DropDownButtonClicked, AddressOf alertWindow_DropDownButtonClicked
        ' These handlers have no Handles clause, so they are attached here. Without these lines
        ' the alerts' drop-down buttons would open nothing.
        AddHandler alertNewMessage.DropDownButtonClicked, AddressOf alertNewMessage_DropDownButtonClicked


        'Show dropdown button
        alertWindow.DropDownButtonVisible = Infragistics.Win.DefaultableBoolean.True
        ' Makes the drop-down button visible on both alert windows. It is the only way into the
        ' snooze menu.
        alertNewMessage.DropDownButtonVisible = Infragistics.Win.DefaultableBoolean.True

    End Sub

    ''' <summary>
    ''' Applies a menu choice to the alert named by CurrentAlert. Snoozes move that alert's snooze
    ''' time forward from now, and the timer ticks skip showing until it passes. For example,
    ''' Snooze5m at 14:00 for a message alert sets the message snooze to 14:05. DisableAlert turns
    ''' alerts off in the database and closes both windows.
    ''' </summary>
    Private Sub toolbarManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Select Case e.Tool.Key()

            Case "Snooze10s"
                ' Ignored for a call alert: no snooze time changes, so the call alert keeps
                ' polling as before.
                If (CurrentAlert = AlertType.MessageAlert) Then
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddSeconds(10)
                    ' Also stores 10 as the message loop setting.
                    ' ToggleDesktopNewMessageAlertThread copies that setting into the timer's
                    ' Interval the next time it runs.
                    ClsAppData.DesktopNewMessageAlertLoopTimeInSecs = 10
                End If
            Case "Snooze30s"
                If (CurrentAlert = AlertType.MessageAlert) Then
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddSeconds(30)
                    ' Same as Snooze10s with 30. The stored value stays until something else
                    ' overwrites the setting.
                    ClsAppData.DesktopNewMessageAlertLoopTimeInSecs = 30
                End If
            Case "Snooze1m"
                ' From one minute upwards, each choice sets the call snooze time for a call alert
                ' and the message snooze time otherwise.
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddMinutes(1)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddMinutes(1)
                End If
            Case "Snooze5m"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddMinutes(5)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddMinutes(5)
                End If
            Case "Snooze10m"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddMinutes(10)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddMinutes(10)
                End If
            Case "Snooze15m"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddMinutes(15)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddMinutes(15)
                End If
            Case "Snooze30m"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddMinutes(30)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddMinutes(30)
                End If
            Case "Snooze1h"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddHours(1)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddHours(1)
                End If
            Case "Snooze2h"
                If (CurrentAlert = AlertType.CallAlert) Then
                    dateTimeSnoozedUntil = DateTime.Now.AddHours(2)
                Else
                    dateTimeNewMessageSnoozedUntil = DateTime.Now.AddHours(2)
                End If
            ' Writes the disabled flag for the current user. The two toggles then read the user's
            ' record again and stop both timers when it reads as disabled. A toggle also clears
            ' both snooze times.
            Case "DisableAlert"

                'Set enabledAlert = false in userinfo table
                clsDatabaseFunctions.DisableWindowAlert(ApplicationVariables.CurrentUser.UserID)
                'Start thread
                ToggleDesktopAlertThread()
                ' Both timers are toggled because one enable flag controls both alerts.
                ToggleDesktopNewMessageAlertThread()
                'Close the existing alert
                If Not windowAlertInfo Is Nothing Then
                    ' Any alert still on screen is closed, so nothing remains visible after
                    ' disabling.
                    windowAlertInfo.Close()
                End If
                If Not windowNewMessageAlertInfo Is Nothing Then
                    windowNewMessageAlertInfo.Close()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Opens the shared snooze menu just below the left edge of the drop-down button, in screen
    ''' coordinates, owned by the call alert window.
    ''' </summary>
    Private Sub alertWindow_DropDownButtonClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.DropDownButtonClickedEventArgs)
        Dim popupmenu1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(toolbarManager.Tools("PopupMenu1"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        ' By the time this runs, CurrentAlert should already be CallAlert, because the mouse
        ' entered this alert to reach its button.
        popupmenu1.ShowPopup(New System.Drawing.Point(e.ButtonScreenRect.Left, e.ButtonScreenRect.Bottom), e.WindowInfo.DesktopAlertWindow())
    End Sub

    ''' <summary>
    ''' Same as the call-alert version, for the message alert. Which alert the menu acts on is
    ''' decided by CurrentAlert, not by this handler.
    ''' </summary>
    Private Sub alertNewMessage_DropDownButtonClicked(ByVal sender As Object, ByVal e As Infragistics.Win.Misc.DropDownButtonClickedEventArgs)
        Dim popupmenu1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = CType(toolbarManager.Tools("PopupMenu1"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        popupmenu1.ShowPopup(New System.Drawing.Point(e.ButtonScreenRect.Left, e.ButtonScreenRect.Bottom), e.WindowInfo.DesktopAlertWindow())
    End Sub


#Region "User_Resize"
    ''' <summary>
    ''' Lays out the hosted screen to the main window's height. It maximizes the child when the main
    ''' form is maximized and sets it to Normal otherwise. Then, for each known screen type, it sets
    ''' the main grid or group box height to the form height minus the screen's header heights and a
    ''' fixed margin. The navigator goes 5 pixels below the grid. Screens not listed only get the
    ''' WindowState change.
    ''' </summary>
    Private Sub frmMainMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Returns early before the first screen exists, since resize events can fire during
        ' startup before Load assigns frm.
        If frm Is Nothing Then
            Exit Sub
        End If
        If Me.WindowState = FormWindowState.Maximized Then
            frm.WindowState = FormWindowState.Maximized
            '#Region "Adjust position"
            If frm.GetType() Is My.Forms.frmPhoneCallList.GetType() Then
                ' For example, with a main form height of 800, a stats control of 100 and a group
                ' box of 120, the grid gets 800 - 100 - 120 - 130 = 450 pixels. The navigator in
                ' the next line goes to the grid's top plus 455.
                CType(frm, frmPhoneCallList).dgCall.Size = New Size(CType(frm, frmPhoneCallList).dgCall.Size.Width, Me.Size.Height - CType(frm, frmPhoneCallList).UcCallStats1.Height - CType(frm, frmPhoneCallList).UltraGroupBox1.Height - 130)
                CType(frm, frmPhoneCallList).gridNav.Location = New System.Drawing.Point(CType(frm, frmPhoneCallList).dgCall.Location.X, CType(frm, frmPhoneCallList).dgCall.Location.Y + CType(frm, frmPhoneCallList).dgCall.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmPhoneMonitoringLogCalls.GetType() Then
                ' The maximized branch uses a margin of 70 here, while the normal branch below
                ' uses 85. The two branches differ for a few screens.
                CType(frm, frmPhoneMonitoringLogCalls).ugbMain.Size = New Size(CType(frm, frmPhoneMonitoringLogCalls).ugbMain.Size.Width, Me.Size.Height - CType(frm, frmPhoneMonitoringLogCalls).UcCallStats1.Height - 70)
            ElseIf frm.GetType() Is My.Forms.FrmPhoneCallStats.GetType() Then
                CType(frm, FrmPhoneCallStats).UltraGroupBox1.Size = New Size(CType(frm, FrmPhoneCallStats).UltraGroupBox1.Size.Width, Me.Size.Height - CType(frm, FrmPhoneCallStats).UcCallStats1.Height - 65)
                CType(frm, FrmPhoneCallStats).gridNav.Location = New System.Drawing.Point(CType(frm, FrmPhoneCallStats).dgCall.Location.X, CType(frm, FrmPhoneCallStats).dgCall.Location.Y + CType(frm, FrmPhoneCallStats).dgCall.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmUsersView.GetType() Then
                CType(frm, frmUsersView).gridUserNav.Size = New Size(CType(frm, frmUsersView).gridUserNav.Size.Width, Me.Size.Height - CType(frm, frmUsersView).UltraGroupBox1.Height - 135)
                CType(frm, frmUsersView).gridNav.Location = New System.Drawing.Point(CType(frm, frmUsersView).gridUserNav.Location.X, CType(frm, frmUsersView).gridUserNav.Location.Y + CType(frm, frmUsersView).gridUserNav.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmAttachmentTypeView.GetType() Then
                CType(frm, frmAttachmentTypeView).dg.Size = New Size(CType(frm, frmAttachmentTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmAttachmentTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmAttachmentTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmAttachmentTypeView).dg.Location.X, CType(frm, frmAttachmentTypeView).dg.Location.Y + CType(frm, frmAttachmentTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmDepartmentView.GetType() Then
                CType(frm, frmDepartmentView).dg.Size = New Size(CType(frm, frmDepartmentView).dg.Size.Width, Me.Size.Height - CType(frm, frmDepartmentView).UltraGroupBox1.Height - 135)
                CType(frm, frmDepartmentView).gridNav.Location = New System.Drawing.Point(CType(frm, frmDepartmentView).dg.Location.X, CType(frm, frmDepartmentView).dg.Location.Y + CType(frm, frmDepartmentView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyView.GetType() Then
                ' For this screen the navigator's height is added rather than subtracted. Both
                ' group boxes get the same height, and the grid below is derived from
                ' UltraGroupBox2.
                CType(frm, frmCompanyView).UltraGroupBox2.Size = New Size(CType(frm, frmCompanyView).UltraGroupBox2.Size.Width, Me.Size.Height - CType(frm, frmCompanyView).UltraGroupBox1.Height + CType(frm, frmCompanyView).gridNav.Height - 125)
                CType(frm, frmCompanyView).UltraGroupBox3.Size = New Size(CType(frm, frmCompanyView).UltraGroupBox3.Size.Width, Me.Size.Height - CType(frm, frmCompanyView).UltraGroupBox1.Height + CType(frm, frmCompanyView).gridNav.Height - 125)
                ' The grid is sized from the group box just set, so this line has to follow the
                ' group box lines. For example, a 500-pixel group box and a 30-pixel navigator
                ' give 500 - 30 - 30 = 440.
                CType(frm, frmCompanyView).dg.Size = New System.Drawing.Size(CType(frm, frmCompanyView).dg.Size.Width, CType(frm, frmCompanyView).UltraGroupBox2.Height - CType(frm, frmCompanyView).gridNav.Height - 30)
                CType(frm, frmCompanyView).gridNav.Location = New System.Drawing.Point(CType(frm, frmCompanyView).dg.Location.X, CType(frm, frmCompanyView).dg.Location.Y + CType(frm, frmCompanyView).dg.Height + 5)

                ' The employee grid copies the main grid's new height, so the two lists stay the
                ' same height.
                CType(frm, frmCompanyView).dgEmployee.Size = New System.Drawing.Size(CType(frm, frmCompanyView).dgEmployee.Size.Width, CType(frm, frmCompanyView).dg.Size.Height)
            ElseIf frm.GetType() Is My.Forms.frmMessageInbox.GetType() Then
                CType(frm, frmMessageInbox).UltraGroupBox2.Size = New Size(CType(frm, frmMessageInbox).UltraGroupBox2.Size.Width, Me.Size.Height - CType(frm, frmMessageInbox).UltraGroupBox1.Height - CType(frm, frmMessageInbox).UltraGroupBox6.Height - 120)
            ElseIf frm.GetType() Is My.Forms.frmPhoneMonitoringAttributesView.GetType() Then
                ' The three attribute group boxes all take the form height less 80 and depend on
                ' nothing else.
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox1.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox1.Size.Width, Me.Size.Height - 80)
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox2.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox2.Size.Width, Me.Size.Height - 80)
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox3.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox3.Size.Width, Me.Size.Height - 80)
            ElseIf frm.GetType() Is My.Forms.frmConfigurationView.GetType() Then
                CType(frm, frmConfigurationView).dg.Size = New Size(CType(frm, frmConfigurationView).dg.Size.Width, Me.Size.Height - CType(frm, frmConfigurationView).UltraGroupBox1.Height - 135)
                CType(frm, frmConfigurationView).gridNav.Location = New System.Drawing.Point(CType(frm, frmConfigurationView).dg.Location.X, CType(frm, frmConfigurationView).dg.Location.Y + CType(frm, frmConfigurationView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmDefaultView.GetType() Then
                CType(frm, frmDefaultView).dg.Size = New Size(CType(frm, frmDefaultView).dg.Size.Width, Me.Size.Height - CType(frm, frmDefaultView).UltraGroupBox1.Height - 135)
                CType(frm, frmDefaultView).gridNav.Location = New System.Drawing.Point(CType(frm, frmDefaultView).dg.Location.X, CType(frm, frmDefaultView).dg.Location.Y + CType(frm, frmDefaultView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyTypeView.GetType() Then
                CType(frm, frmCompanyTypeView).dg.Size = New Size(CType(frm, frmCompanyTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmCompanyTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmCompanyTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmCompanyTypeView).dg.Location.X, CType(frm, frmCompanyTypeView).dg.Location.Y + CType(frm, frmCompanyTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmPrivilegeView.GetType() Then
                CType(frm, frmPrivilegeView).dg.Size = New Size(CType(frm, frmPrivilegeView).dg.Size.Width, Me.Size.Height - CType(frm, frmPrivilegeView).Search.Height - 135)
                CType(frm, frmPrivilegeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmPrivilegeView).dg.Location.X, CType(frm, frmPrivilegeView).dg.Location.Y + CType(frm, frmPrivilegeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmSalutationView.GetType() Then
                CType(frm, frmSalutationView).dg.Size = New Size(CType(frm, frmSalutationView).dg.Size.Width, Me.Size.Height - CType(frm, frmSalutationView).UltraGroupBox1.Height - 135)
                CType(frm, frmSalutationView).gridNav.Location = New System.Drawing.Point(CType(frm, frmSalutationView).dg.Location.X, CType(frm, frmSalutationView).dg.Location.Y + CType(frm, frmSalutationView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmAddressTypeView.GetType() Then
                CType(frm, frmAddressTypeView).dg.Size = New Size(CType(frm, frmAddressTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmAddressTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmAddressTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmAddressTypeView).dg.Location.X, CType(frm, frmAddressTypeView).dg.Location.Y + CType(frm, frmAddressTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyInfoView.GetType() Then
                ' The bottom group box gets whatever height is left after the three group boxes
                ' above it and a margin of 140.
                CType(frm, frmCompanyInfoView).UltraGroupBox4.Size = New Size(CType(frm, frmCompanyInfoView).UltraGroupBox4.Size.Width, Me.Size.Height - CType(frm, frmCompanyInfoView).UltraGroupBox1.Height - CType(frm, frmCompanyInfoView).UltraGroupBox2.Height - CType(frm, frmCompanyInfoView).UltraGroupBox3.Height - 140)
            End If
            '#End Region
        Else
            ' Any state other than Maximized, including Minimized, sets the child to Normal and
            ' runs the same per-screen layout.
            frm.WindowState = FormWindowState.Normal
            '#Region "Adjust position"
            If frm.GetType() Is My.Forms.frmPhoneCallList.GetType() Then
                CType(frm, frmPhoneCallList).dgCall.Size = New Size(CType(frm, frmPhoneCallList).dgCall.Size.Width, Me.Size.Height - CType(frm, frmPhoneCallList).UcCallStats1.Height - CType(frm, frmPhoneCallList).UltraGroupBox1.Height - 130)
                CType(frm, frmPhoneCallList).gridNav.Location = New System.Drawing.Point(CType(frm, frmPhoneCallList).dgCall.Location.X, CType(frm, frmPhoneCallList).dgCall.Location.Y + CType(frm, frmPhoneCallList).dgCall.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmPhoneMonitoringLogCalls.GetType() Then
                CType(frm, frmPhoneMonitoringLogCalls).ugbMain.Size = New Size(CType(frm, frmPhoneMonitoringLogCalls).ugbMain.Size.Width, Me.Size.Height - CType(frm, frmPhoneMonitoringLogCalls).UcCallStats1.Height - 85)
            ElseIf frm.GetType() Is My.Forms.FrmPhoneCallStats.GetType() Then
                CType(frm, FrmPhoneCallStats).UltraGroupBox1.Size = New Size(CType(frm, FrmPhoneCallStats).UltraGroupBox1.Size.Width, Me.Size.Height - CType(frm, FrmPhoneCallStats).UcCallStats1.Height - 85)
                CType(frm, FrmPhoneCallStats).gridNav.Location = New System.Drawing.Point(CType(frm, FrmPhoneCallStats).dgCall.Location.X, CType(frm, FrmPhoneCallStats).dgCall.Location.Y + CType(frm, FrmPhoneCallStats).dgCall.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmUsersView.GetType() Then
                CType(frm, frmUsersView).gridUserNav.Size = New Size(CType(frm, frmUsersView).gridUserNav.Size.Width, Me.Size.Height - CType(frm, frmUsersView).UltraGroupBox1.Height - 135)
                CType(frm, frmUsersView).gridNav.Location = New System.Drawing.Point(CType(frm, frmUsersView).gridUserNav.Location.X, CType(frm, frmUsersView).gridUserNav.Location.Y + CType(frm, frmUsersView).gridUserNav.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmAttachmentTypeView.GetType() Then
                CType(frm, frmAttachmentTypeView).dg.Size = New Size(CType(frm, frmAttachmentTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmAttachmentTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmAttachmentTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmAttachmentTypeView).dg.Location.X, CType(frm, frmAttachmentTypeView).dg.Location.Y + CType(frm, frmAttachmentTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmDepartmentView.GetType() Then
                ' The normal branch uses a margin of 140 for the department grid, against 135 when
                ' maximized.
                CType(frm, frmDepartmentView).dg.Size = New Size(CType(frm, frmDepartmentView).dg.Size.Width, Me.Size.Height - CType(frm, frmDepartmentView).UltraGroupBox1.Height - 140)
                CType(frm, frmDepartmentView).gridNav.Location = New System.Drawing.Point(CType(frm, frmDepartmentView).dg.Location.X, CType(frm, frmDepartmentView).dg.Location.Y + CType(frm, frmDepartmentView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyView.GetType() Then
                CType(frm, frmCompanyView).UltraGroupBox2.Size = New Size(CType(frm, frmCompanyView).UltraGroupBox2.Size.Width, Me.Size.Height - CType(frm, frmCompanyView).UltraGroupBox1.Height + CType(frm, frmCompanyView).gridNav.Height - 125)
                CType(frm, frmCompanyView).UltraGroupBox3.Size = New Size(CType(frm, frmCompanyView).UltraGroupBox3.Size.Width, Me.Size.Height - CType(frm, frmCompanyView).UltraGroupBox1.Height + CType(frm, frmCompanyView).gridNav.Height - 125)
                CType(frm, frmCompanyView).dg.Size = New System.Drawing.Size(CType(frm, frmCompanyView).dg.Size.Width, CType(frm, frmCompanyView).UltraGroupBox2.Height - CType(frm, frmCompanyView).gridNav.Height - 30)
                CType(frm, frmCompanyView).gridNav.Location = New System.Drawing.Point(CType(frm, frmCompanyView).dg.Location.X, CType(frm, frmCompanyView).dg.Location.Y + CType(frm, frmCompanyView).dg.Height + 5)
                CType(frm, frmCompanyView).dgEmployee.Size = New System.Drawing.Size(CType(frm, frmCompanyView).dgEmployee.Size.Width, CType(frm, frmCompanyView).dg.Size.Height)
            ElseIf frm.GetType() Is My.Forms.frmMessageInbox.GetType() Then
                CType(frm, frmMessageInbox).UltraGroupBox2.Size = New Size(CType(frm, frmMessageInbox).UltraGroupBox2.Size.Width, Me.Size.Height - CType(frm, frmMessageInbox).UltraGroupBox1.Height - CType(frm, frmMessageInbox).UltraGroupBox6.Height - 130)
            ElseIf frm.GetType() Is My.Forms.frmPhoneMonitoringAttributesView.GetType() Then
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox1.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox1.Size.Width, Me.Size.Height - 80)
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox2.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox2.Size.Width, Me.Size.Height - 80)
                CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox3.Size = New Size(CType(frm, frmPhoneMonitoringAttributesView).UltraGroupBox3.Size.Width, Me.Size.Height - 80)
            ElseIf frm.GetType() Is My.Forms.frmConfigurationView.GetType() Then
                CType(frm, frmConfigurationView).dg.Size = New Size(CType(frm, frmConfigurationView).dg.Size.Width, Me.Size.Height - CType(frm, frmConfigurationView).UltraGroupBox1.Height - 135)
                CType(frm, frmConfigurationView).gridNav.Location = New System.Drawing.Point(CType(frm, frmConfigurationView).dg.Location.X, CType(frm, frmConfigurationView).dg.Location.Y + CType(frm, frmConfigurationView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmDefaultView.GetType() Then
                CType(frm, frmDefaultView).dg.Size = New Size(CType(frm, frmDefaultView).dg.Size.Width, Me.Size.Height - CType(frm, frmDefaultView).UltraGroupBox1.Height - 135)
                CType(frm, frmDefaultView).gridNav.Location = New System.Drawing.Point(CType(frm, frmDefaultView).dg.Location.X, CType(frm, frmDefaultView).dg.Location.Y + CType(frm, frmDefaultView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyTypeView.GetType() Then
                CType(frm, frmCompanyTypeView).dg.Size = New Size(CType(frm, frmCompanyTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmCompanyTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmCompanyTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmCompanyTypeView).dg.Location.X, CType(frm, frmCompanyTypeView).dg.Location.Y + CType(frm, frmCompanyTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmPrivilegeView.GetType() Then
                CType(frm, frmPrivilegeView).dg.Size = New Size(CType(frm, frmPrivilegeView).dg.Size.Width, Me.Size.Height - CType(frm, frmPrivilegeView).Search.Height - 135)
                CType(frm, frmPrivilegeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmPrivilegeView).dg.Location.X, CType(frm, frmPrivilegeView).dg.Location.Y + CType(frm, frmPrivilegeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmSalutationView.GetType() Then
                CType(frm, frmSalutationView).dg.Size = New Size(CType(frm, frmSalutationView).dg.Size.Width, Me.Size.Height - CType(frm, frmSalutationView).UltraGroupBox1.Height - 135)
                CType(frm, frmSalutationView).gridNav.Location = New System.Drawing.Point(CType(frm, frmSalutationView).dg.Location.X, CType(frm, frmSalutationView).dg.Location.Y + CType(frm, frmSalutationView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmAddressTypeView.GetType() Then
                CType(frm, frmAddressTypeView).dg.Size = New Size(CType(frm, frmAddressTypeView).dg.Size.Width, Me.Size.Height - CType(frm, frmAddressTypeView).UltraGroupBox1.Height - 135)
                CType(frm, frmAddressTypeView).gridNav.Location = New System.Drawing.Point(CType(frm, frmAddressTypeView).dg.Location.X, CType(frm, frmAddressTypeView).dg.Location.Y + CType(frm, frmAddressTypeView).dg.Height + 5)
            ElseIf frm.GetType() Is My.Forms.frmCompanyInfoView.GetType() Then
                CType(frm, frmCompanyInfoView).UltraGroupBox4.Size = New Size(CType(frm, frmCompanyInfoView).UltraGroupBox4.Size.Width, Me.Size.Height - CType(frm, frmCompanyInfoView).UltraGroupBox1.Height - CType(frm, frmCompanyInfoView).UltraGroupBox2.Height - CType(frm, frmCompanyInfoView).UltraGroupBox3.Height - 140)
            End If
            '#End Region
        End If
        ' Runs whatever the window state. It places the error label 130 pixels in from the group
        ' box's width and 5 pixels below the group box's bottom.
        If frm.GetType() Is My.Forms.frmGeneralSetting.GetType() Then
            CType(frm, frmGeneralSetting).lblErrorInfo.Location = New System.Drawing.Point(CType(frm, frmGeneralSetting).grpbxLogCallDefault.Width - 130, CType(frm, frmGeneralSetting).grpbxLogCallDefault.Location.Y + CType(frm, frmGeneralSetting).grpbxLogCallDefault.Height + 5)
        ElseIf frm.GetType() Is My.Forms.frmUserGeneralInfoView.GetType() Then
            ' The same label placement as for the general settings screen, anchored to
            ' UltraGroupBox1 instead.
            CType(frm, frmUserGeneralInfoView).lblErrorInfo.Location = New System.Drawing.Point(CType(frm, frmUserGeneralInfoView).UltraGroupBox1.Width - 130, CType(frm, frmUserGeneralInfoView).UltraGroupBox1.Location.Y + CType(frm, frmUserGeneralInfoView).UltraGroupBox1.Height + 5)
        End If
    End Sub
#End Region

    Private Sub mitOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitOpen.Click
        ' Setting Maximized raises OnResize, which hides the tray icon and, through the Resize
        ' event, lays out the current screen. The taskbar button comes back as on a double-click.
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The tray's About item. Unlike the File menu version, it centres the dialog, since the main
    ''' window may be hidden in the tray.
    ''' </summary>
    Private Sub mitAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitAbout.Click
        Dim FrmSetting As New frmAboutBox
        FrmSetting.StartPosition = FormStartPosition.CenterScreen
        FrmSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' The tray's logout item, following the same flow as LogoutToolStripMenuItem_Click. Saved
    ''' credentials are removed, gResult is set to -1 and the dialog is shown centred. Success
    ''' reruns Load, and anything else exits.
    ''' </summary>
    Private Sub mitLogOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitLogOut.Click

        clsAppconfigSettings.RemoveSetting("UserName")
        clsAppconfigSettings.RemoveSetting("Password")
        Dim frmLogin As New frmLogin(True)
        ApplicationVariables.gResult = -1
        frmLogin.StartPosition = FormStartPosition.CenterScreen
        frmLogin.ShowDialog()
        If ApplicationVariables.gResult > 0 Then
            If Not IsNothing(frm) Then frm.Dispose()
            ' Load is called directly with Nothing arguments, because it does not use sender or e.
            frmMainMenu_Load(Nothing, Nothing)
        Else
            Me.Dispose()
            Me.Close()
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' The tray's exit item, the same sequence as the File menu's Exit.
    ''' </summary>
    Private Sub mitExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExit.Click
        Application.Exit()
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub mitDBSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitDBSettings.Click
        Try
            ' Errors from the database settings check are logged, as the File menu version does.
            mdlStartUpCheckFirstTimeRun.CheckFirstTimeRun(True)
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("Database Settings Tray Menu", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The File menu's database settings item. It runs the same first-run settings check with True
    ''' as the tray item, and only logs failures.
    ''' </summary>
    Private Sub DBSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBSettingsToolStripMenuItem.Click
        Try
            mdlStartUpCheckFirstTimeRun.CheckFirstTimeRun(True)
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("Database Settings Main Menu", ex.Message)
        End Try
    End Sub
    Private Sub DeactivateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeactivateToolStripMenuItem1.Click
    End Sub

    Private Sub DeactivateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeactivateToolStripMenuItem.Click
    End Sub


    ''' <summary>
    ''' Entering any element of the message alert marks it as current, so the next snooze choice
    ''' goes to the message snooze time.
    ''' </summary>
    Private Sub alertNewMessage_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles alertNewMessage.MouseEnterElement
        CurrentAlert = AlertType.MessageAlert
    End Sub

    ''' <summary>
    ''' Entering the call alert marks calls as current. From then on the 10s and 30s snoozes are
    ''' ignored until the mouse enters a message alert.
    ''' </summary>
    Private Sub alertWindow_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles alertWindow.MouseEnterElement
        CurrentAlert = AlertType.CallAlert
    End Sub


End Class
