Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The logged calls, filtered by date range and call attributes; the selected calls' status can
''' be changed. New(True, frm) lists the current user's unprocessed calls of any date.
''' </summary>
Public Class frmPhoneCallList

    ''' <summary>
    ''' Window whose state and height Load copies; only the constructors taking a form set it.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        Me.New(False, frm)
    End Sub

    Public Sub New(ByVal myMissedCalls As Boolean, ByRef frm As Form)
        InitializeComponent()
        ' The filters are bound and the first search runs here, before Load, so the grid is
        ' already filled when the form first shows.
        InitFormData(myMissedCalls)
        frmParent = frm
    End Sub

    ''' <summary>Binds a (ID, name) list to a combo; blnAny adds "(Any)" with ID 0 and selects it.</summary>
    Friend Shared Sub BindCombo(ByVal cbo As UltraCombo, ByVal ds As DataSet, ByVal blnAny As Boolean)
        ' The "(Any)" row is inserted into the dataset's own first table at index 0, so it heads
        ' the list; column 0 must hold the ID and column 1 the text shown.
        Dim dt As DataTable = ds.Tables(0)
        If blnAny Then
            Dim row As DataRow = dt.NewRow
            row(0) = 0
            row(1) = "(Any)"
            dt.Rows.InsertAt(row, 0)
        End If
        cbo.ValueMember = dt.Columns(0).ColumnName
        cbo.DisplayMember = dt.Columns(1).ColumnName
        cbo.DataSource = ds
        cbo.DataBind()
        ' Without "(Any)" no value is set, so the combo starts empty and ComboID returns 0.
        If blnAny Then cbo.Value = 0
    End Sub

    ''' <summary>The selected ID, 0 when nothing is selected.</summary>
    Friend Shared Function ComboID(ByVal cbo As UltraCombo) As Long
        ' An empty or non-numeric value gives 0, the same as the "(Any)" row, so callers treat 0
        ' as no choice.
        If Not IsNumeric(cbo.Value) Then Return 0
        Return CLng(cbo.Value)
    End Function

    Friend Shared Function Lbl(ByVal strText As String, ByVal x As Integer, ByVal y As Integer) As Label
        Return New Label With {.Text = strText, .Location = New Point(x, y), .AutoSize = True}
    End Function

    Private Sub frmPhoneCallList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The grid takes the parent's height less the stats panel, the filter group and 130
        ' pixels; a 900-pixel parent with a 150-pixel panel and a 200-pixel group gives a
        ' 420-pixel grid.
        dgCall.Size = New Size(dgCall.Width, frmParent.Size.Height - UcCallStats1.Height - UltraGroupBox1.Height - 130)
        ' The command bar sits 5 pixels under the grid's new bottom edge.
        gridNav.Location = New Point(dgCall.Location.X, dgCall.Location.Y + dgCall.Height + 5)
    End Sub

    Private Sub InitFormData(ByVal myMissedCalls As Boolean)
        ' The date filter starts a week back from today and ends today.
        dtpStart.DateTime = Date.Today.AddDays(-7)
        dtpEnd.DateTime = Date.Today
        BindCombo(cboCustomer, CompaniesGetDataset("Customer"), True)
        BindCombo(cboStatus, CallAttributeGetDataset("CallStatus"), True)
        BindCombo(cboPriority, CallAttributeGetDataset("CallPriority"), True)
        BindCombo(cboReferTo, UsersGetDataset(), True)
        BindCombo(cboEnquiryType, CallAttributeGetDataset("CallEnquiryType"), True)
        BindCombo(cboReferral, CallAttributeGetDataset("CallReferral"), True)
        BindCombo(cboNewStatus, CallAttributeGetDataset("CallStatus"), False)
        ' These values are set after the binding because BindCombo with "(Any)" resets each filter
        ' to 0.
        If myMissedCalls Then
            UltraGroupBox1.Text = "My Missed Calls"
            cboStatus.Value = GetCallStatus("Unprocessed").CallStatusID
            cboReferTo.Value = ApplicationVariables.CurrentUser.UserID
        End If
        SearchCalls()
    End Sub

    Private Sub SearchCalls()
        ' Each filter left at "(Any)" is passed as 0; the fifth argument is always 0.
        dgCall.DataSource = SearchCall(dtpStart.DateTime, dtpEnd.DateTime, cbxUseDateRange.Checked, ComboID(cboCustomer), 0, ComboID(cboStatus), _
                                       ComboID(cboPriority), ComboID(cboReferTo), ComboID(cboEnquiryType), ComboID(cboReferral))
        dgCall.DataBind()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        lblErrorInfo.Text = ""
        SearchCalls()
    End Sub

    Private Sub gridNav_RefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.RefreshClick
        SearchCalls()
    End Sub

    Private Sub btnSetStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetStatus.Click
        ' cboNewStatus has no "(Any)" row, so its ID is 0 only when no status is chosen.
        If dgCall.Selected.Rows.Count = 0 OrElse ComboID(cboNewStatus) = 0 Then
            lblErrorInfo.ForeColor = Color.Red
            lblErrorInfo.Text = "Please select call(s) and a status!"
            Exit Sub
        End If
        ' Each selected row is updated through its CallID cell, one status call per row, and the
        ' grid and stats reload once after the loop.
        Dim iRow As RowEnumerator = dgCall.Selected.Rows.GetEnumerator
        While iRow.MoveNext
            CallSetStatus(CLng(iRow.Current.Cells("CallID").Value), ComboID(cboNewStatus))
        End While
        SearchCalls()
        UcCallStats1.InitAllStats()
        lblErrorInfo.ForeColor = Color.Green
        lblErrorInfo.Text = "Status changed."
    End Sub

    Private Sub dgCall_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgCall.InitializeLayout
        ' All columns are hidden first, so only the nine named in the array below show.
        clsUtility.HideAllColumnInBands(dgCall.DisplayLayout.Bands)
        For Each strKey As String In New String() {"CallDate", "TakenFor", "CustomerName", "ContactName", "CallContactPhone", "CallEnquiry", "Priority", "Status", "ReferTo"}
            dgCall.DisplayLayout.Bands(0).Columns(strKey).Hidden = False
        Next
        With dgCall.DisplayLayout.Bands(0).Columns
            .Item("CallDate").Header.Caption = "Date"
            ' 12-hour clock with AM/PM: a call at 14:05 shows its time as 02:05 PM.
            .Item("CallDate").Format = "dd/MM/yy hh:mm tt"
            .Item("TakenFor").Header.Caption = "Taken For"
            .Item("CustomerName").Header.Caption = "Customer"
            .Item("ContactName").Header.Caption = "Contact"
            .Item("CallContactPhone").Header.Caption = "Phone"
            .Item("CallEnquiry").Header.Caption = "Enquiry"
            .Item("ReferTo").Header.Caption = "Refer To"
        End With
    End Sub
End Class
