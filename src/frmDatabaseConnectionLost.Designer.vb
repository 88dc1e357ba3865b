<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseConnectionLost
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
        Me.lblMessage = New Infragistics.Win.Misc.UltraLabel
        Me.btnReconfigure = New Infragistics.Win.Misc.UltraButton
        Me.btnCreate = New Infragistics.Win.Misc.UltraButton
        Me.btnExit = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        Me.lblMessage.Location = New System.Drawing.Point(10, 15)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(460, 80)
        Me.btnReconfigure.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnReconfigure.Location = New System.Drawing.Point(10, 105)
        Me.btnReconfigure.Name = "btnReconfigure"
        Me.btnReconfigure.Size = New System.Drawing.Size(150, 30)
        Me.btnReconfigure.TabIndex = 0
        Me.btnReconfigure.Text = "Re-configure Settings"
        Me.btnCreate.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnCreate.Location = New System.Drawing.Point(165, 105)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(150, 30)
        Me.btnCreate.TabIndex = 1
        Me.btnCreate.Text = "Create New Database"
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnExit.Location = New System.Drawing.Point(370, 105)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.UltraGroupBox1.Controls.Add(Me.lblMessage)
        Me.UltraGroupBox1.Controls.Add(Me.btnReconfigure)
        Me.UltraGroupBox1.Controls.Add(Me.btnCreate)
        Me.UltraGroupBox1.Controls.Add(Me.btnExit)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(480, 145)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(504, 169)
        Me.ControlBox = False
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmDatabaseConnectionLost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Connection"
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblMessage As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReconfigure As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnCreate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
End Class
