<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseConnection
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblServer = New Infragistics.Win.Misc.UltraLabel
        Me.txtServer = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblDatabase = New Infragistics.Win.Misc.UltraLabel
        Me.txtDatabase = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUser = New Infragistics.Win.Misc.UltraLabel
        Me.txtUser = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblPassword = New Infragistics.Win.Misc.UltraLabel
        Me.txtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblErrorInfo = New System.Windows.Forms.Label
        Me.btnTest = New Infragistics.Win.Misc.UltraButton
        Me.btnSave = New Infragistics.Win.Misc.UltraButton
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        Me.lblServer.Location = New System.Drawing.Point(10, 18)
        Me.lblServer.Size = New System.Drawing.Size(100, 20)
        Me.lblServer.Text = "Server :"
        Me.txtServer.Location = New System.Drawing.Point(115, 15)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(305, 21)
        Me.UltraGroupBox1.Controls.Add(Me.lblServer)
        Me.UltraGroupBox1.Controls.Add(Me.txtServer)
        Me.lblDatabase.Location = New System.Drawing.Point(10, 46)
        Me.lblDatabase.Size = New System.Drawing.Size(100, 20)
        Me.lblDatabase.Text = "Database :"
        Me.txtDatabase.Location = New System.Drawing.Point(115, 43)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(305, 21)
        Me.UltraGroupBox1.Controls.Add(Me.lblDatabase)
        Me.UltraGroupBox1.Controls.Add(Me.txtDatabase)
        Me.lblUser.Location = New System.Drawing.Point(10, 74)
        Me.lblUser.Size = New System.Drawing.Size(100, 20)
        Me.lblUser.Text = "User :"
        Me.txtUser.Location = New System.Drawing.Point(115, 71)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(305, 21)
        Me.UltraGroupBox1.Controls.Add(Me.lblUser)
        Me.UltraGroupBox1.Controls.Add(Me.txtUser)
        Me.lblPassword.Location = New System.Drawing.Point(10, 102)
        Me.lblPassword.Size = New System.Drawing.Size(100, 20)
        Me.lblPassword.Text = "Password :"
        Me.txtPassword.Location = New System.Drawing.Point(115, 99)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(305, 21)
        Me.txtPassword.PasswordChar = "*"c
        Me.UltraGroupBox1.Controls.Add(Me.lblPassword)
        Me.UltraGroupBox1.Controls.Add(Me.txtPassword)
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(10, 127)
        Me.lblErrorInfo.Name = "lblErrorInfo"
        Me.lblErrorInfo.Size = New System.Drawing.Size(410, 45)
        Me.lblErrorInfo.Visible = False
        Me.UltraGroupBox1.Controls.Add(Me.lblErrorInfo)
        Me.btnTest.Location = New System.Drawing.Point(135, 177)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(90, 30)
        Me.btnTest.Text = "Test"
        Me.UltraGroupBox1.Controls.Add(Me.btnTest)
        Me.btnSave.Location = New System.Drawing.Point(230, 177)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 30)
        Me.btnSave.Text = "Save"
        Me.UltraGroupBox1.Controls.Add(Me.btnSave)
        Me.btnCancel.Location = New System.Drawing.Point(325, 177)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 30)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.No
        Me.UltraGroupBox1.Controls.Add(Me.btnCancel)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(440, 217)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 241)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDatabaseConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Settings"
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblServer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtServer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblDatabase As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDatabase As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUser As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
    Friend WithEvents btnTest As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
End Class
