<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtUserName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboPrivilege = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(360, 260)
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() { _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "User Name :", .Location = New System.Drawing.Point(10, 23), .Size = New System.Drawing.Size(90, 20)}, Me.txtUserName, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Password :", .Location = New System.Drawing.Point(10, 50), .Size = New System.Drawing.Size(90, 20)}, Me.txtPassword, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "First Name :", .Location = New System.Drawing.Point(10, 77), .Size = New System.Drawing.Size(90, 20)}, Me.txtFirstName, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Last Name :", .Location = New System.Drawing.Point(10, 104), .Size = New System.Drawing.Size(90, 20)}, Me.txtLastName, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "E-mail :", .Location = New System.Drawing.Point(10, 131), .Size = New System.Drawing.Size(90, 20)}, Me.txtEmail, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Privilege :", .Location = New System.Drawing.Point(10, 158), .Size = New System.Drawing.Size(90, 20)}, Me.cboPrivilege, _
            Me.chkActive, Me.lblErrorInfo, Me.btnSaveExit, Me.btnExit})
        Me.txtUserName.Location = New System.Drawing.Point(100, 20)
        Me.txtUserName.Size = New System.Drawing.Size(250, 21)
        Me.txtUserName.MaxLength = 50
        Me.txtPassword.Location = New System.Drawing.Point(100, 47)
        Me.txtPassword.Size = New System.Drawing.Size(250, 21)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.PasswordChar = "*"c
        Me.txtFirstName.Location = New System.Drawing.Point(100, 74)
        Me.txtFirstName.Size = New System.Drawing.Size(250, 21)
        Me.txtFirstName.MaxLength = 50
        Me.txtLastName.Location = New System.Drawing.Point(100, 101)
        Me.txtLastName.Size = New System.Drawing.Size(250, 21)
        Me.txtLastName.MaxLength = 50
        Me.txtEmail.Location = New System.Drawing.Point(100, 128)
        Me.txtEmail.Size = New System.Drawing.Size(250, 21)
        Me.txtEmail.MaxLength = 100
        Me.cboPrivilege.Location = New System.Drawing.Point(100, 155)
        Me.cboPrivilege.Size = New System.Drawing.Size(250, 21)
        Me.cboPrivilege.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chkActive.Location = New System.Drawing.Point(100, 182)
        Me.chkActive.Size = New System.Drawing.Size(200, 20)
        Me.chkActive.Text = "Active (may log in)"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(10, 205)
        Me.lblErrorInfo.Size = New System.Drawing.Size(130, 50)
        Me.lblErrorInfo.Visible = False
        Me.btnSaveExit.Location = New System.Drawing.Point(144, 215)
        Me.btnSaveExit.Size = New System.Drawing.Size(100, 30)
        Me.btnSaveExit.Text = "Save/Exit"
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(250, 215)
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.Text = "Exit"
        '
        'frmUserEdit
        '
        Me.AcceptButton = Me.btnSaveExit
        Me.CancelButton = Me.btnExit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 284)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmUserEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User"
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtUserName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboPrivilege As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
End Class
