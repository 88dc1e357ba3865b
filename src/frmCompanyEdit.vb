Imports PhoneMonitoringBO

''' <summary>
''' Adds (ID 0) or edits a company. A new company takes the type the contacts screen shows
''' (gCompanyType).
''' </summary>
Public Class frmCompanyEdit

    ''' <summary>
    ''' The company shown. The constructor loads it and btnSaveExit_Click writes back into it, so
    ''' Company returns this same object after a save.
    ''' </summary>
    Private m_objCompany As xCompanies

    Public Sub New(ByVal lngCompanyID As Long)
        InitializeComponent()
        ' The combos are bound before the company's IDs are set into them at the end of the
        ' constructor, so each value finds its row.
        frmPhoneCallList.BindCombo(cboAddressType, AddressTypeGetDataset("", True), False)
        frmPhoneCallList.BindCombo(cboState, StateGetDataset(""), False)
        frmPhoneCallList.BindCombo(cboCountry, CountryGetDataset("", ""), False)
        m_objCompany = GetCompany(lngCompanyID)
        ' GetCompany gives Nothing for an ID with no row, such as 0, and a new company is made in
        ' its place.
        If m_objCompany Is Nothing Then
            ' The type is the first active xCompanyType whose description is gCompanyType less a
            ' final "s", so "Customers" looks up "Customer". An active type with that description
            ' must exist, or Rows(0) throws.
            m_objCompany = New xCompanies With {.CompanyTypeID = CLng(CompanyTypeGetDataset(CompanyTypeOfView(gCompanyType), True).Tables(0).Rows(0)(0))}
        End If
        With m_objCompany
            txtCompanyName.Text = .CompanyName
            txtPhone.Text = .CompanyPhone
            txtFax.Text = .CompanyFax
            txtEmail.Text = .CompanyEmail
            txtWebsite.Text = .CompanyWebsite
            txtAddress.Text = .CompanyAddress
            txtSuburb.Text = .CompanySuburb
            txtPostCode.Text = .CompanyPostCode
            cboAddressType.Value = .AddressTypeID
            cboState.Value = .StateID
            cboCountry.Value = .CountryID
        End With
    End Sub

    ''' <summary>The company edited; after a save its CompanyID is set.</summary>
    Friend ReadOnly Property Company() As xCompanies
        Get
            Return m_objCompany
        End Get
    End Property

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        ' An empty name keeps the form open with the field red.
        If String.IsNullOrEmpty(txtCompanyName.Text) Then
            txtCompanyName.Appearance.BackColor = Color.Red
            lblErrorInfo.Visible = True
            Exit Sub
        End If
        With m_objCompany
            .CompanyName = txtCompanyName.Text
            .CompanyPhone = txtPhone.Text
            .CompanyFax = txtFax.Text
            .CompanyEmail = txtEmail.Text
            .CompanyWebsite = txtWebsite.Text
            .CompanyAddress = txtAddress.Text
            .CompanySuburb = txtSuburb.Text
            .CompanyPostCode = txtPostCode.Text
            .AddressTypeID = frmPhoneCallList.ComboID(cboAddressType)
            .StateID = frmPhoneCallList.ComboID(cboState)
            .CountryID = frmPhoneCallList.ComboID(cboCountry)
        End With
        ' Update saves the company and Me.Close ends the dialog. btnExit_Click closes without
        ' saving.
        m_objCompany.Update()
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
