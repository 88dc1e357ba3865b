Imports PhoneMonitoringBO

''' <summary>
''' Writes a message to another user, or with a message ID a reply to that message's sender. The
''' message is saved Unprocessed for its recipient.
''' </summary>
Public Class frmMessageNew

    ''' <summary>
    ''' Users are bound without an "(Any)" entry, so the recipient box starts with no selection and
    ''' ComboID reads 0 until one is picked.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        frmPhoneCallList.BindCombo(cboTo, UsersGetDataset(), False)
    End Sub

    Public Sub New(ByVal messageID As Long)
        ' Chaining to New() binds the recipient list first; setting cboTo.Value before that
        ' binding would have no row to select.
        Me.New()
        Dim objMessage As CallMessage = GetCallMessage(messageID)
        cboTo.Value = objMessage.FromUserID
        ' The title gets one "RE: " per reply, so answering a reply titled "RE: Hi" gives "RE: RE:
        ' Hi".
        txtTitle.Text = "RE: " & objMessage.Title
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Both fields are coloured before the check so every missing one shows at once; a title of
        ' only spaces counts as empty, though a valid title is saved untrimmed.
        cboTo.Appearance.BackColor = If(frmPhoneCallList.ComboID(cboTo) = 0, Color.Red, Color.White)
        txtTitle.Appearance.BackColor = If(txtTitle.Text.Trim = "", Color.Red, Color.White)
        If frmPhoneCallList.ComboID(cboTo) = 0 OrElse txtTitle.Text.Trim = "" Then
            lblErrorInfo.Visible = True
            Exit Sub
        End If
        Dim objMessage As New CallMessage With {.Title = txtTitle.Text, .Message = txtMessage.Text, .MessageDate = Now, _
            .FromUserID = ApplicationVariables.CurrentUser.UserID, .ToUserID = frmPhoneCallList.ComboID(cboTo), _
            .CallStatusID = GetCallStatus("Unprocessed").CallStatusID}
        objMessage.Update()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
