<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGeneralInfoView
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
        Me.lblUserName = New Infragistics.Win.Misc.UltraLabel()
        Me.txtFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.chkEnableDesktopAlert = New System.Windows.Forms.CheckBox()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(500, 215)
        Me.UltraGroupBox1.Text = "My Account"
        Dim fields As System.Windows.Forms.Control() = {Me.lblUserName, Me.txtFirstName, Me.txtLastName, Me.txtEmail, Me.txtPassword}
        Dim captions As String() = {"User Name", "First Name", "Last Name", "E-mail", "Password"}
        Dim lengths As Integer() = {0, 50, 50, 100, 50}
        For i As Integer = 0 To fields.Length - 1
            fields(i).Location = New System.Drawing.Point(110, 22 + 28 * i)
            fields(i).Size = New System.Drawing.Size(250, 21)
            If lengths(i) > 0 Then CType(fields(i), TextBox).MaxLength = lengths(i)
            Me.UltraGroupBox1.Controls.Add(frmPhoneCallList.Lbl(captions(i), 10, 26 + 28 * i))
            Me.UltraGroupBox1.Controls.Add(fields(i))
        Next
        Me.lblUserName.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.txtPassword.PasswordChar = "*"c
        Me.chkEnableDesktopAlert.Location = New System.Drawing.Point(110, 162)
        Me.chkEnableDesktopAlert.Size = New System.Drawing.Size(250, 20)
        Me.chkEnableDesktopAlert.Text = "Desktop alerts for my calls and messages"
        Me.btnSave.Location = New System.Drawing.Point(390, 175)
        Me.btnSave.Size = New System.Drawing.Size(100, 30)
        Me.btnSave.Text = "Save"
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkEnableDesktopAlert, Me.btnSave})
        Me.lblErrorInfo.AutoSize = True
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.Location = New System.Drawing.Point(370, 223)
        '
        'frmUserGeneralInfoView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.lblErrorInfo})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUserGeneralInfoView"
        Me.Text = "frmUserGeneralInfoView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblUserName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents chkEnableDesktopAlert As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
