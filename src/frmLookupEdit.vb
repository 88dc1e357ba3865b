''' <summary>
''' Edits one name or value of the administration lists. The save function the caller gives
''' returns why it refused, or "" when saved; an empty value is refused here (red field).
''' </summary>
Public Class frmLookupEdit

    Private m_fnSave As Func(Of String, String)

    Public Sub New(ByVal strCaption As String, ByVal strValue As String, ByVal fnSave As Func(Of String, String))
        InitializeComponent()
        Me.Text = strCaption
        UltraLabel1.Text = strCaption & " :"
        txtValue.Text = strValue
        m_fnSave = fnSave
    End Sub

    ''' <summary>Shows the dialog; True when a value was saved.</summary>
    Public Shared Function Ask(ByVal strCaption As String, ByVal strValue As String, ByVal fnSave As Func(Of String, String)) As Boolean
        Using frm As New frmLookupEdit(strCaption, strValue, fnSave)
            Return frm.ShowDialog() = DialogResult.OK
        End Using
    End Function

    ''' <summary>Sizes a list screen to the main window as frmMainMenu_Resize does: grid height, commands 5 px below.</summary>
    Public Shared Sub FitList(ByVal frm As Form, ByVal frmParent As Form, ByVal top As Control, ByVal dg As Control, ByVal nav As Control)
        frm.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        dg.Height = frmParent.Height - top.Height - 135
        nav.Location = New Point(dg.Left, dg.Bottom + 5)
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Dim strError As String = "Please enter a value."
        If txtValue.Text.Trim = "" Then
            txtValue.Appearance.BackColor = Color.Red
            txtValue.Focus()
        Else
            txtValue.Appearance.BackColor = Color.White
            strError = m_fnSave(txtValue.Text.Trim)
        End If
        lblErrorInfo.Text = strError
        lblErrorInfo.Visible = (strError <> "")
        If strError = "" Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
