''' <summary>
''' A user control that shows counts of today's calls and messages, both for the current user and
''' overall, by counting the results of database searches into labels. The counts are filled on Load
''' and again each time a System.Timers.Timer fires. Elapsed runs on a thread-pool thread, so
''' InitFormData hands the work to the UI thread with Me.Invoke through MakeDelegate. Every search
''' passes Date.Now as both ends of its range.
''' </summary>
Public Class ucCallStats
    Dim timerUpdate As Timers.Timer
    ''' <summary>
    ''' Timer interval in milliseconds, so 100000 means a refresh every 100 seconds.
    ''' </summary>
    Dim dblUpdateInterval As Double = 100000

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        timerUpdate = New System.Timers.Timer(dblUpdateInterval)
        ' Elapsed passes a sender and arguments, but VB's relaxed delegate conversion lets this
        ' parameterless sub be attached.
        AddHandler timerUpdate.Elapsed, AddressOf InitFormData
        ' The first tick comes one full interval after construction, and ticks repeat because
        ' AutoReset defaults to True.
        timerUpdate.Start()
        ' Use this to prevent garbage collection of the timer
        GC.KeepAlive(timerUpdate)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ucCallStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitFormData()
    End Sub
    Private Sub InitFormData()
        Try

            Dim dlg As MakeDelegate = New MakeDelegate(AddressOf InitAllStats)
            ' Invoke blocks the timer thread until the labels are updated. If Invoke throws, for
            ' example when the handle is not yet created or the control is disposed, the Catch
            ' drops that refresh silently.
            Me.Invoke(dlg)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Public, so other code can force an immediate refresh of all three sections.
    ''' </summary>
    Public Sub InitAllStats()
        InitMyCallStats()
        InitMyMessageStats()
        InitGeneralCallStats()
    End Sub
    Private Sub InitMyCallStats()
        lblMyDailyCalls.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, True, 0, 0, 0, 0, ApplicationVariables.CurrentUser.UserID, 0, 0).Count.ToString
        ' Each status is looked up by name before its search, which adds one extra query per
        ' label.
        lblMyIncompleteDailyCalls.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, False, 0, 0, _
                                                                         clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID, _
                                                                         0, ApplicationVariables.CurrentUser.UserID, 0, 0).Count.ToString
    End Sub
    Private Sub InitGeneralCallStats()
        'todays stats
        lblTDailyCalls.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, True, 0, 0, 0, 0, 0, 0, 0).Count.ToString
        lblTIncompleteDaily.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, False, 0, 0, _
                                                                       clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID, _
                                                                       0, 0, 0, 0).Count.ToString
        lblTFollowUp.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, False, 0, 0, _
                                                              clsDatabaseFunctions.GetCallStatus("FollowUp").CallStatusID, _
                                                              0, 0, 0, 0).Count.ToString
        lblTPending.Text = clsDatabaseFunctions.SearchCall(Date.Now, Date.Now, False, 0, 0, _
                                                                  clsDatabaseFunctions.GetCallStatus("Pending").CallStatusID, _
                                                                  0, 0, 0, 0).Count.ToString

    End Sub
    Private Sub InitMyMessageStats()
        'first section
        lblMyMessages.Text = clsDatabaseFunctions.SearchMessage(ApplicationVariables.CurrentUser.UserID, _
                                                                False, Date.Now, Date.Now, "", 0).Count.ToString
        lblMyIncompleteMessages.Text = clsDatabaseFunctions.SearchMessage(ApplicationVariables.CurrentUser.UserID, _
                                                                        False, Date.Now, Date.Now, "", clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID).Count.ToString
    End Sub

    ''' <summary>
    ''' Date-picker changes refresh only the section they belong to.
    ''' </summary>
    Private Sub dtpStartDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitMyCallStats()
        InitMyMessageStats()
    End Sub

    Private Sub dtpEndDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitMyCallStats()
        InitMyMessageStats()
    End Sub

    Private Sub dtpGStartDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitGeneralCallStats()
    End Sub

    Private Sub dtpGEndDate_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InitGeneralCallStats()
    End Sub

    ''' <summary>
    ''' A parameterless delegate type, used so Me.Invoke can call InitAllStats.
    ''' </summary>
    Private Delegate Sub MakeDelegate()

End Class
