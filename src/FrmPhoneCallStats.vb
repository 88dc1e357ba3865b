''' <summary>
''' The number of calls over a date range for each user the calls are referred to and status.
''' </summary>
Public Class FrmPhoneCallStats

    ''' <summary>
    ''' The form whose size and window state this one copies on Load; only the constructor that
    ''' takes a form sets it.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        ' The default range is the last 30 days up to today: opened on day D, the grid shows D
        ' minus 30 to D before the form is first shown.
        dtpStart.DateTime = Date.Today.AddDays(-30)
        dtpEnd.DateTime = Date.Today
        LoadStats()
        frmParent = frm
    End Sub

    Private Sub FrmPhoneCallStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The group box fills the parent's height less the stats panel and an 85-pixel margin; the
        ' navigator then sits 5 pixels under the grid.
        UltraGroupBox1.Size = New Size(UltraGroupBox1.Width, frmParent.Size.Height - UcCallStats1.Height - 85)
        gridNav.Location = New Point(dgCall.Location.X, dgCall.Location.Y + dgCall.Height + 5)
    End Sub

    Private Sub LoadStats()
        dgCall.DataSource = CallStatsGetDataset(dtpStart.DateTime, dtpEnd.DateTime)
        dgCall.DataBind()
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        LoadStats()
    End Sub

    Private Sub gridNav_RefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.RefreshClick
        ' Refresh reloads the grid and the summary panel; the Show button reloads only the grid.
        LoadStats()
        UcCallStats1.InitAllStats()
    End Sub

    Private Sub dgCall_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgCall.InitializeLayout
        dgCall.DisplayLayout.Bands(0).Columns("ReferTo").Header.Caption = "Refer To"
    End Sub
End Class
