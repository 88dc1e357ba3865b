Imports PhoneMonitoringBO

''' <summary>
''' The current user's own details and desktop-alert switch. Saving applies the switch to the
''' running alert timers at once.
''' </summary>
Public Class frmUserGeneralInfoView

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        With CurrentUser
            lblUserName.Text = .UserName
            txtFirstName.Text = .UserFirstName
            txtLastName.Text = .UserLastName
            txtEmail.Text = .UserEmail
            txtPassword.Text = .UserPassword
        End With
        ' Without a UserInfo row frmMainMenu starts no alert timer, so the switch shows off.
        Dim objUserInfo As UserInfo = GetUserInfo(CurrentUser.UserID)
        chkEnableDesktopAlert.Checked = objUserInfo IsNot Nothing AndAlso objUserInfo.UserInfoEnableDesktopAlert
        frmParent = frm
    End Sub

    Private Sub frmUserGeneralInfoView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The password is needed to log in again, so an empty one is refused.
        If String.IsNullOrEmpty(txtPassword.Text) Then
            txtPassword.Appearance.BackColor = Color.Red
            SetTextResult("Please fill in the field in red.", Color.Red)
            Exit Sub
        End If
        txtPassword.Appearance.BackColor = Color.White
        With CurrentUser
            .UserFirstName = txtFirstName.Text
            .UserLastName = txtLastName.Text
            .UserEmail = txtEmail.Text
            .UserPassword = txtPassword.Text
        End With
        CurrentUser.Update()
        Dim objUserInfo As UserInfo = GetUserInfo(CurrentUser.UserID)
        If objUserInfo Is Nothing Then objUserInfo = New UserInfo With {.UserID = CurrentUser.UserID}
        objUserInfo.UserInfoEnableDesktopAlert = chkEnableDesktopAlert.Checked
        objUserInfo.Update()
        frmMainMenu.ToggleDesktopAlertThread()
        frmMainMenu.ToggleDesktopNewMessageAlertThread()
        SetTextResult("Saved.", Color.Green)
    End Sub

    Private Sub SetTextResult(ByVal strText As String, ByVal color As Color)
        lblErrorInfo.ForeColor = color
        lblErrorInfo.Text = strText
    End Sub

End Class
