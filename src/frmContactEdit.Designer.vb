<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactEdit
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
        Me.cboSalutation = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtMobile = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtFax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboDepartment = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtAddress = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtSuburb = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPostCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboAddressType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboState = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboCountry = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgAttachment = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.gridNavAttachment = New ucGridNav()
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        Dim fields As System.Windows.Forms.Control() = {Me.cboSalutation, Me.txtFirstName, Me.txtLastName, Me.txtPhone, Me.txtMobile, Me.txtFax, Me.txtEmail, Me.cboDepartment, _
                                                        Me.txtAddress, Me.txtSuburb, Me.txtPostCode, Me.cboAddressType, Me.cboState, Me.cboCountry}
        Dim captions As String() = {"Salutation", "First Name", "Last Name", "Phone", "Mobile", "Fax", "E-mail", "Department", "Address", "Suburb", "Post Code", "Address Type", "State", "Country"}
        Dim lengths As Integer() = {0, 50, 50, 30, 30, 30, 100, 0, 200, 50, 10, 0, 0, 0}
        For i As Integer = 0 To fields.Length - 1
            Dim x As Integer = If(i < 8, 10, 330)
            Dim y As Integer = 12 + 28 * If(i < 8, i, i - 8)
            fields(i).Location = New System.Drawing.Point(x + 90, y)
            fields(i).Size = New System.Drawing.Size(210, 21)
            If lengths(i) > 0 Then CType(fields(i), TextBox).MaxLength = lengths(i)
            Me.Controls.Add(frmPhoneCallList.Lbl(captions(i), x, y + 4))
            Me.Controls.Add(fields(i))
        Next
        Me.UltraGroupBox1.Location = New System.Drawing.Point(10, 240)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(620, 150)
        Me.UltraGroupBox1.Text = "Attachments"
        Me.dgAttachment.Location = New System.Drawing.Point(6, 20)
        Me.dgAttachment.Size = New System.Drawing.Size(608, 88)
        Me.gridNavAttachment.Location = New System.Drawing.Point(6, 112)
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dgAttachment, Me.gridNavAttachment})
        Me.btnSaveExit.Location = New System.Drawing.Point(424, 400)
        Me.btnSaveExit.Size = New System.Drawing.Size(100, 30)
        Me.btnSaveExit.Text = "Save/Exit"
        Me.btnExit.Location = New System.Drawing.Point(530, 400)
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.Text = "Exit"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(10, 405)
        Me.lblErrorInfo.Size = New System.Drawing.Size(300, 22)
        Me.lblErrorInfo.Text = "Please fill in the field in red."
        Me.lblErrorInfo.Visible = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.btnSaveExit, Me.btnExit, Me.lblErrorInfo})
        '
        'frmContactEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 470)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmContactEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact"
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents cboSalutation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtFirstName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtLastName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPhone As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtMobile As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboDepartment As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtAddress As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSuburb As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPostCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboAddressType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboState As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboCountry As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgAttachment As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents gridNavAttachment As ucGridNav
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
