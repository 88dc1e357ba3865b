''' <summary>
''' Adds (user ID 0) or edits a user: name, password, names, e-mail, privilege and whether the
''' user may log in. Name, password and privilege are required (red fields).
''' </summary>
Public Class frmUserEdit

    Private m_objUser As PhoneMonitoringBO.xUsers

    Public Sub New(ByVal lngUserID As Long)
        InitializeComponent()
        cboPrivilege.ValueMember = "PrivilegeID"
        cboPrivilege.DisplayMember = "PrivilegeDescription"
        cboPrivilege.DataSource = PrivilegeGetDataset("")
        cboPrivilege.DataBind()
        ' ID 0 gives a blank user object, and any other ID loads that user; Save later writes into
        ' this same object.
        m_objUser = If(lngUserID = 0, New PhoneMonitoringBO.xUsers, GetUser(lngUserID))
        With m_objUser
            txtUserName.Text = .UserName
            txtPassword.Text = .UserPassword
            txtFirstName.Text = .UserFirstName
            txtLastName.Text = .UserLastName
            txtEmail.Text = .UserEmail
            ' The privilege list is bound above, before this line, so the user's privilege ID can
            ' select its row.
            cboPrivilege.Value = .PrivilegeID
            chkActive.Checked = .UserIsActive
        End With
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        txtUserName.Appearance.BackColor = If(txtUserName.Text.Trim = "", Color.Red, Color.White)
        ' The user name is checked trimmed but the password as typed, so a password of spaces is
        ' accepted.
        txtPassword.Appearance.BackColor = If(txtPassword.Text = "", Color.Red, Color.White)
        cboPrivilege.Appearance.BackColor = If(cboPrivilege.Value Is Nothing, Color.Red, Color.White)
        ' The message is set first and stays only when a check fails; otherwise UserSave's result
        ' replaces it.
        lblErrorInfo.Text = "Please fill in the red fields."
        If txtUserName.Text.Trim <> "" AndAlso txtPassword.Text <> "" AndAlso cboPrivilege.Value IsNot Nothing Then
            With m_objUser
                .UserName = txtUserName.Text.Trim
                .UserPassword = txtPassword.Text
                .UserFirstName = txtFirstName.Text
                .UserLastName = txtLastName.Text
                .UserEmail = txtEmail.Text
                .PrivilegeID = CLng(cboPrivilege.Value)
                .UserIsActive = chkActive.Checked
            End With
            lblErrorInfo.Text = UserSave(m_objUser)
        End If
        lblErrorInfo.Visible = (lblErrorInfo.Text <> "")
        ' UserSave returns an empty string on success; setting DialogResult then closes the dialog
        ' with OK, which makes the caller reload its list.
        If lblErrorInfo.Text = "" Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
