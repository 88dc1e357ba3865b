Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The configuration settings of this computer: the appSettings of App.exe.config. Edit changes
''' the selected value through WriteSetting.
''' </summary>
Public Class frmConfigurationView

    ''' <summary>
    ''' The main window, set by the second constructor and used by the Load handler through FitList.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        ' The list is filled before Load runs, so FitList sizes a grid that already has its rows.
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmConfigurationView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    ''' <summary>
    ''' This handles Refresh as well as the constructor. It builds a new table each time from the
    ''' config file as it is now on disk.
    ''' </summary>
    Private Sub LoadList() Handles gridNav.RefreshClick
        Dim dt As New DataTable
        dt.Columns.Add("Setting")
        dt.Columns.Add("Value")
        ' Every key of the program's config file.
        Dim objSettings As System.Configuration.KeyValueConfigurationCollection = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None).AppSettings.Settings
        ' Each key becomes one row of two text columns, Setting and Value, which gridNav_EditClick
        ' reads by name.
        For Each strKey As String In objSettings.AllKeys
            dt.Rows.Add(strKey, objSettings(strKey).Value)
        Next
        dg.DataSource = dt
        dg.DataBind()
    End Sub

    Private Sub gridNav_EditClick() Handles gridNav.EditClick
        If IsNothing(dg.ActiveRow) Then
            lblErrorInfo.Text = "Please select a row."
        Else
            lblErrorInfo.Text = ""
            ' The key is captured before the dialog opens, so the lambda writes under the row
            ' chosen now, even though LoadList rebinds the grid afterwards.
            Dim strKey As String = dg.ActiveRow.Cells("Setting").Value.ToString
            If frmLookupEdit.Ask(strKey, dg.ActiveRow.Cells("Value").Value.ToString, _
                                 Function(s)
                                     WriteSetting(strKey, s)
                                     ' Returning "" tells frmLookupEdit the save worked. Any
                                     ' non-empty value is written, the dialog closes with OK, and
                                     ' the list is reloaded.
                                     Return ""
                                 End Function) Then LoadList()
        End If
    End Sub

End Class
