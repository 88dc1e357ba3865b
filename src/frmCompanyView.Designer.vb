<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyView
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
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.gridNav = New ucGridNav()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgEmployee = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.gridNavContact = New ucGridNav()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(812, 40)
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(10, 13)
        Me.lblTitle.Size = New System.Drawing.Size(400, 20)
        Me.UltraGroupBox1.Controls.Add(Me.lblTitle)
        '
        'UltraGroupBox2: the companies; frmMainMenu sizes it, dg and gridNav
        '
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 48)
        Me.UltraGroupBox2.Size = New System.Drawing.Size(400, 700)
        Me.UltraGroupBox2.Text = "Companies"
        Me.dg.Location = New System.Drawing.Point(6, 20)
        Me.dg.Size = New System.Drawing.Size(388, 638)
        Me.gridNav.Location = New System.Drawing.Point(6, 663)
        Me.UltraGroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.dg, Me.gridNav})
        '
        'UltraGroupBox3: the contacts; gridNavContact keeps its distance to the bottom
        '
        Me.UltraGroupBox3.Location = New System.Drawing.Point(409, 48)
        Me.UltraGroupBox3.Size = New System.Drawing.Size(406, 700)
        Me.UltraGroupBox3.Text = "Contacts"
        Me.dgEmployee.Location = New System.Drawing.Point(6, 20)
        Me.dgEmployee.Size = New System.Drawing.Size(394, 638)
        Me.gridNavContact.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.gridNavContact.Location = New System.Drawing.Point(6, 663)
        Me.UltraGroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgEmployee, Me.gridNavContact})
        '
        'frmCompanyView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.UltraGroupBox2, Me.UltraGroupBox3})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompanyView"
        Me.Text = "frmCompanyView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblTitle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNav As ucGridNav
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgEmployee As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNavContact As ucGridNav
End Class
