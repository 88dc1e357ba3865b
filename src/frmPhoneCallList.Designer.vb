<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhoneCallList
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
        Me.cbxUseDateRange = New System.Windows.Forms.CheckBox()
        Me.dtpStart = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.dtpEnd = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.cboCustomer = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboStatus = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboPriority = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboReferTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboEnquiryType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboReferral = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboNewStatus = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton()
        Me.btnSetStatus = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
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
        Me.UltraGroupBox1.Size = New System.Drawing.Size(810, 110)
        Me.UltraGroupBox1.Text = "Search Calls"
        Me.cbxUseDateRange.Location = New System.Drawing.Point(10, 18)
        Me.cbxUseDateRange.Size = New System.Drawing.Size(110, 24)
        Me.cbxUseDateRange.Text = "Use Date Range?"
        Me.dtpStart.Location = New System.Drawing.Point(120, 18)
        Me.dtpStart.Size = New System.Drawing.Size(150, 21)
        Me.dtpStart.FormatString = "dd MMM yyyy"
        Me.dtpEnd.Location = New System.Drawing.Point(300, 18)
        Me.dtpEnd.Size = New System.Drawing.Size(150, 21)
        Me.dtpEnd.FormatString = "dd MMM yyyy"
        Me.cboCustomer.Location = New System.Drawing.Point(540, 18)
        Me.cboCustomer.Size = New System.Drawing.Size(200, 21)
        Me.cboStatus.Location = New System.Drawing.Point(70, 48)
        Me.cboStatus.Size = New System.Drawing.Size(120, 21)
        Me.cboPriority.Location = New System.Drawing.Point(250, 48)
        Me.cboPriority.Size = New System.Drawing.Size(110, 21)
        Me.cboReferTo.Location = New System.Drawing.Point(425, 48)
        Me.cboReferTo.Size = New System.Drawing.Size(110, 21)
        Me.cboEnquiryType.Location = New System.Drawing.Point(620, 48)
        Me.cboEnquiryType.Size = New System.Drawing.Size(120, 21)
        Me.cboReferral.Location = New System.Drawing.Point(70, 78)
        Me.cboReferral.Size = New System.Drawing.Size(120, 21)
        Me.btnSearch.Location = New System.Drawing.Point(200, 75)
        Me.btnSearch.Size = New System.Drawing.Size(90, 27)
        Me.btnSearch.Text = "Search"
        Me.lblErrorInfo.Location = New System.Drawing.Point(295, 82)
        Me.lblErrorInfo.Size = New System.Drawing.Size(210, 18)
        Me.cboNewStatus.Location = New System.Drawing.Point(565, 78)
        Me.cboNewStatus.Size = New System.Drawing.Size(110, 21)
        Me.btnSetStatus.Location = New System.Drawing.Point(680, 75)
        Me.btnSetStatus.Size = New System.Drawing.Size(90, 27)
        Me.btnSetStatus.Text = "Set Status"
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxUseDateRange, Me.dtpStart, frmPhoneCallList.Lbl("To", 275, 22), Me.dtpEnd, _
            frmPhoneCallList.Lbl("Customer", 470, 22), Me.cboCustomer, frmPhoneCallList.Lbl("Status", 10, 52), Me.cboStatus, frmPhoneCallList.Lbl("Priority", 200, 52), Me.cboPriority, _
            frmPhoneCallList.Lbl("Refer To", 370, 52), Me.cboReferTo, frmPhoneCallList.Lbl("Enquiry Type", 545, 52), Me.cboEnquiryType, frmPhoneCallList.Lbl("Referral", 10, 82), Me.cboReferral, _
            Me.btnSearch, Me.lblErrorInfo, frmPhoneCallList.Lbl("Selected to", 505, 82), Me.cboNewStatus, Me.btnSetStatus})
        '
        'dgCall
        '
        Me.dgCall.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgCall.Location = New System.Drawing.Point(3, 205)
        Me.dgCall.Size = New System.Drawing.Size(810, 480)
        Me.dgCall.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        '
        'gridNav
        '
        Me.gridNav.Location = New System.Drawing.Point(3, 690)
        Me.gridNav.btnNew.Visible = False
        Me.gridNav.btnEdit.Visible = False
        Me.gridNav.btnDelete.Visible = False
        '
        'frmPhoneCallList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UcCallStats1, Me.UltraGroupBox1, Me.dgCall, Me.gridNav})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPhoneCallList"
        Me.Text = "frmPhoneCallList"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UcCallStats1 As ucCallStats
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cbxUseDateRange As System.Windows.Forms.CheckBox
    Friend WithEvents dtpStart As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents dtpEnd As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cboCustomer As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboStatus As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboPriority As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboReferTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboEnquiryType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboReferral As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboNewStatus As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSetStatus As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
    Friend WithEvents dgCall As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNav As ucGridNav
End Class
