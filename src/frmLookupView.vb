Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' A lookup list screen (company, address and attachment types, departments, salutations,
''' privileges): search, add, rename and delete. LookupSave and LookupDelete say what they refuse, and the screen shows it.
''' </summary>
Public Class frmLookupView

    Private frmParent As Form
    ''' <summary>
    ''' The lookup name is passed to LookupGetDataset, LookupSave and LookupDelete, so one screen
    ''' serves every list.
    ''' </summary>
    Private ReadOnly m_strLookup As String
    ''' <summary>
    ''' The caption is used three ways: as the grid's name header, as the edit dialog's title, and
    ''' in lower case in the delete question.
    ''' </summary>
    Private ReadOnly m_strCaption As String

    Protected Sub New(ByVal strLookup As String, ByVal strCaption As String)
        InitializeComponent()
        m_strLookup = strLookup
        m_strCaption = strCaption
    End Sub

    Protected Sub New(ByVal strLookup As String, ByVal strCaption As String, ByRef frm As Form)
        ' This chains to the first constructor, so InitializeComponent and the fields are set
        ' before LoadList runs.
        Me.New(strLookup, strCaption)
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmLookupView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    Protected Sub LoadList() Handles btnSearch.Click, gridNav.RefreshClick
        ' The search box filters the list on Search and on Refresh, so a refresh keeps the current
        ' filter.
        dg.DataSource = LookupGetDataset(m_strLookup, txtSearch.Text)
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Columns are taken by position: column 0 is the ID and column 1 is the name. SelectedID
        ' and EditRow depend on that order.
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = m_strCaption
    End Sub

    ''' <summary>The selected row's ID; 0, with a message, when no row is selected.</summary>
    Private Function SelectedID() As Long
        ' The label is set either way, so an old message clears once a row is selected.
        lblErrorInfo.Text = If(IsNothing(dg.ActiveRow), "Please select a row.", "")
        Return If(IsNothing(dg.ActiveRow), 0, CLng(dg.ActiveRow.Cells(0).Value))
    End Function

    Protected Sub gridNav_NewClick() Handles gridNav.NewClick
        EditRow(0)
    End Sub

    Protected Sub gridNav_EditClick() Handles gridNav.EditClick
        ' SelectedID is read twice here, and both calls see the same active row.
        If SelectedID() > 0 Then EditRow(SelectedID())
    End Sub

    Protected Overridable Sub EditRow(ByVal lngID As Long)
        lblErrorInfo.Text = ""
        ' A new row starts with an empty name, and an existing one with its current name.
        Dim strName As String = If(lngID = 0, "", dg.ActiveRow.Cells(1).Value.ToString)
        ' LookupSave's answer goes straight back to frmLookupEdit. Its text keeps the dialog open
        ' with that text shown, while "" closes it with OK and reloads the list.
        If frmLookupEdit.Ask(m_strCaption, strName, Function(s) LookupSave(m_strLookup, lngID, s)) Then LoadList()
    End Sub

    Protected Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected " & m_strCaption.ToLower & "?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            ' LookupDelete's answer is shown in the label, and the list is reloaded whether or not
            ' the row was deleted.
            lblErrorInfo.Text = LookupDelete(m_strLookup, SelectedID())
            LoadList()
        End If
    End Sub

End Class
