Imports PhoneMonitoringBO

''' <summary>
''' Adds (ID 0) or edits a contact of a company, and lists its attachments, which are added and
''' changed through frmAttachmentEdit.
''' </summary>
Public Class frmContactEdit

    ''' <summary>
    ''' The contact shown by this form. Every save writes the fields back into it, and
    ''' LoadAttachments reads its ContactID.
    ''' </summary>
    Private m_objContact As xContacts

    Public Sub New(ByVal lngContactID As Long, ByVal lngCompanyID As Long)
        InitializeComponent()
        ' The combos are bound before their Value is set in the With block below, so each stored
        ' ID can find its item.
        frmPhoneCallList.BindCombo(cboSalutation, SalutationGetDataset(""), False)
        frmPhoneCallList.BindCombo(cboDepartment, LookupGetDataset("Department", ""), False)
        frmPhoneCallList.BindCombo(cboAddressType, AddressTypeGetDataset("", True), False)
        frmPhoneCallList.BindCombo(cboState, StateGetDataset(""), False)
        frmPhoneCallList.BindCombo(cboCountry, CountryGetDataset("", ""), False)
        m_objContact = GetContactsByID(lngContactID)
        ' A new contact carries only its company. Its ContactID stays 0 until SaveContact runs,
        ' which EditAttachment checks.
        If m_objContact Is Nothing Then m_objContact = New xContacts With {.CompanyID = lngCompanyID}
        With m_objContact
            cboSalutation.Value = .SalutationID
            txtFirstName.Text = .ContactFirstName
            txtLastName.Text = .ContactLastName
            txtPhone.Text = .ContactPhone
            txtMobile.Text = .ContactMobile
            txtFax.Text = .ContactFax
            txtEmail.Text = .ContactEmail
            cboDepartment.Value = .DepartmentID
            txtAddress.Text = .ContactAddress
            txtSuburb.Text = .ContactSuburb
            txtPostCode.Text = .ContactPostCode
            cboAddressType.Value = .AddressTypeID
            cboState.Value = .StateID
            cboCountry.Value = .CountryID
        End With
        ' Attachments can only be added or edited here. The list is reloaded after each attachment
        ' dialog, so Refresh is not needed.
        gridNavAttachment.btnDelete.Visible = False
        gridNavAttachment.btnRefresh.Visible = False
        LoadAttachments()
    End Sub

    ''' <summary>The contact edited; after a save its ContactID is set.</summary>
    Friend ReadOnly Property Contact() As xContacts
        Get
            Return m_objContact
        End Get
    End Property

    Private Sub LoadAttachments()
        ' For a new contact the ID is 0 at this point. The list is reloaded with the real ID once
        ' EditAttachment has saved it.
        dgAttachment.DataSource = ContactAttachmentsGetDataset(m_objContact.ContactID)
        dgAttachment.DataBind()
    End Sub

    Private Sub dgAttachment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgAttachment.InitializeLayout
        ' AttachmentID is hidden but still read by gridNavAttachment_EditClick.
        dgAttachment.DisplayLayout.Bands(0).Columns("AttachmentID").Hidden = True
        dgAttachment.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        dgAttachment.DisplayLayout.Bands(0).Columns("AttachmentFileName").Header.Caption = "File"
        dgAttachment.DisplayLayout.Bands(0).Columns("AttachmentFileName").Width = 450
        dgAttachment.DisplayLayout.Bands(0).Columns("AttachmentTypeDescription").Header.Caption = "Type"
    End Sub

    ''' <summary>Saves the contact; an empty first name is refused with the field red.</summary>
    Private Function SaveContact() As Boolean
        ' Only the first name is required. A name of spaces alone is not empty here and passes.
        If String.IsNullOrEmpty(txtFirstName.Text) Then
            txtFirstName.Appearance.BackColor = Color.Red
            lblErrorInfo.Visible = True
            ' Nothing is written to m_objContact when the check fails, so the contact keeps its
            ' last saved values.
            Return False
        End If
        txtFirstName.Appearance.BackColor = Color.White
        lblErrorInfo.Visible = False
        With m_objContact
            ' ComboID reads the ID of each combo's selected item, in the same fields the
            ' constructor filled.
            .SalutationID = frmPhoneCallList.ComboID(cboSalutation)
            .ContactFirstName = txtFirstName.Text
            .ContactLastName = txtLastName.Text
            .ContactPhone = txtPhone.Text
            .ContactMobile = txtMobile.Text
            .ContactFax = txtFax.Text
            .ContactEmail = txtEmail.Text
            .DepartmentID = frmPhoneCallList.ComboID(cboDepartment)
            .ContactAddress = txtAddress.Text
            .ContactSuburb = txtSuburb.Text
            .ContactPostCode = txtPostCode.Text
            .AddressTypeID = frmPhoneCallList.ComboID(cboAddressType)
            .StateID = frmPhoneCallList.ComboID(cboState)
            .CountryID = frmPhoneCallList.ComboID(cboCountry)
        End With
        ' Update stores the contact. For a new one, this is where ContactID is set, as the Contact
        ' property says.
        m_objContact.Update()
        Return True
    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        ' A refused save keeps the form open with the first name marked red.
        If SaveContact() Then Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The form closes without saving. A new contact already saved by EditAttachment stays
        ' saved, along with its attachments.
        Me.Close()
    End Sub

    Private Sub gridNavAttachment_NewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavAttachment.NewClick
        EditAttachment(0)
    End Sub

    Private Sub gridNavAttachment_EditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavAttachment.EditClick
        If dgAttachment.ActiveRow Is Nothing Then
            MsgBox("Please select an attachment.", MsgBoxStyle.Exclamation, "Attachment")
        Else
            ' The hidden AttachmentID column gives the ID of the attachment to edit.
            EditAttachment(CLng(dgAttachment.ActiveRow.Cells("AttachmentID").Value))
        End If
    End Sub

    ''' <summary>
    ''' Opens frmAttachmentEdit for the attachment (0 = new). A new contact is saved first, as its
    ''' attachments are filed under its ID.
    ''' </summary>
    Private Sub EditAttachment(ByVal lngAttachmentID As Long)
        ' AndAlso calls SaveContact only for a contact with ID 0. For example, a new contact with
        ' no first name stops here, red, before any attachment dialog opens. An existing contact's
        ' unsaved edits are not saved by this step.
        If m_objContact.ContactID = 0 AndAlso Not SaveContact() Then Exit Sub
        ' frmAttachmentEdit is given no arguments, so both IDs are set globally before it is
        ' created.
        gContactID = m_objContact.ContactID
        gAttachmentID = lngAttachmentID
        Using frm As New frmAttachmentEdit
            frm.ShowDialog()
        End Using
        ' The attachments are reloaded after the dialog closes, whether or not anything changed.
        LoadAttachments()
    End Sub

End Class
