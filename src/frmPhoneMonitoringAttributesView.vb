Imports PhoneMonitoringBO
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The call attribute lists the log-calls screen offers: priorities, referral sources and enquiry
''' types. Under each list, New adds the name typed in the box, Edit renames the selected row to it
''' (selecting a row puts its name in the box) and Delete removes the selected row unless a call
''' uses it.
''' </summary>
Public Class frmPhoneMonitoringAttributesView

    Private frmParent As Form
    ''' <summary>
    ''' Table names in the same order as the grids, boxes and bars set in New: index 0 priorities, 1
    ''' referrals, 2 enquiry types; SaveAttribute's Select Case follows this order too.
    ''' </summary>
    Private ReadOnly m_strTables As String() = {"CallPriority", "CallReferral", "CallEnquiryType"}
    Private m_grids As UltraGrid()
    Private m_texts As Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Private m_navs As ucGridNav()

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        ' The three parallel arrays let one handler serve all three lists by finding the sender's
        ' index.
        m_grids = {dgPriority, dgReferral, dgEnquiryType}
        m_texts = {txtPriority, txtReferral, txtEnquiryType}
        m_navs = {gridNavPriority, gridNavReferral, gridNavEnquiryType}
        For i As Integer = 0 To 2
            ' Refresh is hidden since each list reloads itself after every change.
            m_navs(i).btnRefresh.Visible = False
            LoadList(i)
        Next
        frmParent = frm
    End Sub

    Private Sub frmPhoneMonitoringAttributesView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
    End Sub

    Private Sub LoadList(ByVal i As Integer)
        m_grids(i).DataSource = CallAttributeGetDataset(m_strTables(i))
        m_grids(i).DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgPriority.InitializeLayout, dgReferral.InitializeLayout, dgEnquiryType.InitializeLayout
        ' Column 0 holds the ID and column 1 the name, matching ActiveID and the row-activate
        ' handler.
        e.Layout.Bands(0).Columns(0).Hidden = True
        e.Layout.Bands(0).Columns(1).Header.Caption = "Name"
        e.Layout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
    End Sub

    Private Sub dg_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPriority.AfterRowActivate, dgReferral.AfterRowActivate, dgEnquiryType.AfterRowActivate
        ' Array.IndexOf maps the grid that raised the event to its list index, and so to its text
        ' box.
        Dim i As Integer = Array.IndexOf(m_grids, sender)
        ' Copying the name into the box is what lets Edit rename the row: the user changes this
        ' text and then clicks Edit.
        m_texts(i).Text = m_grids(i).ActiveRow.Cells(1).Value.ToString
    End Sub

    ''' <summary>The ID of the list's selected row, or 0 after asking for one.</summary>
    Private Function ActiveID(ByVal i As Integer) As Long
        ' Cell 0 is the hidden ID column; with no active row the result is 0, which callers treat
        ' as nothing to do.
        If m_grids(i).ActiveRow IsNot Nothing Then Return CLng(m_grids(i).ActiveRow.Cells(0).Value)
        MsgBox("Please select an entry.", MsgBoxStyle.Exclamation, "Call Attributes")
        Return 0
    End Function

    Private Sub gridNav_NewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavPriority.NewClick, gridNavReferral.NewClick, gridNavEnquiryType.NewClick
        ' New always passes ID 0, whatever row is selected.
        SaveAttribute(Array.IndexOf(m_navs, sender), 0)
    End Sub

    Private Sub gridNav_EditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavPriority.EditClick, gridNavReferral.EditClick, gridNavEnquiryType.EditClick
        Dim i As Integer = Array.IndexOf(m_navs, sender)
        Dim lngID As Long = ActiveID(i)
        ' Renaming goes ahead only with a row selected; otherwise ActiveID has already asked for
        ' one.
        If lngID > 0 Then SaveAttribute(i, lngID)
    End Sub

    ''' <summary>Adds (ID 0) or renames an entry of list i; an empty name turns the box red.</summary>
    Private Sub SaveAttribute(ByVal i As Integer, ByVal lngID As Long)
        ' The name is trimmed, so a box of spaces counts as empty and is refused like an empty
        ' one.
        Dim strName As String = m_texts(i).Text.Trim
        m_texts(i).Appearance.BackColor = If(strName = "", Color.Red, Color.White)
        If strName = "" Then Exit Sub
        Dim objAttribute As BusinessObject
        Select Case i
            ' Each list has its own business class and name property; the ID given decides between
            ' adding and renaming.
            Case 0 : objAttribute = New CallPriority With {.CallPriorityID = lngID, .CallPriority = strName}
            Case 1 : objAttribute = New CallReferral With {.CallReferralID = lngID, .CallReferralSource = strName}
            Case Else : objAttribute = New CallEnquiryType With {.CallEnquiryTypeID = lngID, .CallEnquiryType = strName}
        End Select
        objAttribute.Update()
        ' Clearing the box after a save keeps the saved name from being added again by a second
        ' New click.
        m_texts(i).Text = ""
        LoadList(i)
    End Sub

    Private Sub gridNav_DeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavPriority.DeleteClick, gridNavReferral.DeleteClick, gridNavEnquiryType.DeleteClick
        Dim i As Integer = Array.IndexOf(m_navs, sender)
        Dim lngID As Long = ActiveID(i)
        ' OrElse skips the confirmation when no row is selected, so the user sees only ActiveID's
        ' message.
        If lngID = 0 OrElse MsgBox("Are you sure to delete the selected entry?", MsgBoxStyle.OkCancel, "Delete") <> MsgBoxResult.Ok Then Exit Sub
        ' A False result leaves the box and list as they were and shows the in-use message
        ' instead.
        If CallAttributeDelete(m_strTables(i), lngID) Then
            m_texts(i).Text = ""
            LoadList(i)
        Else
            MsgBox("Calls use this entry: it cannot be deleted.", MsgBoxStyle.Exclamation, "Delete")
        End If
    End Sub

End Class
