<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersView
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
        Me.btnActivate = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.gridUserNav = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.gridNav = New ucGridNav()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnActivate, Me.lblErrorInfo})
        Me.UltraGroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(600, 50)
        Me.UltraGroupBox1.Text = ""
        Me.btnActivate.Location = New System.Drawing.Point(10, 15)
        Me.btnActivate.Size = New System.Drawing.Size(150, 27)
        Me.btnActivate.Text = "Activate / Deactivate"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(360, 12)
        Me.lblErrorInfo.Size = New System.Drawing.Size(235, 35)
        Me.lblErrorInfo.Text = ""
        '
        'gridUserNav
        '
        Me.gridUserNav.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridUserNav.Location = New System.Drawing.Point(12, 59)
        Me.gridUserNav.Size = New System.Drawing.Size(600, 400)
        Me.gridUserNav.MultiSelect = False
        Me.gridUserNav.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.gridUserNav.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.gridNav.Location = New System.Drawing.Point(12, 464)
        '
        'frmUsersView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 500)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.gridUserNav, Me.gridNav})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmUsersView"
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnActivate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
    Friend WithEvents gridUserNav As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNav As ucGridNav
End Class
