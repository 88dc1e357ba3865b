<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyEdit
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
        Me.txtCompanyName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtFax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtWebsite = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtAddress = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtSuburb = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPostCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboAddressType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboState = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboCountry = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnSaveExit = New Infragistics.Win.Misc.UltraButton()
        Me.btnExit = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Dim fields As System.Windows.Forms.Control() = {Me.txtCompanyName, Me.txtPhone, Me.txtFax, Me.txtEmail, Me.txtWebsite, _
                                                        Me.txtAddress, Me.txtSuburb, Me.txtPostCode, Me.cboAddressType, Me.cboState, Me.cboCountry}
        Dim captions As String() = {"Company Name", "Phone", "Fax", "E-mail", "Website", "Address", "Suburb", "Post Code", "Address Type", "State", "Country"}
        Dim lengths As Integer() = {100, 30, 30, 100, 100, 200, 50, 10}
        For i As Integer = 0 To fields.Length - 1
            Dim x As Integer = If(i < 5, 10, 330)
            Dim y As Integer = 12 + 28 * If(i < 5, i, i - 5)
            fields(i).Location = New System.Drawing.Point(x + 90, y)
            fields(i).Size = New System.Drawing.Size(210, 21)
            If i < lengths.Length Then CType(fields(i), TextBox).MaxLength = lengths(i)
            Me.Controls.Add(frmPhoneCallList.Lbl(captions(i), x, y + 4))
            Me.Controls.Add(fields(i))
        Next
        Me.btnSaveExit.Location = New System.Drawing.Point(424, 185)
        Me.btnSaveExit.Size = New System.Drawing.Size(100, 30)
        Me.btnSaveExit.Text = "Save/Exit"
        Me.btnExit.Location = New System.Drawing.Point(530, 185)
        Me.btnExit.Size = New System.Drawing.Size(100, 30)
        Me.btnExit.Text = "Exit"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(10, 190)
        Me.lblErrorInfo.Size = New System.Drawing.Size(300, 22)
        Me.lblErrorInfo.Text = "Please fill in the field in red."
        Me.lblErrorInfo.Visible = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSaveExit, Me.btnExit, Me.lblErrorInfo})
        '
        'frmCompanyEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 250)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCompanyEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents txtCompanyName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPhone As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtWebsite As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtAddress As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSuburb As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPostCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboAddressType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboState As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboCountry As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnSaveExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
End Class
