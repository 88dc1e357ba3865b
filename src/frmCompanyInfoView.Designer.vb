<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyInfoView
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
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPhone = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtFax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtEmail = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtWebsite = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtAddress = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtSuburb = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPostCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboState = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboCountry = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.lblErrorInfo = New System.Windows.Forms.Label()
        Me.txtTradeAs = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnAddTradeAs = New Infragistics.Win.Misc.UltraButton()
        Me.btnRemoveTradeAs = New Infragistics.Win.Misc.UltraButton()
        Me.dgTradeAs = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraGroupBox2.SuspendLayout()
        Me.UltraGroupBox3.SuspendLayout()
        Me.UltraGroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(600, 105)
        Me.UltraGroupBox1.Text = "Company"
        Me.UltraGroupBox1.Controls.AddRange(New System.Windows.Forms.Control() { _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Name :", .Location = New System.Drawing.Point(10, 23), .Size = New System.Drawing.Size(80, 20)}, Me.txtName, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Phone :", .Location = New System.Drawing.Point(10, 50), .Size = New System.Drawing.Size(80, 20)}, Me.txtPhone, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Fax :", .Location = New System.Drawing.Point(300, 50), .Size = New System.Drawing.Size(80, 20)}, Me.txtFax, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "E-mail :", .Location = New System.Drawing.Point(10, 77), .Size = New System.Drawing.Size(80, 20)}, Me.txtEmail, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Website :", .Location = New System.Drawing.Point(300, 77), .Size = New System.Drawing.Size(80, 20)}, Me.txtWebsite})
        Me.txtName.Location = New System.Drawing.Point(100, 20)
        Me.txtName.Size = New System.Drawing.Size(490, 21)
        Me.txtName.MaxLength = 100
        Me.txtPhone.Location = New System.Drawing.Point(100, 47)
        Me.txtPhone.Size = New System.Drawing.Size(200, 21)
        Me.txtPhone.MaxLength = 30
        Me.txtFax.Location = New System.Drawing.Point(390, 47)
        Me.txtFax.Size = New System.Drawing.Size(200, 21)
        Me.txtFax.MaxLength = 30
        Me.txtEmail.Location = New System.Drawing.Point(100, 74)
        Me.txtEmail.Size = New System.Drawing.Size(200, 21)
        Me.txtEmail.MaxLength = 100
        Me.txtWebsite.Location = New System.Drawing.Point(390, 74)
        Me.txtWebsite.Size = New System.Drawing.Size(200, 21)
        Me.txtWebsite.MaxLength = 100
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(12, 111)
        Me.UltraGroupBox2.Size = New System.Drawing.Size(600, 105)
        Me.UltraGroupBox2.Text = "Address"
        Me.UltraGroupBox2.Controls.AddRange(New System.Windows.Forms.Control() { _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Address :", .Location = New System.Drawing.Point(10, 23), .Size = New System.Drawing.Size(80, 20)}, Me.txtAddress, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Suburb :", .Location = New System.Drawing.Point(10, 50), .Size = New System.Drawing.Size(80, 20)}, Me.txtSuburb, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Post Code :", .Location = New System.Drawing.Point(300, 50), .Size = New System.Drawing.Size(80, 20)}, Me.txtPostCode, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "State :", .Location = New System.Drawing.Point(10, 77), .Size = New System.Drawing.Size(80, 20)}, Me.cboState, _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Country :", .Location = New System.Drawing.Point(300, 77), .Size = New System.Drawing.Size(80, 20)}, Me.cboCountry})
        Me.txtAddress.Location = New System.Drawing.Point(100, 20)
        Me.txtAddress.Size = New System.Drawing.Size(490, 21)
        Me.txtAddress.MaxLength = 200
        Me.txtSuburb.Location = New System.Drawing.Point(100, 47)
        Me.txtSuburb.Size = New System.Drawing.Size(200, 21)
        Me.txtSuburb.MaxLength = 50
        Me.txtPostCode.Location = New System.Drawing.Point(390, 47)
        Me.txtPostCode.Size = New System.Drawing.Size(200, 21)
        Me.txtPostCode.MaxLength = 10
        Me.cboState.Location = New System.Drawing.Point(100, 74)
        Me.cboState.Size = New System.Drawing.Size(200, 21)
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.Location = New System.Drawing.Point(390, 74)
        Me.cboCountry.Size = New System.Drawing.Size(200, 21)
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(12, 219)
        Me.UltraGroupBox3.Size = New System.Drawing.Size(600, 45)
        Me.UltraGroupBox3.Text = ""
        Me.UltraGroupBox3.Controls.AddRange(New System.Windows.Forms.Control() { _
            Me.btnSave, Me.lblErrorInfo})
        Me.btnSave.Location = New System.Drawing.Point(10, 12)
        Me.btnSave.Size = New System.Drawing.Size(100, 27)
        Me.btnSave.Text = "Save"
        Me.lblErrorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorInfo.Location = New System.Drawing.Point(120, 18)
        Me.lblErrorInfo.Size = New System.Drawing.Size(470, 20)
        Me.lblErrorInfo.Text = ""
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(12, 267)
        Me.UltraGroupBox4.Size = New System.Drawing.Size(600, 230)
        Me.UltraGroupBox4.Text = "Trading As: the client companies calls are taken for"
        Me.UltraGroupBox4.Controls.AddRange(New System.Windows.Forms.Control() { _
            New Infragistics.Win.Misc.UltraLabel With {.Text = "Name :", .Location = New System.Drawing.Point(10, 23), .Size = New System.Drawing.Size(80, 20)}, Me.txtTradeAs, Me.btnAddTradeAs, Me.btnRemoveTradeAs, Me.dgTradeAs})
        Me.txtTradeAs.Location = New System.Drawing.Point(100, 20)
        Me.txtTradeAs.Size = New System.Drawing.Size(250, 21)
        Me.txtTradeAs.MaxLength = 100
        Me.btnAddTradeAs.Location = New System.Drawing.Point(360, 17)
        Me.btnAddTradeAs.Size = New System.Drawing.Size(80, 27)
        Me.btnAddTradeAs.Text = "Add"
        Me.btnRemoveTradeAs.Location = New System.Drawing.Point(450, 17)
        Me.btnRemoveTradeAs.Size = New System.Drawing.Size(80, 27)
        Me.btnRemoveTradeAs.Text = "Remove"
        Me.dgTradeAs.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgTradeAs.Location = New System.Drawing.Point(10, 50)
        Me.dgTradeAs.Size = New System.Drawing.Size(580, 170)
        Me.dgTradeAs.MultiSelect = False
        Me.dgTradeAs.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.dgTradeAs.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        '
        'frmCompanyInfoView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 500)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.UltraGroupBox1, Me.UltraGroupBox2, Me.UltraGroupBox3, Me.UltraGroupBox4})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompanyInfoView"
        Me.Text = "frmCompanyInfoView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPhone As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtFax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtEmail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtWebsite As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtAddress As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSuburb As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPostCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboState As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboCountry As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblErrorInfo As System.Windows.Forms.Label
    Friend WithEvents txtTradeAs As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnAddTradeAs As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnRemoveTradeAs As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dgTradeAs As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
