''' <summary>
''' The program's settings kept in its config file through ClsAppData: the alert loop times, the
''' missed-call notice's sender and the defaults of the log-calls screen.
''' </summary>
Public Class frmGeneralSetting

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        frmPhoneCallList.BindCombo(cboCompanyTradeAs, CompanyTradeAsGetDataset(), False)
        frmPhoneCallList.BindCombo(cboReferTo, UsersGetDataset(), False)
        frmPhoneCallList.BindCombo(cboEnquiryType, CallAttributeGetDataset("CallEnquiryType"), False)
        ' DesktopAlertLoopTime returns milliseconds; the field shows minutes and seconds as stored.
        txtDesktopAlertLoopTime.Text = ClsAppData.DesktopAlertLoopTimeInMinute.ToString
        txtNewMessageAlertLoopTime.Text = (ClsAppData.DesktopNewMessageAlertLoopTimeInSecs / 1000).ToString
        txtMissedNotificationEmailFrom.Text = ClsAppData.MissedNotificationEmailFrom
        cboCompanyTradeAs.Value = ClsAppData.DefaultCompanyTradeAsLinkID
        cboReferTo.Value = ClsAppData.DefaultReferToID
        cboEnquiryType.Value = ClsAppData.DefaultEnquiryTypeID
        frmParent = frm
    End Sub

    Private Sub frmGeneralSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
    End Sub

    ''' <summary>A loop time must be a number of 0 or more (0 turns that alert off at the next start).</summary>
    Private Function ReadLoopTime(ByVal txt As Infragistics.Win.UltraWinEditors.UltraTextEditor, ByRef dblValue As Double) As Boolean
        Dim blnOK As Boolean = Double.TryParse(txt.Text, dblValue) AndAlso dblValue >= 0
        txt.Appearance.BackColor = If(blnOK, Color.White, Color.Red)
        Return blnOK
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim dblCall, dblMessage As Double
        ' Both fields are checked, so each wrong one turns red.
        If Not ReadLoopTime(txtDesktopAlertLoopTime, dblCall) Or Not ReadLoopTime(txtNewMessageAlertLoopTime, dblMessage) Then
            SetTextResult("Please enter the times in red as numbers.", Color.Red)
            Exit Sub
        End If
        Try
            ClsAppData.DesktopAlertLoopTime = dblCall
            ClsAppData.DesktopNewMessageAlertLoopTimeInSecs = dblMessage
            ClsAppData.MissedNotificationEmailFrom = txtMissedNotificationEmailFrom.Text
            ClsAppData.DefaultCompanyTradeAsLinkID = frmPhoneCallList.ComboID(cboCompanyTradeAs)
            ClsAppData.DefaultReferToID = frmPhoneCallList.ComboID(cboReferTo)
            ClsAppData.DefaultEnquiryTypeID = frmPhoneCallList.ComboID(cboEnquiryType)
        Catch ex As Exception
            SetTextResult(ex.Message, Color.Red)
            Exit Sub
        End Try
        ' The running alert timers take the new loop times.
        frmMainMenu.ToggleDesktopAlertThread()
        frmMainMenu.ToggleDesktopNewMessageAlertThread()
        SetTextResult("Settings saved.", Color.Green)
    End Sub

    Private Sub SetTextResult(ByVal strText As String, ByVal color As Color)
        lblErrorInfo.ForeColor = color
        lblErrorInfo.Text = strText
    End Sub

End Class
