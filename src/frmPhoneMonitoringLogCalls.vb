Imports PhoneMonitoringBO
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Logs a call taken for a client company. The user the call is referred to gets the missed call
''' e-mail notice.
''' </summary>
Public Class frmPhoneMonitoringLogCalls

    ''' <summary>
    ''' Window whose state and height Load copies; set only by the constructor taking a form.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        InitFormData()
        frmParent = frm
    End Sub

    Private Sub frmPhoneMonitoringLogCalls_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The main group box takes the parent's height less the stats panel and 85 pixels: an
        ' 800-pixel parent and a 150-pixel panel give 565.
        ugbMain.Size = New Size(ugbMain.Width, frmParent.Size.Height - UcCallStats1.Height - 85)
    End Sub

    Private Sub InitFormData()
        ' No "(Any)" rows here, because each combo must hold a real choice and ValidateInput
        ' treats 0 as missing; the contact combo is bound later, per customer.
        frmPhoneCallList.BindCombo(cboTakenFor, CompanyTradeAsGetDataset(), False)
        frmPhoneCallList.BindCombo(cboCustomer, CompaniesGetDataset("Customer"), False)
        frmPhoneCallList.BindCombo(cboEnquiryType, CallAttributeGetDataset("CallEnquiryType"), False)
        frmPhoneCallList.BindCombo(cboPriority, CallAttributeGetDataset("CallPriority"), False)
        frmPhoneCallList.BindCombo(cboReferral, CallAttributeGetDataset("CallReferral"), False)
        frmPhoneCallList.BindCombo(cboReferTo, UsersGetDataset(), False)
        frmPhoneCallList.BindCombo(cboStatus, CallAttributeGetDataset("CallStatus"), False)
        ' ClearForm runs after the binding so the default IDs have rows to select.
        ClearForm()
    End Sub

    ''' <summary>Empties the call's fields and puts back the defaults.</summary>
    Private Sub ClearForm()
        dtpCallDate.DateTime = Now
        ' Company, enquiry type and refer-to user start from the application defaults, while
        ' customer, priority and referral start empty so the user must choose them.
        cboTakenFor.Value = ClsAppData.DefaultCompanyTradeAsLinkID
        cboCustomer.Value = Nothing
        cboEnquiryType.Value = ClsAppData.DefaultEnquiryTypeID
        cboPriority.Value = Nothing
        cboReferral.Value = Nothing
        cboReferTo.Value = ClsAppData.DefaultReferToID
        ' Status is looked up by the name "Unprocessed", so a new call starts in that state unless
        ' the user changes it.
        cboStatus.Value = GetCallStatus("Unprocessed").CallStatusID
        ' The text boxes are cleared last, after the combo changes whose handlers can fill them
        ' from a contact.
        For Each txt As Control In New Control() {txtPhone, txtMobile, txtFax, txtEmail, txtEnquiry}
            txt.Text = ""
        Next
    End Sub

    Private Sub cboCustomer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustomer.ValueChanged
        ' Each customer change rebinds the contact list to that customer's contacts; with no
        ' customer, ComboID passes 0.
        frmPhoneCallList.BindCombo(cboContact, ContactsGetDataset(frmPhoneCallList.ComboID(cboCustomer)), False)
    End Sub

    Private Sub cboContact_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContact.ValueChanged
        Dim objContact As xContacts = GetContactsByID(frmPhoneCallList.ComboID(cboContact))
        ' When no contact is found, the typed phone, mobile, fax and e-mail stay as they are.
        If objContact Is Nothing Then Exit Sub
        txtPhone.Text = objContact.ContactPhone
        txtMobile.Text = objContact.ContactMobile
        txtFax.Text = objContact.ContactFax
        txtEmail.Text = objContact.ContactEmail
    End Sub

    ''' <summary>Marks each empty required combo red; True when none is empty.</summary>
    Private Function ValidateInput() As Boolean
        ValidateInput = True
        ' The loop checks all eight combos instead of stopping at the first gap, so every missing
        ' field turns red at once.
        For Each cbo As UltraCombo In New UltraCombo() {cboTakenFor, cboCustomer, cboContact, cboEnquiryType, cboPriority, cboReferral, cboReferTo, cboStatus}
            If frmPhoneCallList.ComboID(cbo) = 0 Then
                cbo.Appearance.BackColor = Color.Red
                ValidateInput = False
            Else
                cbo.Appearance.BackColor = Color.White
            End If
        Next
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not ValidateInput() Then
            SetTextResult("Please fill in the fields in red.", Color.Red)
            Exit Sub
        End If
        ' The call is assigned to the refer-to user, while the logged-in user is recorded as the
        ' one who took it.
        Dim objCall As New Calls With {.CallDate = dtpCallDate.DateTime, .CompanyTradeAsID = frmPhoneCallList.ComboID(cboTakenFor), _
            .CustomerID = frmPhoneCallList.ComboID(cboCustomer), .ContactID = frmPhoneCallList.ComboID(cboContact), _
            .CallContactPhone = txtPhone.Text, .CallContactMobile = txtMobile.Text, .CallContactFax = txtFax.Text, .CallContactEmail = txtEmail.Text, _
            .CallEnquiry = txtEnquiry.Text, .CallEnquiryTypeID = frmPhoneCallList.ComboID(cboEnquiryType), .CallPriorityID = frmPhoneCallList.ComboID(cboPriority), _
            .CallReferralID = frmPhoneCallList.ComboID(cboReferral), .CallStatusID = frmPhoneCallList.ComboID(cboStatus), _
            .UserID = frmPhoneCallList.ComboID(cboReferTo), .CallTakenByUserID = ApplicationVariables.CurrentUser.UserID}
        objCall.Update()
        ' The notice goes to the refer-to user, named by first and last name joined with a space,
        ' after the call is saved.
        Dim objUser As xUsers = GetUserByID(objCall.UserID)
        clsUtility.SendMissedCallNotificationEmail(objCall, objUser.UserFirstName & " " & objUser.UserLastName, objUser.UserEmail)
        ' The form is reset and the stats panel reloaded so the new call is counted.
        ClearForm()
        UcCallStats1.InitAllStats()
        SetTextResult("Call saved.", Color.Green)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearForm()
        ' An empty message clears any earlier result.
        SetTextResult("", Color.Green)
    End Sub

    Private Sub SetTextResult(ByVal strText As String, ByVal color As Color)
        lblErrorInfo.ForeColor = color
        lblErrorInfo.Text = strText
    End Sub
End Class
