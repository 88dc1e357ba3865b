<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageNew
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
        Me.cboTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtTitle = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtMessage = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnSend = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(460, 330)
        Me.cboTo.Location = New System.Drawing.Point(70, 15)
        Me.cboTo.Size = New System.Drawing.Size(200, 21)
        Me.txtTitle.Location = New System.Drawing.Point(70, 45)
        Me.txtTitle.MaxLength = 200
        Me.txtTitle.Size = New System.Drawing.Size(380, 21)
        Me.txtMessage.Location = New System.Drawing.Point(10, 75)
        Me.txtMessage.Multiline = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(440, 205)
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(10, 293)
        Me.lblErrorInfo.Size = New System.Drawing.Size(220, 25)
        Me.lblErrorInfo.Text = "Please fill in the fields in red."
        Me.lblErrorInfo.Visible = False
        Me.btnSend.Location = New System.Drawing.Point(244, 290)
        Me.btnSend.Size = New System.Drawing.Size(100, 30)
        Me.btnSend.Text = "Send"
        Me.btnExit.Location = New System.Drawing.Point(350, 290)
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.Text = "Exit"
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {frmPhoneCallList.Lbl("To :", 10, 19), Me.cboTo, frmPhoneCallList.Lbl("Title :", 10, 49), Me.txtTitle, _
                                                                                Me.txtMessage, Me.lblErrorInfo, Me.btnSend, Me.btnExit})
        '
        'frmMessageNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 354)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMessageNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Message"
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtTitle As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtMessage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnSend As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
