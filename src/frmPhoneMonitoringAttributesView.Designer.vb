<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhoneMonitoringAttributesView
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
        Me.dgPriority = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtPriority = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.gridNavPriority = New ucGridNav()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgReferral = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtReferral = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.gridNavReferral = New ucGridNav()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgEnquiryType = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtEnquiryType = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.gridNavEnquiryType = New ucGridNav()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1-3: a list each; frmMainMenu sets their heights, the contents follow by their anchors
        '
        Dim boxes As Infragistics.Win.Misc.UltraGroupBox() = {Me.UltraGroupBox1, Me.UltraGroupBox2, Me.UltraGroupBox3}
        Dim grids As System.Windows.Forms.Control() = {Me.dgPriority, Me.dgReferral, Me.dgEnquiryType}
        Dim texts As System.Windows.Forms.Control() = {Me.txtPriority, Me.txtReferral, Me.txtEnquiryType}
        Dim navs As System.Windows.Forms.Control() = {Me.gridNavPriority, Me.gridNavReferral, Me.gridNavEnquiryType}
        Dim captions As String() = {"Priorities", "Referral Sources", "Enquiry Types"}
        Dim bottomLeft As System.Windows.Forms.AnchorStyles = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        For i As Integer = 0 To 2
            boxes(i).Location = New System.Drawing.Point(3 + 272 * i, 3)
            boxes(i).Size = New System.Drawing.Size(268, 700)
            boxes(i).Text = captions(i)
            grids(i).Anchor = bottomLeft Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
            grids(i).Location = New System.Drawing.Point(6, 20)
            grids(i).Size = New System.Drawing.Size(256, 600)
            texts(i).Anchor = bottomLeft
            texts(i).Location = New System.Drawing.Point(6, 627)
            texts(i).Size = New System.Drawing.Size(256, 21)
            CType(texts(i), TextBox).MaxLength = 50
            navs(i).Anchor = bottomLeft
            navs(i).Location = New System.Drawing.Point(6, 655)
            navs(i).Size = New System.Drawing.Size(256, 32)
            boxes(i).Controls.AddRange(New System.Windows.Forms.Control() {grids(i), texts(i), navs(i)})
        Next
        '
        'frmPhoneMonitoringAttributesView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(boxes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPhoneMonitoringAttributesView"
        Me.Text = "frmPhoneMonitoringAttributesView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgPriority As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtPriority As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents gridNavPriority As ucGridNav
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgReferral As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtReferral As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents gridNavReferral As ucGridNav
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgEnquiryType As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtEnquiryType As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents gridNavEnquiryType As ucGridNav
End Class
