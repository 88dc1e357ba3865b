<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPhoneMonitoringLogCalls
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
        Me.ugbMain = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dtpCallDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.cboTakenFor = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboCustomer = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboContact = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtMobile = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtFax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboEnquiryType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboPriority = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboReferral = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboReferTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboStatus = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtEnquiry = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.btnClear = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.ugbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcCallStats1
        '
        Me.UcCallStats1.Location = New System.Drawing.Point(3, 3)
        '
        'ugbMain
        '
        Me.ugbMain.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ugbMain.Location = New System.Drawing.Point(3, 90)
        Me.ugbMain.Size = New System.Drawing.Size(810, 600)
        Me.ugbMain.Text = "Log Call"
        Me.dtpCallDate.FormatString = "dd MMM yyyy hh:mm tt"
        Dim fields As System.Windows.Forms.Control() = {Me.dtpCallDate, Me.cboTakenFor, Me.cboCustomer, Me.cboContact, Me.txtPhone, Me.txtMobile, Me.txtFax, Me.txtEmail, _
                                                        Me.cboEnquiryType, Me.cboPriority, Me.cboReferral, Me.cboReferTo, Me.cboStatus}
        Dim captions As String() = {"Call Date", "Taken For", "Customer", "Contact", "Phone", "Mobile", "Fax", "E-mail", "Enquiry Type", "Priority", "Referral Source", "Refer To", "Status"}
        For i As Integer = 0 To fields.Length - 1
            Dim x As Integer = If(i < 8, 10, 400)
            Dim y As Integer = 25 + 30 * If(i < 8, i, i - 8)
            fields(i).Location = New System.Drawing.Point(x + 105, y)
            fields(i).Size = New System.Drawing.Size(250, 21)
            Me.ugbMain.Controls.Add(frmPhoneCallList.Lbl(captions(i), x, y + 4))
            Me.ugbMain.Controls.Add(fields(i))
        Next
        Me.txtEnquiry.Multiline = True
        Me.txtEnquiry.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEnquiry.Location = New System.Drawing.Point(115, 265)
        Me.txtEnquiry.Size = New System.Drawing.Size(640, 150)
        Me.btnSave.Location = New System.Drawing.Point(550, 425)
        Me.btnSave.Size = New System.Drawing.Size(100, 30)
        Me.btnSave.Text = "Save"
        Me.btnClear.Location = New System.Drawing.Point(655, 425)
        Me.btnClear.Size = New System.Drawing.Size(100, 30)
        Me.btnClear.Text = "Clear"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.Location = New System.Drawing.Point(115, 430)
        Me.lblErrorInfo.Size = New System.Drawing.Size(420, 22)
        Me.ugbMain.Controls.AddRange(New System.Windows.Forms.Control() {frmPhoneCallList.Lbl("Enquiry", 10, 269), Me.txtEnquiry, Me.btnSave, Me.btnClear, Me.lblErrorInfo})
        '
        'frmPhoneMonitoringLogCalls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(818, 780)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UcCallStats1, Me.ugbMain})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmPhoneMonitoringLogCalls"
        Me.Text = "frmPhoneMonitoringLogCalls"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ugbMain.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents UcCallStats1 As ucCallStats
    Friend WithEvents ugbMain As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dtpCallDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents cboTakenFor As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboCustomer As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboContact As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtPhone As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtMobile As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboEnquiryType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboPriority As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboReferral As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboReferTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboStatus As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtEnquiry As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
