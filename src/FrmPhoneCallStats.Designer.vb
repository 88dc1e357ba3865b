<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPhoneCallStats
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
        Me.UcCallStats1 = New ucCallStats()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dtpStart = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.dtpEnd = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.btnShow = New Infragistics.Win.Misc.UltraButton()
        Me.dgCall = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.gridNav = New ucGridNav()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcCallStats1
        '
        Me.UcCallStats1.Location = New System.Drawing.Point(3, 3)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 90)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(810, 600)
        Me.UltraGroupBox1.Text = "Calls per User and Status"
        Me.dtpStart.Location = New System.Drawing.Point(50, 22)
        Me.dtpStart.Size = New System.Drawing.Size(150, 21)
        Me.dtpStart.FormatString = "dd MMM yyyy"
        Me.dtpEnd.Location = New System.Drawing.Point(235, 22)
        Me.dtpEnd.Size = New System.Drawing.Size(150, 21)
        Me.dtpEnd.FormatString = "dd MMM yyyy"
        Me.btnShow.Location = New System.Drawing.Point(400, 19)
        Me.btnShow.Size = New System.Drawing.Size(90, 27)
        Me.btnShow.Text = "Show"
        Me.dgCall.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgCall.Location = New System.Drawing.Point(10, 55)
        Me.dgCall.Size = New System.Drawing.Size(790, 500)
        Me.dgCall.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.dgCall.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.gridNav.Location = New System.Drawing.Point(10, 560)
        Me.gridNav.btnNew.Visible = False
        Me.gridNav.btnEdit.Visible = False
        Me.gridNav.btnDelete.Visible = False
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {frmPhoneCallList.Lbl("From", 10, 26), Me.dtpStart, frmPhoneCallList.Lbl("To", 210, 26), Me.dtpEnd, _
                                                                                Me.btnShow, Me.dgCall, Me.gridNav})
        '
        'FrmPhoneCallStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UcCallStats1, Me.UltraGroupBox1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmPhoneCallStats"
        Me.Text = "FrmPhoneCallStats"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UcCallStats1 As ucCallStats
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dtpStart As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents dtpEnd As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents btnShow As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dgCall As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNav As ucGridNav
End Class
