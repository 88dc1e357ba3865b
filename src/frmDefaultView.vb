Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The program defaults kept in xDefault (Document Path, State, SmtpServer, DefaultEmail,
''' EmailUserName, EmailPassword, ChilkatUnlockCode): Edit changes the selected value. The login
''' reads them, so a change applies from the next login.
''' </summary>
Public Class frmDefaultView

    ''' <summary>
    ''' The main window, set by the second constructor and used by the Load handler through FitList.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        ' The list is filled before Load, so FitList sizes a grid that already has its rows.
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmDefaultView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    Private Sub LoadList() Handles gridNav.RefreshClick
        ' An empty argument is passed, and every row it returns is listed.
        dg.DataSource = DefaultGetDataset("")
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' DefaultID is hidden but is the key gridNav_EditClick reads to update the row.
        dg.DisplayLayout.Bands(0).Columns("DefaultID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("DefaultDescription").Header.Caption = "Default"
        dg.DisplayLayout.Bands(0).Columns("DefaultValue").Header.Caption = "Value"
    End Sub

    Private Sub gridNav_EditClick() Handles gridNav.EditClick
        If IsNothing(dg.ActiveRow) Then
            lblErrorInfo.Text = "Please select a row."
        Else
            lblErrorInfo.Text = ""
            ' The ID is captured before the dialog opens, so the lambda updates this row even
            ' after the grid is rebound.
            Dim lngID As Long = CLng(dg.ActiveRow.Cells("DefaultID").Value)
            If frmLookupEdit.Ask(dg.ActiveRow.Cells("DefaultDescription").Value.ToString, dg.ActiveRow.Cells("DefaultValue").Value.ToString, _
                                 Function(s)
                                     DefaultUpdate(lngID, s)
                                     ' Returning "" makes frmLookupEdit accept any non-empty value
                                     ' and close with OK, which reloads the list.
                                     Return ""
                                 End Function) Then LoadList()
        End If
    End Sub

End Class
