' Stand-in for the Infragistics.Win.UltraWinGrid namespace of the Infragistics WinForms controls:
' UltraGrid (a DataGridView), UltraCombo (a ComboBox) and the layout objects the program uses
' (DisplayLayout, Bands, Columns, Rows, ActiveRow, Selected.Rows and their enumerators).
' Written from the program's callers.
'
' UltraGrid.DataSource takes a DataSet (its first table), a DataTable or DataView, or a list of
' objects (each public readable property becomes a column). The grid copies the rows into its
' own cells; each row keeps its source item (ListObject), and a cell changed in the grid or
' through Cells(key).Value is written back to that item (DataRow column or settable property).
' Setting DataSource or calling DataBind reads the source again and raises InitializeLayout;
' AfterRowActivate is raised whenever the active (current) row changes to a row. A column or
' cell key that is not there throws. Rows are selected as whole rows, several at a time with
' Ctrl/Shift (Selected.Rows). AutoFitStyle ResizeAllColumns shares the grid's width among the
' visible columns in the ratio of their Width.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AutoFitStyle
        None
        ResizeAllColumns
    End Enum

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
        RowSelect
        CellSelect
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        Deferred
        Immediate
    End Enum

    Public Enum ViewStyleBand
        Vertical
        OutlookGroupBy
    End Enum

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    ''' <summary>Enumerates a snapshot of items (MoveNext, Current).</summary>
    Public Class ListEnumerator(Of T)
        Private ReadOnly _items As List(Of T)
        Private _pos As Integer = -1

        Friend Sub New(ByVal items As IEnumerable)
            _items = items.Cast(Of T)().ToList()
        End Sub

        Public ReadOnly Property Current As T
            Get
                Return _items(_pos)
            End Get
        End Property

        Public Function MoveNext() As Boolean
            _pos += 1
            Return _pos < _items.Count
        End Function
    End Class

    Public Class ColumnEnumerator
        Inherits ListEnumerator(Of UltraGridColumn)
        Friend Sub New(ByVal items As IEnumerable)
            MyBase.New(items)
        End Sub
    End Class

    Public Class BandEnumerator
        Inherits ListEnumerator(Of UltraGridBand)
        Friend Sub New(ByVal items As IEnumerable)
            MyBase.New(items)
        End Sub
    End Class

    Public Class RowEnumerator
        Inherits ListEnumerator(Of UltraGridRow)
        Friend Sub New(ByVal items As IEnumerable)
            MyBase.New(items)
        End Sub
    End Class

    Public Class ColumnHeader
        Private ReadOnly _column As UltraGridColumn
        Private _caption As String

        Friend Sub New(ByVal column As UltraGridColumn)
            _column = column
            _caption = column.Key
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                If _column.GridColumn IsNot Nothing Then _column.GridColumn.HeaderText = value
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Friend ReadOnly GridColumn As DataGridViewColumn
        Friend ReadOnly Prop As PropertyDescriptor
        Private _hidden As Boolean
        Private _width As Integer = 100
        Private _format As String = ""

        Friend Sub New(ByVal prop As PropertyDescriptor, ByVal gridColumn As DataGridViewColumn)
            Key = prop.Name
            Me.Prop = prop
            Me.GridColumn = gridColumn
            Header = New ColumnHeader(Me)
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(ByVal value As Boolean)
                _hidden = value
                If GridColumn Is Nothing Then Return
                GridColumn.Visible = Not value
                UltraGridLayout.Refit(GridColumn.DataGridView)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                If GridColumn Is Nothing Then Return
                GridColumn.Width = value
                UltraGridLayout.Refit(GridColumn.DataGridView)
            End Set
        End Property

        ''' <summary>A .NET format string for the cells, e.g. "dd/MM/yy hh:mm tt".</summary>
        Public Property Format As String
            Get
                Return _format
            End Get
            Set(ByVal value As String)
                _format = value
                If GridColumn IsNot Nothing Then GridColumn.DefaultCellStyle.Format = value
            End Set
        End Property
    End Class

    Public Class ColumnsCollection
        Inherits KeyedList(Of UltraGridColumn)
        Friend Sub New()
            MyBase.New(Function(c) c.Key)
        End Sub
        Public Shadows Function GetEnumerator() As ColumnEnumerator
            Return New ColumnEnumerator(Items)
        End Function
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Columns As New ColumnsCollection
    End Class

    Public Class BandsCollection
        Inherits KeyedList(Of UltraGridBand)
        Friend Sub New()
            MyBase.New(Function(b) "")
            ' Only this one band is ever made, and a DataSet gives only its first table. Its
            ' relations therefore give no child bands, unlike the real grid, which shows related
            ' rows as child bands.
            Add(New UltraGridBand)
        End Sub
        Public Shadows Function GetEnumerator() As BandEnumerator
            Return New BandEnumerator(Items)
        End Function
    End Class

    Public Class GroupByBox
        Public Property Appearance As New Appearance
        Public Property BandLabelAppearance As New Appearance
        Public Property PromptAppearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
    End Class

    ''' <summary>
    ''' Defaults for the grid's parts. CellClickAction RowSelect or CellSelect makes the grid
    ''' read-only, and RowSelectors False hides the row selectors; the rest is kept only.
    ''' </summary>
    Public Class UltraGridOverride
        Private ReadOnly _grid As DataGridView
        Private _cellClickAction As CellClickAction
        Private _rowSelectors As DefaultableBoolean

        Friend Sub New(ByVal grid As DataGridView)
            _grid = grid
        End Sub

        ''' <summary>
        ''' These appearances are kept only and never reach the DataGridView, so colours, fonts and
        ''' borders set through them do not show.
        ''' </summary>
        Public Property ActiveCellAppearance As New Appearance
        Public Property ActiveRowAppearance As New Appearance
        Public Property CardAreaAppearance As New Appearance
        Public Property CellAppearance As New Appearance
        Public Property GroupByRowAppearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property RowAppearance As New Appearance
        Public Property TemplateAddRowAppearance As New Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellPadding As Integer
        ''' <summary>
        ''' HeaderClickAction is kept only. A header click always sorts by that single column, so
        ''' SortMulti gives no multi-column sort.
        ''' </summary>
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle

        Public Property CellClickAction As CellClickAction
            Get
                Return _cellClickAction
            End Get
            Set(ByVal value As CellClickAction)
                _cellClickAction = value
                If _grid IsNot Nothing Then _grid.ReadOnly = (value = CellClickAction.RowSelect OrElse value = CellClickAction.CellSelect)
            End Set
        End Property

        Public Property RowSelectors As DefaultableBoolean
            Get
                Return _rowSelectors
            End Get
            Set(ByVal value As DefaultableBoolean)
                _rowSelectors = value
                If _grid IsNot Nothing Then _grid.RowHeadersVisible = (value <> DefaultableBoolean.False)
            End Set
        End Property
    End Class

    Public Class UltraGridLayout
        Private ReadOnly _grid As DataGridView
        Private _autoFitStyle As AutoFitStyle

        Friend Sub New(ByVal grid As DataGridView)
            _grid = grid
            Override = New UltraGridOverride(grid)
        End Sub

        Public ReadOnly Property Bands As New BandsCollection
        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property GroupByBox As New GroupByBox
        ''' <summary>
        ''' Appearances, Appearance, BorderStyle, CaptionVisible, the scroll-region limits and the
        ''' scroll settings are kept only and change nothing on screen.
        ''' </summary>
        Public ReadOnly Property Appearances As New List(Of Appearance)
        Public Property Appearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        ''' <summary>
        ''' The group-by box settings and ViewStyleBand OutlookGroupBy are kept only: no group-by
        ''' box is shown and rows cannot be grouped, unlike the real grid.
        ''' </summary>
        Public Property ViewStyleBand As ViewStyleBand

        Public Property AutoFitStyle As AutoFitStyle
            Get
                Return _autoFitStyle
            End Get
            Set(ByVal value As AutoFitStyle)
                _autoFitStyle = value
                Refit(_grid)
            End Set
        End Property

        Friend Shared Sub Refit(ByVal grid As DataGridView)
            If TypeOf grid Is UltraGrid Then CType(grid, UltraGrid).FitColumns()
        End Sub

        ''' <summary>Reads the columns of a data source into band 0 (and the grid, if any); returns the items.</summary>
        Friend Function LoadColumns(ByVal source As Object) As IList
            Dim cols As ColumnsCollection = Bands(0).Columns
            cols.Items.Clear()
            If TypeOf source Is DataSet Then source = If(CType(source, DataSet).Tables.Count = 0, Nothing, CType(source, DataSet).Tables(0))
            If TypeOf source Is IListSource Then source = CType(source, IListSource).GetList()
            Dim list As IList = TryCast(source, IList)
            If list Is Nothing AndAlso TypeOf source Is IEnumerable Then list = CType(source, IEnumerable).Cast(Of Object)().ToList()
            If list Is Nothing Then Return New ArrayList
            For Each p As PropertyDescriptor In ItemProperties(list)
                Dim gc As DataGridViewColumn = Nothing
                If _grid IsNot Nothing Then
                    Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                    gc = If(t Is GetType(Boolean), New DataGridViewCheckBoxColumn, CType(New DataGridViewTextBoxColumn, DataGridViewColumn))
                    gc.Name = p.Name
                    gc.HeaderText = p.Name
                    gc.ValueType = t
                    gc.ReadOnly = p.IsReadOnly
                    gc.SortMode = DataGridViewColumnSortMode.Automatic
                    _grid.Columns.Add(gc)
                End If
                cols.Add(New UltraGridColumn(p, gc))
            Next
            Return list
        End Function

        Private Shared Function ItemProperties(ByVal list As IList) As PropertyDescriptorCollection
            If TypeOf list Is ITypedList Then Return CType(list, ITypedList).GetItemProperties(Nothing)
            Dim itemType As Type = Nothing
            For Each i As Type In list.GetType().GetInterfaces()
                If i.IsGenericType AndAlso i.GetGenericTypeDefinition() Is GetType(IList(Of )) Then itemType = i.GetGenericArguments()(0)
            Next
            If (itemType Is Nothing OrElse itemType Is GetType(Object)) AndAlso list.Count > 0 Then itemType = list(0).GetType()
            If itemType Is Nothing Then Return New PropertyDescriptorCollection(Nothing)
            Return TypeDescriptor.GetProperties(itemType)
        End Function
    End Class

    Public Class UltraGridCell
        Private ReadOnly _row As DataGridViewRow

        Friend Sub New(ByVal row As DataGridViewRow, ByVal column As UltraGridColumn)
            _row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn

        ''' <summary>The cell's value; setting it also writes it to the row's source item.</summary>
        Public Property Value As Object
            Get
                Return _row.Cells(Column.GridColumn.Index).Value
            End Get
            Set(ByVal value As Object)
                _row.Cells(Column.GridColumn.Index).Value = value
            End Set
        End Property
    End Class

    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly Row As DataGridViewRow

        Friend Sub New(ByVal grid As UltraGrid, ByVal row As DataGridViewRow)
            _grid = grid
            Me.Row = row
        End Sub

        Public ReadOnly Property Cells As KeyedList(Of UltraGridCell)
            Get
                Dim list As New KeyedList(Of UltraGridCell)(Function(c) c.Column.Key)
                For Each c As UltraGridColumn In _grid.DisplayLayout.Bands(0).Columns.Items
                    list.Add(New UltraGridCell(Row, c))
                Next
                Return list
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Row.Index
            End Get
        End Property

        ''' <summary>The source item of the row (a DataRowView for a table, else the list's object).</summary>
        Public ReadOnly Property ListObject As Object
            Get
                Return Row.Tag
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return Not Row.Visible
            End Get
            Set(ByVal value As Boolean)
                If value Then
                    If _grid.CurrentCell IsNot Nothing AndAlso _grid.CurrentCell.RowIndex = Row.Index Then _grid.CurrentCell = Nothing
                    Row.Selected = False
                End If
                Row.Visible = Not value
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Row.Selected
            End Get
            Set(ByVal value As Boolean)
                Row.Selected = value
            End Set
        End Property
    End Class

    Public Class RowsCollection
        Inherits KeyedList(Of UltraGridRow)
        Friend Sub New(ByVal grid As UltraGrid, ByVal rows As IEnumerable(Of DataGridViewRow))
            MyBase.New(Function(r) "")
            For Each r As DataGridViewRow In rows
                Add(New UltraGridRow(grid, r))
            Next
        End Sub
        Public Shadows Function GetEnumerator() As RowEnumerator
            Return New RowEnumerator(Items)
        End Function
    End Class

    Public Class SelectedRowsCollection
        Inherits RowsCollection
        Friend Sub New(ByVal grid As UltraGrid, ByVal rows As IEnumerable(Of DataGridViewRow))
            MyBase.New(grid, rows)
        End Sub
    End Class

    Public Class Selected
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(ByVal grid As UltraGrid)
            _grid = grid
        End Sub

        ''' <summary>The selected visible rows in row order, as they are when read.</summary>
        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return New SelectedRowsCollection(_grid, _grid.BaseRows.Where(Function(r) r.Selected AndAlso r.Visible))
            End Get
        End Property
    End Class

    Public Class UltraGrid
        Inherits DataGridView

        Private _dataSource As Object
        Private _binding As Boolean
        Private _lastActiveRow As Integer = -1

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event AfterRowActivate As EventHandler

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Selected = New Selected(Me)
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = True
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Selected As Selected

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                DataBind()
            End Set
        End Property

        ''' <summary>
        ''' A change made to the source by code, not through the grid, shows only after DataBind
        ''' runs again. The real UltraGrid follows the source's list and property change
        ''' notifications instead.
        ''' </summary>
        Public Sub DataBind()
            _binding = True
            Try
                CurrentCell = Nothing
                MyBase.Rows.Clear()
                MyBase.Columns.Clear()
                Dim list As IList = DisplayLayout.LoadColumns(_dataSource)
                Dim cols As List(Of UltraGridColumn) = DisplayLayout.Bands(0).Columns.Items
                For Each item As Object In list
                    Dim values As Object() = cols.Select(Function(c) c.Prop.GetValue(item)).ToArray()
                    MyBase.Rows(MyBase.Rows.Add(values)).Tag = item
                Next
                CurrentCell = Nothing
                ClearSelection()
                _lastActiveRow = -1
            Finally
                _binding = False
            End Try
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            FitColumns()
        End Sub

        Friend ReadOnly Property BaseRows As IEnumerable(Of DataGridViewRow)
            Get
                Return MyBase.Rows.Cast(Of DataGridViewRow)()
            End Get
        End Property

        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Me, BaseRows)
            End Get
        End Property

        ''' <summary>The current row; Nothing clears it.</summary>
        Public Property ActiveRow As UltraGridRow
            Get
                If CurrentCell Is Nothing Then Return Nothing
                ' Each read of ActiveRow, Rows or Selected.Rows wraps the rows in new UltraGridRow
                ' objects. A row taken at two different times therefore never compares equal with
                ' Is or Equals, unlike the real grid, whose row objects persist.
                Return New UltraGridRow(Me, MyBase.Rows(CurrentCell.RowIndex))
            End Get
            Set(ByVal value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                Else
                    CurrentCell = value.Row.Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                End If
            End Set
        End Property

        ''' <summary>With AutoFitStyle ResizeAllColumns, shares the width among the visible columns.</summary>
        Friend Sub FitColumns()
            If DisplayLayout.AutoFitStyle <> AutoFitStyle.ResizeAllColumns Then Return
            Dim cols As List(Of UltraGridColumn) = DisplayLayout.Bands(0).Columns.Items.FindAll(Function(c) Not c.Hidden)
            Dim total As Integer = cols.Sum(Function(c) Math.Max(1, c.Width))
            Dim room As Integer = ClientSize.Width - 2 - If(RowHeadersVisible, RowHeadersWidth, 0) - If(VerticalScrollBar.Visible, VerticalScrollBar.Width, 0)
            If cols.Count = 0 OrElse room <= cols.Count * 5 Then Return
            Dim left As Integer = room
            For i As Integer = 0 To cols.Count - 1
                Dim w As Integer = If(i = cols.Count - 1, left, CInt(room * CLng(Math.Max(1, cols(i).Width)) \ total))
                cols(i).GridColumn.Width = Math.Max(5, w)
                left -= w
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            FitColumns()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If _binding Then Return
            Dim index As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            If index = _lastActiveRow Then Return
            _lastActiveRow = index
            If index >= 0 Then RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If _binding OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim item As Object = MyBase.Rows(e.RowIndex).Tag
            Dim value As Object = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim col As UltraGridColumn = DisplayLayout.Bands(0).Columns(e.ColumnIndex)
            If TypeOf item Is DataRowView Then
                CType(item, DataRowView).Row(col.Key) = If(value, DBNull.Value)
            ElseIf item IsNot Nothing AndAlso Not col.Prop.IsReadOnly Then
                Dim t As Type = If(Nullable.GetUnderlyingType(col.Prop.PropertyType), col.Prop.PropertyType)
                If IsDBNull(value) Then value = Nothing
                If value IsNot Nothing AndAlso Not t.IsInstanceOfType(value) Then value = Convert.ChangeType(value, t)
                col.Prop.SetValue(item, value)
            End If
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            ' A value that cannot be shown as text (e.g. an object column) is shown empty.
            e.ThrowException = False
            MyBase.OnDataError(False, e)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list bound to a DataSet (first table) or DataTable by ValueMember and
    ''' DisplayMember. Value is the selected row's value member (setting it selects that row);
    ''' InitializeLayout is raised after binding (the band's columns are the table's columns);
    ''' ValueChanged when the selection changes. Appearance colours reach the control.
    ''' </summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize

        Private _dataSource As Object
        Private _appearance As Appearance
        Private _binding As Boolean

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event ValueChanged As EventHandler

        ''' <summary>
        ''' This layout has no grid behind it, so column Hidden, Width, Format and header captions
        ''' change nothing. The list shows only the DisplayMember text, not the real UltraCombo's
        ''' multi-column drop-down.
        ''' </summary>
        Public ReadOnly Property DisplayLayout As New UltraGridLayout(Nothing)
        ''' <summary>
        ''' CharacterCasing and DisplayStyle are kept only: typed text keeps its case and the
        ''' control's look does not change.
        ''' </summary>
        Public Property CharacterCasing As CharacterCasing
        Public Property DisplayStyle As EmbeddableElementDisplayStyle

        Public Property Appearance As Appearance
            Get
                If _appearance Is Nothing Then _appearance = Infragistics.Win.Appearance.Link(Nothing, Nothing, Me)
                Return _appearance
            End Get
            Set(ByVal value As Appearance)
                _appearance = Infragistics.Win.Appearance.Link(_appearance, value, Me)
            End Set
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                DataBind()
            End Set
        End Property

        ''' <summary>Binds the list again (nothing selected) and raises InitializeLayout.</summary>
        Public Sub DataBind()
            Dim list As IList = If(_dataSource Is Nothing, Nothing, DisplayLayout.LoadColumns(_dataSource))
            Dim valueMember As String = Me.ValueMember
            Dim displayMember As String = Me.DisplayMember
            _binding = True
            Try
                MyBase.DataSource = Nothing
                MyBase.DataSource = list
                If list IsNot Nothing Then
                    If displayMember <> "" Then Me.DisplayMember = displayMember
                    If valueMember <> "" Then Me.ValueMember = valueMember
                End If
                SelectedIndex = -1
                Text = ""
            Finally
                _binding = False
            End Try
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
        End Sub

        ''' <summary>The value member of the selected row, or Nothing.</summary>
        Public Property Value As Object
            Get
                Return If(SelectedIndex < 0, Nothing, SelectedValue)
            End Get
            Set(ByVal value As Object)
                Dim index As Integer = -1
                For i As Integer = 0 To Items.Count - 1
                    Dim v As Object = FilterItemOnProperty(Items(i), ValueMember)
                    If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso (Object.Equals(v, value) OrElse Convert.ToString(v) = Convert.ToString(value)) Then
                        index = i
                        Exit For
                    End If
                Next
                SelectedIndex = index
                If index < 0 Then Text = ""
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _binding Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
