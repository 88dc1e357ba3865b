''' <summary>
''' Tells the user the database cannot be reached: Yes re-configures the connection, OK creates a
''' new database (first run only), No exits (or closes when opened from the menu).
''' </summary>
Public Class frmDatabaseConnectionLost

    Public Sub New(ByVal strText As String, ByVal blnIsFirstRun As Boolean, ByVal blnViewOnly As Boolean)
        InitializeComponent()
        lblMessage.Text = strText
        btnCreate.Visible = blnIsFirstRun
        If blnViewOnly Then btnExit.Text = "Close"
    End Sub

End Class
