<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralSetting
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
        Me.txtDesktopAlertLoopTime = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtNewMessageAlertLoopTime = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtMissedNotificationEmailFrom = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.grpbxLogCallDefault = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboCompanyTradeAs = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboReferTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboEnquiryType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.UltraGroupBox1.SuspendLayout()
        Me.grpbxLogCallDefault.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1 and grpbxLogCallDefault
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(500, 110)
        Me.UltraGroupBox1.Text = "Alerts"
        Me.grpbxLogCallDefault.Location = New System.Drawing.Point(3, 118)
        Me.grpbxLogCallDefault.Size = New System.Drawing.Size(500, 150)
        Me.grpbxLogCallDefault.Text = "Log Call Defaults"
        Dim fields As System.Windows.Forms.Control() = {Me.txtDesktopAlertLoopTime, Me.txtNewMessageAlertLoopTime, Me.txtMissedNotificationEmailFrom, _
                                                        Me.cboCompanyTradeAs, Me.cboReferTo, Me.cboEnquiryType}
        Dim captions As String() = {"Call alert every (minutes)", "Message alert every (seconds)", "Missed call e-mail from", "Company taken for", "Refer to", "Enquiry type"}
        For i As Integer = 0 To fields.Length - 1
            Dim y As Integer = 22 + 28 * (i Mod 3)
            fields(i).Location = New System.Drawing.Point(190, y)
            fields(i).Size = New System.Drawing.Size(250, 21)
            Dim box As Control = If(i < 3, CType(Me.UltraGroupBox1, Control), Me.grpbxLogCallDefault)
            box.Controls.Add(frmPhoneCallList.Lbl(captions(i), 10, y + 4))
            box.Controls.Add(fields(i))
        Next
        Me.btnSave.Location = New System.Drawing.Point(390, 110)
        Me.btnSave.Size = New System.Drawing.Size(100, 30)
        Me.btnSave.Text = "Save"
        Me.grpbxLogCallDefault.Controls.Add(Me.btnSave)
        Me.lblErrorInfo.AutoSize = True
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.Location = New System.Drawing.Point(370, 273)
        '
        'frmGeneralSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.grpbxLogCallDefault, Me.lblErrorInfo})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmGeneralSetting"
        Me.Text = "frmGeneralSetting"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.grpbxLogCallDefault.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtDesktopAlertLoopTime As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewMessageAlertLoopTime As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtMissedNotificationEmailFrom As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents grpbxLogCallDefault As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboCompanyTradeAs As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboReferTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboEnquiryType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
